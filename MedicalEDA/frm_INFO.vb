''' <summary>
''' Shows the application name, program version and database version, plus company text, contact
''' text and a picture taken from an XML file named info.set next to the executable. When that file
''' is missing, fixed contact text is used instead. infoload reads the file twice: the first pass
''' finds the "Groesse" element, whose number is the byte count of the Base64 image data that
''' follows it. The second pass scans every element for "Company" and "Contact".
''' </summary>
Public Class frm_INFO
    Private Sub frm_INFO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim f1 As System.IO.FileInfo = Nothing
        Dim FolderPath As String
        ' StartupPath carries no trailing separator, so the backslash is added before the file
        ' name.
        FolderPath = System.Windows.Forms.Application.StartupPath + "\" + "info.set"
        f1 = New System.IO.FileInfo(FolderPath)
        If f1.Exists() Then
            infoload(FolderPath)
        Else
            Label1.Text = ("Internet: www.vendor.example  EMail: office@vendor.example  Tel.: 0000/0000000")
            Label2.Text = ""
        End If

        Me.Text = _BELLATIA_Main_Config.Applicationname
        lbl1.Text = _BELLATIA_Main_Config.Applicationname

        lbl2.Text = "Version " & Application.ProductVersion
        lbl3.Text = "DBVersion " & _BELLATIA_Main_Config.dbversion
        lbl4.Text = ""

    End Sub
    Sub infoload(ByVal stpfad As String)

        Me.Cursor = Cursors.AppStarting

        Dim xr As New Xml.XmlTextReader(stpfad)
        ' With no resolver, external resources referenced by the file are not fetched.
        xr.XmlResolver = Nothing
        xr.WhitespaceHandling = Xml.WhitespaceHandling.None

        Dim GESAMT As Integer
        Dim DATEN() As Byte

        ' Abfrage, bis das entsprechende $-Element erreicht wurde
        While xr.Name <> "Groesse" AndAlso Not xr.EOF
            xr.Read()        ' weiterlesen
        End While
        ' At end of file no "Groesse" element exists, so the picture is left unchanged and only
        ' the text pass below runs.
        If Not xr.EOF Then
            ' Lesen der Groesse des Objekts
            GESAMT = CInt(xr.ReadString())
            ' Ueberhang auslesen
            ReDim DATEN(GESAMT - 1)
            ' This consumes the closing tag, so the next element's Base64 text fills DATEN. For
            ' example, a size of 2048 gives indices 0 to 2047. The image element must follow
            ' "Groesse" directly.
            xr.ReadEndElement()
            ' Datei lesen
            xr.ReadBase64(DATEN, 0, GESAMT)
            ' Bild im Formular erzeugen
            Dim inS As New IO.MemoryStream
            inS.Write(DATEN, 0, GESAMT)
            inS.Flush()
            ' Rewinds to the start, because Image.FromStream reads from the current position.
            inS.Position = 0
            pict_galnodex.Image = Image.FromStream(inS)
        End If

        ' Datei schliessen
        xr.Close()
        '----------

        xr = New Xml.XmlTextReader(stpfad)
        ' A fresh reader starts over, because the first pass has already moved past elements.
        xr.XmlResolver = Nothing
        While xr.Read
            If xr.NodeType = Xml.XmlNodeType.Element Then
                If xr.Name = "Company" Then
                    ' If the element appears more than once, the last value wins.
                    Label1.Text = xr.ReadString()
                End If
                If xr.Name = "Contact" Then
                    Label2.Text = xr.ReadString()
                End If
            End If

        End While
        xr.Close()

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()

    End Sub

    Private Sub btnClose_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnClose.MouseDown
    End Sub
End Class
