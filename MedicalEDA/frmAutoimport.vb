' Watches a camera's import folder and moves new pictures into the current data folder for the
' patient. Load decides whether to ask which camera to use. A Cam button click, or having no extra
' cameras, stores that camera's configured path in autoimportpfadverwenden and sets
' _autoiportstarten. While that flag is set, Timer1 calls btn_Autoimport_Click every 2.5 seconds.
' Each pass copies each eligible picture under a timestamp name, adds it to the shared
' BELLATIA_Imagestoload list and to the database, shows it in the viewer and deletes the source.
Imports Leadtools
Imports Leadtools.Codecs
Imports Leadtools.WinForms
Public Class frmAutoimport
    Private _browser As RasterThumbnailBrowser
    Private _viewer As RasterImageViewer
    ''' <summary>
    ''' Running total of pictures imported while this form is open; it is shown in Label1 after each
    ''' copy.
    ''' </summary>
    Private counterimport As Long
    ''' <summary>
    ''' Gate checked by every timer tick; nothing is imported until Load or a Cam button sets it.
    ''' </summary>
    Private _autoiportstarten As Boolean = False
    ''' <summary>
    ''' Configured camera path for the current session; it stays empty until a camera is chosen.
    ''' </summary>
    Private autoimportpfadverwenden As String = ""

    ''' <summary>
    ''' Stopping the timer here keeps a tick from starting an import on a form that is closing.
    ''' </summary>
    Private Sub frmAutoimport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Me.Timer1.Stop()

    End Sub
    Private Sub frmAutoimport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _browser = New RasterThumbnailBrowser
        _browser.Codecs = New RasterCodecs
        'Zuerst Sprache setzen
        Call Sprache_setzen()

        ' Ticks every 2500 ms, but each tick only does work once _autoiportstarten is true.
        Me.Timer1.Interval = 2500
        Me.Timer1.Enabled = True
        Me.Timer1.Start()
        counterimport = 0

        _viewer = New RasterImageViewer()
        _viewer.BackColor = Color.Black
        _viewer.SizeMode = RasterPaintSizeMode.Stretch
        _viewer.HorizontalAlignMode = RasterPaintAlignMode.Center
        _viewer.VerticalAlignMode = RasterPaintAlignMode.Center
        _viewer.BorderStyle = BorderStyle.FixedSingle
        _viewer.FrameSize = New SizeF(1, 1)
        _viewer.FrameShadowSize = New SizeF(2, 2)
        _viewer.BorderPadding.All = 10
        ' This replaces the Black set above with the form's own background colour.
        _viewer.BackColor = BackColor
        _viewer.Left = 20
        _viewer.Top = 20
        _viewer.Width = 400
        _viewer.Height = 400
        _viewer.Dock = DockStyle.Fill
        Me.Controls.Add(_viewer)
        _viewer.BringToFront()
        ' The viewer is docked to fill the form, so the OK button is raised above it to stay
        ' clickable.
        cmd_OK.BringToFront()

        'PrüfeKameras verfügbar/belegt Ja/Nein
        If Len(Trim(_BELLATIA_Main_Config.AutoImportPfad2)) > 1 Or Len(Trim(_BELLATIA_Main_Config.AutoImportPfad3)) > 1 Or Len(Trim(_BELLATIA_Main_Config.AutoImportPfad4)) > 1 Or Len(Trim(_BELLATIA_Main_Config.AutoImportPfad5)) > 1 Then
            'Kameras verfügbar
            'die Frage nach den Start der Timer per Click und der Kamera positionieren
            SelectCamera.Visible = True
            SelectCamera.BringToFront()
            ' Camera 1 is always offered, because AutoImportPfad is the path used when no other
            ' camera exists.
            Cam_1.Visible = True
            If Len(Trim(_BELLATIA_Main_Config.AutoImportPfad2)) > 1 Then
                Cam_2.Visible = True
            Else
                Cam_2.Visible = False
            End If
            If Len(Trim(_BELLATIA_Main_Config.AutoImportPfad3)) > 1 Then
                Cam_3.Visible = True
            Else
                Cam_3.Visible = False
            End If
            If Len(Trim(_BELLATIA_Main_Config.AutoImportPfad4)) > 1 Then
                Cam_4.Visible = True
            Else
                Cam_4.Visible = False
            End If
            If Len(Trim(_BELLATIA_Main_Config.AutoImportPfad5)) > 1 Then
                Cam_5.Visible = True
            Else
                Cam_5.Visible = False
            End If
        Else
            'Kameras nicht verfügbar
            'Timer sofort starten;
            autoimportpfadverwenden = _BELLATIA_Main_Config.AutoImportPfad
            _autoiportstarten = True
            SelectCamera.Visible = False
            Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        End If
    End Sub

    ''' <summary>
    ''' Left-pads with zeros and never truncates. For example, fill0("7", 2) gives "07", while
    ''' fill0("123", 2) stays "123".
    ''' </summary>
    Private Function fill0(ByVal tmptext As String, ByVal anzstellen As Integer) As String
        On Error Resume Next
        'Eingabe tmptext mit Y Stellen
        'Ausgabe tmptext mit X Stellen
        fill0 = tmptext
        If Len(tmptext) < anzstellen Then
            While Len(fill0) < anzstellen
                fill0 = "0" & fill0
            End While
        End If
    End Function

    ''' <summary>
    ''' Any exception from an import pass is swallowed here, so the timer keeps firing and the next
    ''' tick retries.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Try
            If _autoiportstarten Then
                Call btn_Autoimport_Click(sender, e)
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmd_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_OK.Click
        Me.Timer1.Stop()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Sprache_lesen leaves its result in _BELLATIA_Sprache.Text, so each lookup must be read right
    ''' after its own call.
    ''' </summary>
    Public Sub Sprache_setzen()
        Call Sprache_lesen("AutoImport_cmd_OK")
        Me.cmd_OK.Text = _BELLATIA_Sprache.Text

        Call Sprache_lesen("EDAVMain_btn_Autoimport")
        Me.Text = _BELLATIA_Sprache.Text

    End Sub

    ''' <summary>
    ''' The five Cam handlers differ only in which configured path they store. Hiding the picker and
    ''' setting the flag lets the next tick start importing.
    ''' </summary>
    Private Sub Cam_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cam_1.Click
        autoimportpfadverwenden = _BELLATIA_Main_Config.AutoImportPfad
        _autoiportstarten = True
        SelectCamera.Visible = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
    End Sub
    Private Sub Cam_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cam_2.Click
        autoimportpfadverwenden = _BELLATIA_Main_Config.AutoImportPfad2
        _autoiportstarten = True
        SelectCamera.Visible = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
    End Sub
    Private Sub Cam_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cam_3.Click
        autoimportpfadverwenden = _BELLATIA_Main_Config.AutoImportPfad3
        _autoiportstarten = True
        SelectCamera.Visible = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
    End Sub
    Private Sub Cam_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cam_4.Click
        autoimportpfadverwenden = _BELLATIA_Main_Config.AutoImportPfad4
        _autoiportstarten = True
        SelectCamera.Visible = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
    End Sub
    Private Sub Cam_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cam_5.Click
        autoimportpfadverwenden = _BELLATIA_Main_Config.AutoImportPfad5
        _autoiportstarten = True
        SelectCamera.Visible = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
    End Sub




    ''' <summary>
    ''' The configured path is given to FileInfo, so the folder scanned is the one containing its
    ''' last segment. An empty path makes the FileInfo constructor throw; when the call comes from
    ''' the timer, Timer1_Tick swallows that exception.
    ''' </summary>
    Private Sub btn_Autoimport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Autoimport.Click
        Dim oldcursor As Cursor
        Dim driinfo As IO.DirectoryInfo
        Dim fiinfo As IO.FileInfo
        Dim filecopypfad As String = ""
        Dim fiinfo2 As IO.FileInfo
        Dim timestampzufiletohinzufügen As Long = 0
        Dim filecopysourcefilename As String = ""
        Dim adder As Integer = 0
        Dim AddNumber As Integer
        Dim AddChar As String
        Dim kopiert As Boolean = False
        fiinfo = New IO.FileInfo(autoimportpfadverwenden)
        Dim filename_ohne_pfad As String = ""
        If fiinfo.Directory.GetFiles.Length = 0 Then
            'Keine Files vorhanden, Autoimport nichts zu tun
        Else
            adder = 0
            ' The current second (0 to 59) plus the running AddNumber forms the last two digits of
            ' each new name. This lowers the chance that two copies made in the same minute get
            ' the same name.
            adder = Now.Second ' Benutze die aktuelle Sekunde/falls bei Kopieren gleiche timestamps produziert werden
            'Lese geändertes File in _InPath ein
            For Each fiinfo2 In fiinfo.Directory.GetFiles()
                Select Case UCase(fiinfo2.Extension)
                    Case ".JPG", ".BMP", ".TIF", ".JPEG", ".TIFF", ".PNG"
                        ' A picture skipped for the load limit is not deleted, so it waits in the
                        ' folder for a later pass.
                        If BELLATIA_Imagestoload_count >= BELLATIA_Imagestoload_MAXcount Then
                            'zu viele Bilder in BELLATIA_Imagestoload_count
                            Continue For
                        Else
                            ' This counts every picture under the limit, including ones then
                            ' skipped as open, so suffixes can have gaps.
                            AddNumber = AddNumber + 1
                            filecopysourcefilename = fiinfo2.FullName.ToString
                            ' An open file is left alone and not deleted, so a later tick picks it
                            ' up once it is released.
                            If IsDateiGeöffnet(filecopysourcefilename) Then
                                Continue For
                            Else

                                ' Reset for each picture so the deletion below depends only on
                                ' this file's copy.
                                kopiert = False
                                Try
                                    ' The Len result is used as a Boolean, so any nonzero length
                                    ' counts as true.
                                    If Len(Trim(filecopysourcefilename)) Then
                                        filecopypfad = ""
                                        ' Builds yyyyMMdd-HHmm from the last write time, then adds
                                        ' adder+AddNumber. Month 3 and day 5 give "0305". Adder 42
                                        ' plus AddNumber 3 adds "45", while 58 plus 50 adds "108",
                                        ' because fill0 never shortens.
                                        filecopypfad = filecopypfad & fill0(fiinfo2.LastWriteTime.Year.ToString, 4)
                                        filecopypfad = filecopypfad & fill0(fiinfo2.LastWriteTime.Month.ToString, 2)
                                        filecopypfad = filecopypfad & fill0(fiinfo2.LastWriteTime.Day.ToString, 2)
                                        filecopypfad = filecopypfad & "-"
                                        filecopypfad = filecopypfad & fill0(fiinfo2.LastWriteTime.Hour.ToString, 2)
                                        filecopypfad = filecopypfad & fill0(fiinfo2.LastWriteTime.Minute.ToString, 2)
                                        timestampzufiletohinzufügen = fiinfo2.CreationTime.Second
                                        filecopypfad = filecopypfad & fill0(CStr(adder + AddNumber), 2)
                                        filecopypfad = _BELLATIA_Main_Config.Datenpfad_aktuell & filecopypfad.ToString
                                        filecopypfad = filecopypfad & fiinfo2.Extension

                                        oldcursor = Cursor.Current
                                        Cursor.Current = Cursors.WaitCursor

                                        ' CopyTo without overwrite throws if the target name
                                        ' already exists. Then kopiert stays false, the list entry
                                        ' is skipped, the message box shows, and the source is
                                        ' kept.
                                        fiinfo2.CopyTo(filecopypfad)
                                        kopiert = True

                                        Cursor.Current = oldcursor

                                    End If
                                    AddChar = ""
                                    If Len(Trim(filecopysourcefilename)) Then
                                        ' The entry is written at the current count before the
                                        ' count is raised; the limit check above keeps this index
                                        ' inside the list.
                                        BELLATIA_Imagestoload(BELLATIA_Imagestoload_count).loadpath = _BELLATIA_Main_Config.Datenpfad_aktuell
                                        BELLATIA_Imagestoload(BELLATIA_Imagestoload_count).loadpattern = filenamefromfilepath(filecopypfad)
                                        filename_ohne_pfad = BELLATIA_Imagestoload(BELLATIA_Imagestoload_count).loadpattern
                                        BELLATIA_Imagestoload_count = BELLATIA_Imagestoload_count + 1
                                        Me.counterimport = Me.counterimport + 1
                                        AddChar = ""
                                        ' Takes everything in the copy path after the first
                                        ' Len(Datenpfad_bilder) characters. With a 10-character
                                        ' Datenpfad_bilder and a 30-character path, that is
                                        ' characters 11 to 30.
                                        AddChar = Mid(filecopypfad, Len(_BELLATIA_Main_Config.Datenpfad_bilder) + 1, Len(filecopypfad) - Len(_BELLATIA_Main_Config.Datenpfad_bilder))
                                        Call _Bild_in_db_eintragen("", "", _BELLATIA_Main_Config.PatientData_PAT_NUMMER, filename_ohne_pfad, AddChar, "")
                                    End If

                                    Me._viewer.Tag = filecopypfad
                                    Me._viewer.Image = Nothing
                                    ' Loads only page 1 of the copy, keeping its own bits per
                                    ' pixel (0), to preview it.
                                    Me._viewer.Image = _browser.Codecs.Load(filecopypfad, 0, Codecs.CodecsLoadByteOrder.BgrOrGray, 1, 1)
                                    Me._viewer.Refresh()

                                    Label1.Text = CStr(counterimport)
                                    Me.Refresh()

                                Catch ex As Exception
                                    ' MsgBox runs a message loop, so Timer1 is held while it
                                    ' is open.
                                    Dim timerlief As Boolean = Me.Timer1.Enabled
                                    Me.Timer1.Stop()
                                    MsgBox(ex.Message)
                                    If timerlief Then Me.Timer1.Start()
                                Finally
                                End Try
                            End If
                        End If
                End Select
                ' Reached only by pictures that passed both checks above; the source is deleted only
                ' when the copy succeeded.
                Select Case UCase(fiinfo2.Extension)
                    Case ".JPG", ".BMP", ".TIF", ".JPEG", ".TIFF", ".PNG"
                        Try
                            ' Runs only when the copy succeeded. Clearing read-only first lets
                            ' Delete remove protected source files, and errors here are ignored so
                            ' the loop continues.
                            filecopysourcefilename = fiinfo2.Name.ToString
                            oldcursor = Cursor.Current
                            Cursor.Current = Cursors.WaitCursor
                            If kopiert Then
                                fiinfo2.IsReadOnly = False
                                fiinfo2.Delete()
                            End If
                            Cursor.Current = oldcursor
                        Catch ex As Exception

                        End Try
                End Select
            Next fiinfo2
            fiinfo2 = Nothing
            Try
                ' Delete without arguments removes only empty subfolders. A non-empty one throws,
                ' the Catch absorbs it, and the loop ends there.
                For Each driinfo In fiinfo.Directory.GetDirectories
                    driinfo.Delete()
                Next driinfo
            Catch ex As Exception

            End Try
            driinfo = Nothing
        End If
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub
End Class
