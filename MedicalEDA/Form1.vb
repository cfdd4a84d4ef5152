' Main form of the program, whose Load handler does nothing; the imports bring drawing, XML and
' Leadtools imaging namespaces into scope.
#Region "Imports"

Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Xml.Serialization
Imports System.Xml.XPath
Imports System.Xml.Schema
Imports System.Windows.Forms
Imports System.Drawing
Imports Leadtools.Controls
Imports Leadtools
Imports Leadtools.ImageProcessing
Imports Leadtools.ImageProcessing.Effects
Imports Leadtools.Codecs
Imports Leadtools.Drawing


#End Region

Public Class Form1

    Private Sub Form1_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
    End Sub

End Class
