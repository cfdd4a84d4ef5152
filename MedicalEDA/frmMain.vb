' Declares the designer half of the main window: fields for its tool strip, menu bar, status bar,
' split containers, image lists and timers, plus custom panes, a shared log4net logger, a camera
' DLL wrapper instance and that wrapper's callback delegates. The constructor runs
' InitializeComponent, which builds the controls and stores them in these fields, so the control
' fields are usable only once construction finishes. Dispose releases the components container
' before the base form does its own cleanup. The WithEvents declarations let handler methods bind
' to control events with Handles clauses.
Imports Leadtools
Imports Leadtools.Codecs
Imports Leadtools.WinForms
Imports System.ComponentModel
Imports Leadtools.ImageProcessing.Core
Imports Leadtools.ImageProcessing.Color
Imports Leadtools.Multimedia
Imports Leadtools.Drawing
Imports System.Security.Permissions
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Threading
Imports log4net
Imports AForge.Video
Imports AForge.Video.DirectShow
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' As Friend WithEvents fields, these controls can be bound by any method with a Handles
    ''' clause. Assigning a new control to one of these fields detaches those handlers from the old
    ''' control and attaches them to the new one, so handlers follow the field rather than the
    ''' object.
    ''' </summary>
    Friend WithEvents tlsTopMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btn_Tab_Patient As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_Menu_1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_Menu_2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_Menu_3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_Menu_4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_Menu_5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_Menu_6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_Menu_7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_Menu_8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_Menu_9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_Menu_10 As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' The order of these declarations has no effect on the order of the buttons in the tool strip;
    ''' that order comes from how InitializeComponent adds the items.
    ''' </summary>
    Friend WithEvents btn_Menu_11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_Menu_12 As System.Windows.Forms.ToolStripButton
    Friend WithEvents splContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents DateiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DruckenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerschiebenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZuPatientToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZuBeispieleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem21 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem22 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem23 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem24 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BildsucheToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackupToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RestoreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BeendenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BearbeitenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlsPatientenbildVerwendenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PatientenbildEntfernenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PatientLoschenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EinstellungToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LizenzToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents _PatientData As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents _StatusPath As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents _Lizenz As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents M_ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents V_ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' Both are Windows Forms timers, so their Tick events are raised on the UI thread. A Tick
    ''' handler can update controls directly, but no tick fires while that thread is busy or
    ''' blocked.
    ''' </summary>
    Friend WithEvents Tim_Signalcheck As System.Windows.Forms.Timer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _PRXNR As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStrip_Ant_Cam As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

    'New Windows 
    Private _CurrentImageListe As ImageList
    ''' <summary>
    ''' These panes are Private and declared without WithEvents, so no Handles clause can bind to
    ''' their events. Any handler must be attached with AddHandler after the instance exists, and
    ''' removed with RemoveHandler before the instance is replaced.
    ''' </summary>
    Private UcoPatient1 As UcoPatient
    Private UcoThumbnailViewer1 As UcoThumbnailViewer
    Private UcoImageListInfo1 As UcoImageListInfo
    Private UcoImageListInfo2 As UcoImageListInfo
    Private UcoSelectedImages1 As UcoSelectedImages
    '**************************************************************************
    Public Shared _CommonLogger As ILog

    '*************************************************************************
    '***Hearing Camera
    Dim AntCam As New AntCamOSDLL1

    ' AntCam callback function pointers
    Private clbckDevAddedPtr As AntCamOSDLL1.CLB_registerCLBCK_DeviceCallback
    ''' <summary>
    ''' The added and removed callbacks share one delegate type, so their handlers must take
    ''' identical parameters. Keeping each delegate in a form field keeps it reachable for as long
    ''' as the form lives. This matters if the delegate is handed to native code, because a delegate
    ''' the garbage collector has reclaimed leaves that code holding an invalid function pointer.
    ''' </summary>
    Private clbckDevRemovedPtr As AntCamOSDLL1.CLB_registerCLBCK_DeviceCallback
    Private clbKeyManagerEventPtr As AntCamOSDLL1.CLB_registerCLBCK_KeyManagerEvent

    ''' <summary>
    ''' Only the designer controls are built here. The panes, the logger and the callback fields
    ''' stay Nothing until other code assigns them. AntCam differs because of its New initializer:
    ''' field initializers run as part of construction, after the base Form constructor and before
    ''' InitializeComponent.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' disposing is False when Dispose is reached from the finalizer, and managed objects
            ' must not be touched on that path because they may already have been finalized.
            ' components can be Nothing if InitializeComponent never created the container, which
            ' is why it is checked before the call.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The Finally block ensures the base form always releases its window handle and child
            ' controls, even when disposing the components container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
