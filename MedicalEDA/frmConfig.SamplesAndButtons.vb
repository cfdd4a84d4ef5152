Imports Leadtools.Multimedia
Imports Leadtools.Twain

Partial Class frmConfig
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads and saves the configuration form's editable texts, writes the system password and
    ''' registers the program in the vdds_mmi.ini file under the Windows directory. It also handles
    ''' the form's buttons and selections, including selecting video devices on the capture control
    ''' and storing their settings per device and per machine. The ten menu labels and ten sample
    ''' texts map to rows of s_tabreiter by art (1 = menu buttons, 2 = samples) and sortierung (1 to
    ''' 10). _Build_Samples_Anzeige clears each Modified flag after loading, so the two save methods
    ''' write back only slots changed afterwards, while the language handler sets Modified itself to
    ''' force a save. Each video configure handler must call _videodev_setzen or
    ''' _videodev_setzen_Video before opening the capture dialog, because the dialog and the saved
    ''' settings apply to whichever device the control has selected.
    ''' </summary>
    Public Sub _Build_Samples_Anzeige()
        ' Each slot n takes the text from _Samples_laden(n) and then has Modified cleared, so that
        ' _Build_Samples_speichern writes back only slots the user edits after loading.
        Dim cstring As String
        cstring = _Samples_laden(1)
        txt_Sample_1.Text = cstring
        txt_Sample_1.Modified = False
        cstring = _Samples_laden(2)
        txt_Sample_2.Text = cstring
        txt_Sample_2.Modified = False
        cstring = _Samples_laden(3)
        txt_Sample_3.Text = cstring
        txt_Sample_3.Modified = False
        cstring = _Samples_laden(4)
        txt_Sample_4.Text = cstring
        txt_Sample_4.Modified = False
        cstring = _Samples_laden(5)
        txt_Sample_5.Text = cstring
        txt_Sample_5.Modified = False
        cstring = _Samples_laden(6)
        txt_Sample_6.Text = cstring
        txt_Sample_6.Modified = False
        cstring = _Samples_laden(7)
        txt_Sample_7.Text = cstring
        txt_Sample_7.Modified = False
        cstring = _Samples_laden(8)
        txt_Sample_8.Text = cstring
        txt_Sample_8.Modified = False
        cstring = _Samples_laden(9)
        txt_Sample_9.Text = cstring
        txt_Sample_9.Modified = False
        cstring = _Samples_laden(10)
        txt_Sample_10.Text = cstring
        txt_Sample_10.Modified = False
    End Sub

    Public Sub _Build_TabReiter_speichern()
        Dim cstring As String
        ' Each menu control is written only when its Modified flag is set, to the row with art = 1
        ' and sortierung equal to its number. Single quotes are doubled so that the text O'Neil
        ' becomes the SQL literal 'O''Neil'. The flags are not reset here.
        If btn_Menu_1.Modified = True Then
            cstring = "Update s_tabreiter set stext = '" & Replace(btn_Menu_1.Text, "'", "''") & "' where art = 1 and sortierung = 1"
            DB_Command(cstring, "U", Nothing)
        End If
        If btn_Menu_2.Modified = True Then
            cstring = "Update s_tabreiter set stext = '" & Replace(btn_Menu_2.Text, "'", "''") & "' where art = 1 and sortierung = 2"
            DB_Command(cstring, "U", Nothing)
        End If
        If btn_Menu_3.Modified = True Then
            cstring = "Update s_tabreiter set stext = '" & Replace(btn_Menu_3.Text, "'", "''") & "' where art = 1 and sortierung = 3"
            DB_Command(cstring, "U", Nothing)
        End If
        If btn_Menu_4.Modified = True Then
            cstring = "Update s_tabreiter set stext = '" & Replace(btn_Menu_4.Text, "'", "''") & "' where art = 1 and sortierung = 4"
            DB_Command(cstring, "U", Nothing)
        End If
        If btn_Menu_5.Modified = True Then
            cstring = "Update s_tabreiter set stext = '" & Replace(btn_Menu_5.Text, "'", "''") & "' where art = 1 and sortierung = 5"
            DB_Command(cstring, "U", Nothing)
        End If
        If btn_Menu_6.Modified = True Then
            cstring = "Update s_tabreiter set stext = '" & Replace(btn_Menu_6.Text, "'", "''") & "' where art = 1 and sortierung = 6"
            DB_Command(cstring, "U", Nothing)
        End If
        If btn_Menu_7.Modified = True Then
            cstring = "Update s_tabreiter set stext = '" & Replace(btn_Menu_7.Text, "'", "''") & "' where art = 1 and sortierung = 7"
            DB_Command(cstring, "U", Nothing)
        End If
        If btn_Menu_8.Modified = True Then
            cstring = "Update s_tabreiter set stext = '" & Replace(btn_Menu_8.Text, "'", "''") & "' where art = 1 and sortierung = 8"
            DB_Command(cstring, "U", Nothing)
        End If
        If btn_Menu_9.Modified = True Then
            cstring = "Update s_tabreiter set stext = '" & Replace(btn_Menu_9.Text, "'", "''") & "' where art = 1 and sortierung = 9"
            DB_Command(cstring, "U", Nothing)
        End If
        If btn_Menu_10.Modified = True Then
            cstring = "Update s_tabreiter set stext = '" & Replace(btn_Menu_10.Text, "'", "''") & "' where art = 1 and sortierung = 10"
            DB_Command(cstring, "U", Nothing)
        End If
    End Sub

    Public Sub _Build_Samples_speichern()
        Dim cstring As String
        ' Mirrors _Build_Samples_Anzeige: sample n goes to the row with art = 2 and sortierung =
        ' n, and only when Modified is set.
        If txt_Sample_1.Modified = True Then
            cstring = "Update s_tabreiter set stext = '" & Replace(txt_Sample_1.Text, "'", "''") & "' where art = 2 and sortierung = 1"
            DB_Command(cstring, "U", Nothing)
        End If
        If txt_Sample_2.Modified = True Then
            cstring = "Update s_tabreiter set stext = '" & Replace(txt_Sample_2.Text, "'", "''") & "' where art = 2 and sortierung = 2"
            DB_Command(cstring, "U", Nothing)
        End If
        If txt_Sample_3.Modified = True Then
            cstring = "Update s_tabreiter set stext = '" & Replace(txt_Sample_3.Text, "'", "''") & "' where art = 2 and sortierung = 3"
            DB_Command(cstring, "U", Nothing)
        End If
        If txt_Sample_4.Modified = True Then
            cstring = "Update s_tabreiter set stext = '" & Replace(txt_Sample_4.Text, "'", "''") & "' where art = 2 and sortierung = 4"
            DB_Command(cstring, "U", Nothing)
        End If
        If txt_Sample_5.Modified = True Then
            cstring = "Update s_tabreiter set stext = '" & Replace(txt_Sample_5.Text, "'", "''") & "' where art = 2 and sortierung = 5"
            DB_Command(cstring, "U", Nothing)
        End If
        If txt_Sample_6.Modified = True Then
            cstring = "Update s_tabreiter set stext = '" & Replace(txt_Sample_6.Text, "'", "''") & "' where art = 2 and sortierung = 6"
            DB_Command(cstring, "U", Nothing)
        End If
        If txt_Sample_7.Modified = True Then
            cstring = "Update s_tabreiter set stext = '" & Replace(txt_Sample_7.Text, "'", "''") & "' where art = 2 and sortierung = 7"
            DB_Command(cstring, "U", Nothing)
        End If
        If txt_Sample_8.Modified = True Then
            cstring = "Update s_tabreiter set stext = '" & Replace(txt_Sample_8.Text, "'", "''") & "' where art = 2 and sortierung = 8"
            DB_Command(cstring, "U", Nothing)
        End If
        If txt_Sample_9.Modified = True Then
            cstring = "Update s_tabreiter set stext = '" & Replace(txt_Sample_9.Text, "'", "''") & "' where art = 2 and sortierung = 9"
            DB_Command(cstring, "U", Nothing)
        End If
        If txt_Sample_10.Modified = True Then
            cstring = "Update s_tabreiter set stext = '" & Replace(txt_Sample_10.Text, "'", "''") & "' where art = 2 and sortierung = 10"
            DB_Command(cstring, "U", Nothing)
        End If
    End Sub

    Public Sub _KennwortSpeichert(ByVal PWDNEU As String)
        'PWD wird mit PWDNeu überschrieben
        Dim sqtext As String
        sqtext = ""
        ' The new text replaces PWD_System of mandant 1 only, stored as passed except for doubled
        ' quotes.
        sqtext = "Update s_mandant set PWD_System = '" & Replace(PWDNEU, "'", "''") & "'" &
            " where mandant = 1"
        DB_Command(sqtext, "U", Nothing)
    End Sub

    Public Sub VDDSMedia_Check()
        '############################################################################
        'Check auf vdds_mmi.ini
        '############################################################################
        Dim intPVSmain As Integer
        ' Only the file name is set here; the directory is prefixed further down.
        Dim name1 As String = "vdds_mmi.ini"
        Dim File As System.IO.FileInfo
        Dim cufundort As String
        intPVSmain = 0
        Dim text2 As System.Text.StringBuilder = Nothing
        Dim intBVSMedia As Integer
        Dim inivar As String

        intBVSMedia = 1
        cufundort = ""
        ' This value is overwritten on the next line, so the path used is WINDIR plus a backslash,
        ' e.g. C:\Windows gives C:\Windows\vdds_mmi.ini.
        cufundort = System.Environment.SystemDirectory.ToString
        cufundort = System.Environment.GetEnvironmentVariable("WINDIR") & "\"
        '******************************************************************************************************
        name1 = cufundort & name1
        File = New System.IO.FileInfo(name1)
        ' With no file yet, the writes create it with one PVS entry and one BVS entry, each under
        ' Name1, plus the SoftDent_EDA and SoftDent sections holding the import program path, OS
        ' flag, support flags and version.
        If File.Exists = False Then
            'Erstellung der vdds_mmi.ini 
            APIFunctions.WritePrivateProfileString("PVS", "Name1", "SoftDent", name1)
            APIFunctions.WritePrivateProfileString("BVS", "Name1", "SoftDent_EDA", name1)
            'Dentalinterface 
            APIFunctions.WritePrivateProfileString("SoftDent_EDA", "Name", "SoftDent_EDA", name1)
            APIFunctions.WritePrivateProfileString("SoftDent_EDA", "PATDATIMPORT", Application.StartupPath & "\MedicalEDA.exe", name1)
            APIFunctions.WritePrivateProfileString("SoftDent_EDA", "PATDATIMPORT_OS", "1", name1)
            APIFunctions.WritePrivateProfileString("SoftDent_EDA", "SUPPORTSELECT", "0", name1)
            APIFunctions.WritePrivateProfileString("SoftDent_EDA", "SUPPORTNEW", "0", name1)
            APIFunctions.WritePrivateProfileString("SoftDent_EDA", "VERSION", "1.0", name1)
            'MmoImport
            APIFunctions.WritePrivateProfileString("SoftDent", "Name", "SoftDent", name1)
            APIFunctions.WritePrivateProfileString("SoftDent", "MMOINFIMPORT", "c:\temp", name1)
            APIFunctions.WritePrivateProfileString("SoftDent", "MMOINFIMPORT_OS", "1", name1)
            APIFunctions.WritePrivateProfileString("SoftDent", "VERSION", "1.0", name1)
        Else
            '******************************************************************************************************
            'Pruefen, ob die neue Variante schon eingebunden wurde:
            For intPVSmain = 1 To 100
                inivar = "Name" & intPVSmain.ToString
                text2 = Nothing
                ' A new 254-character buffer per key; with the default "" a missing key reads as
                ' empty.
                text2 = New System.Text.StringBuilder(254)
                APIFunctions.GetPrivateProfileString("BVS", inivar, "", text2, text2.Capacity, name1)

                If UCase(text2.ToString) = "SOFTDENT_EDA" Then
                    Exit For 'Wenn Dentalinterface eingebunden ist, dann Ende
                End If

                If Len(Trim(text2.ToString)) > 0 Then
                    intBVSMedia = intPVSmain
                End If
            Next

            '******************************************************************************************************
            If intBVSMedia <> 100 Then 'offenen Eintrag suchen
                ' text2 still holds the last value read: the matching entry after Exit For, or
                ' Name100 when the scan ran through. On a match only the PATDATIMPORT path is
                ' refreshed, so it follows the current startup folder.
                If UCase(text2.ToString) = "SOFTDENT_EDA" Then
                    APIFunctions.WritePrivateProfileString("SoftDent_EDA", "PATDATIMPORT", Application.StartupPath & "\MedicalEDA.exe", name1)
                Else
                    '****************************************************************************************************
                    intBVSMedia += 1
                    APIFunctions.WritePrivateProfileString("BVS", "Name" & intBVSMedia.ToString, "SoftDent_EDA", name1)
                    'Dentalinterface 
                    APIFunctions.WritePrivateProfileString("SoftDent_EDA", "Name", "SoftDent_EDA", name1)
                    APIFunctions.WritePrivateProfileString("SoftDent_EDA", "PATDATIMPORT", Application.StartupPath & "\MedicalEDA.exe", name1)
                    APIFunctions.WritePrivateProfileString("SoftDent_EDA", "PATDATIMPORT_OS", "1", name1)
                    APIFunctions.WritePrivateProfileString("SoftDent_EDA", "SUPPORTSELECT", "0", name1)
                    APIFunctions.WritePrivateProfileString("SoftDent_EDA", "SUPPORTNEW", "0", name1)
                    APIFunctions.WritePrivateProfileString("SoftDent_EDA", "VERSION", "1.0", name1)
                End If
            End If
        End If
    End Sub

    Private Sub cmd_Browse_Click(sender As System.Object, e As System.EventArgs) Handles cmd_Browse.Click
        ' Errors from the dialog are ignored and the path field then keeps its old value.
        On Error Resume Next
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            txt_Datenpfad.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub cmd_Abbruch_Click(sender As System.Object, e As System.EventArgs) Handles cmd_Abbruch.Click
        ' The cancellation is recorded in the shared _BELLATIA_Main_Config before the form closes.
        _BELLATIA_Main_Config._Config_Cancel = True
        Me.Close()
    End Sub

    Private Sub cmb_PatientData_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmb_PatientData.SelectedIndexChanged
        ' Exact text comparison: "Parameter" shows an example command line and hides the startup
        ' window choice. "VDDSMedia" separately shows the registration button and checkbox. Any
        ' other value hides those two and shows the startup window choice.
        If cmb_PatientData.Text = "Parameter" Then
            lbl_Patienteninterface.Text = "Beispiel: -P 1234 -NN Nachname -VN Vorname -GEB 31.12.1960 -SEX M"
            lbl_StartupWindow.Visible = False
            cmb_StartupWindow.Visible = False
        Else
            lbl_Patienteninterface.Text = ""
            lbl_StartupWindow.Visible = True
            cmb_StartupWindow.Visible = True
        End If
        If cmb_PatientData.Text = "VDDSMedia" Then
            cmd_VDDSREG.Visible = True
            chk_VDDSIgnorePRXNR.Visible = True
        Else
            cmd_VDDSREG.Visible = False
            chk_VDDSIgnorePRXNR.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Works only on the first selected row, even if several rows are selected. Nothing is changed
    ''' unless the user confirms. The group's row in s_texte is removed first, then the t_texte
    ''' lines of category DOK_EDA that name the group are detached, and then the grid is reloaded.
    ''' </summary>
    Private Sub btn_delete_Group_Click(sender As System.Object, e As System.EventArgs) Handles btn_delete_Group.Click
        'Löscht Gruppen
        Dim strSQL As String
        Dim btnResp As MsgBoxResult
        Dim lngnummer As Long = 0
        Dim stringgruppe As String = ""
        Dim selrowCollection As DataGridViewSelectedRowCollection

        If DataGridView1.SelectedRows.Count = 0 Then
            Exit Sub
        End If

        selrowCollection = DataGridView1.SelectedRows

        ' The number comes from the column named nummer and the group name from the first column,
        ' so the grid's column order matters.
        lngnummer = selrowCollection(0).Cells("nummer").Value
        stringgruppe = selrowCollection(0).Cells(0).Value

        Sprache_lesen("Konfig_btn_delete_Group")
        btnResp = MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.OkCancel, _BELLATIA_Sprache.Title)
        If btnResp = MsgBoxResult.Cancel Then Exit Sub

        ' The number is numeric and is concatenated without quotes; Art 1001 marks group rows.
        strSQL = "Delete from s_texte where Art = 1001 and nummer = " & lngnummer
        DB_Command(strSQL, "D", Nothing)

        'Textzeilen updaten
        strSQL = "Update t_texte set Gruppe = NULL where " &
                             "Kategorie = " & DOK_EDA & " and " &
                             "Gruppe = '" & Replace(stringgruppe, "'", "''") & "'"
        ' Matches by group name, not by number, so every text line whose Gruppe equals that name
        ' has it set to NULL.
        DB_Command(strSQL, "U", Nothing)


        'Maske auffrischen
        _Gruppen_laden()
    End Sub

    Private Sub btn_sel_ExtBildverwaltung_Click(sender As System.Object, e As System.EventArgs) Handles btn_sel_ExtBildverwaltung.Click
        On Error Resume Next
        ' Clearing FileName keeps the dialog from preselecting the previous choice.
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            txt_extbildbearb.Text = OpenFileDialog1.FileName
        End If
    End Sub

    ''' <summary>
    ''' The device name comes from the combo box on the selected tab of TabControl2, and a blank
    ''' name ends the handler silently. The settings file is the database path, device name, machine
    ''' name and ".set". For example, D:\Daten\ with device Cam A on machine PC1 gives D:\Daten\Cam
    ''' A.PC1.set, so Datenbankpfad must end in a path separator.
    ''' </summary>
    Private Sub btn_vidconfig_Click(sender As System.Object, e As System.EventArgs) Handles btn_vidconfig.Click
        Dim configdatei As String = ""
        Dim currentTabName As String = ""
        Dim _Videodevice As String = ""

        Try


            currentTabName = TabControl2.SelectedTab.Name

            If currentTabName = TabVid1.Name Then
                If cmb_Videodevice.Text.Trim.Length > 0 Then
                    _Videodevice = cmb_Videodevice.Text
                End If
            ElseIf currentTabName = TabVid2.Name Then
                If cmb_Videodevice_2.Text.Trim.Length > 0 Then
                    _Videodevice = cmb_Videodevice_2.Text
                End If
            ElseIf currentTabName = TabVid3.Name Then
                If cmb_Videodevice_3.Text.Trim.Length > 0 Then
                    _Videodevice = cmb_Videodevice_3.Text
                End If
            End If

            If _Videodevice = "" Then
                Exit Sub
            End If

            'Gerät neu anmelden
            If _videodev_setzen("Check", _Videodevice) = False Then Exit Sub

            configdatei = _BELLATIA_Main_Config.Datenbankpfad & _Videodevice & "." & System.Environment.MachineName & ".set"

            ' Shows the settings, video, colour and format pages together, and then saves
            ' everything for this device and machine.
            AxltmmCaptureCtrl1.ShowDialog((CaptureDlg.Settings + CaptureDlg.Video + CaptureDlg.Color + CaptureDlg.Format), Me)
            AxltmmCaptureCtrl1.SaveSettingsToFile(configdatei, CaptureSettings.All)

            _VideoDevInfoCheck()


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as btn_vidconfig_Click, but only the colour and format pages are shown; it writes
    ''' the same .set file, so either button overwrites what the other saved.
    ''' </summary>
    Private Sub btn_vidconfig1_Click(sender As System.Object, e As System.EventArgs) Handles btn_vidconfig1.Click
        Dim configdatei As String = ""
        Dim currentTabName As String = ""
        Dim _Videodevice As String = ""

        Try
            currentTabName = TabControl2.SelectedTab.Name

            If currentTabName = TabVid1.Name Then
                If cmb_Videodevice.Text.Trim.Length > 0 Then
                    _Videodevice = cmb_Videodevice.Text
                End If
            ElseIf currentTabName = TabVid2.Name Then
                If cmb_Videodevice_2.Text.Trim.Length > 0 Then
                    _Videodevice = cmb_Videodevice_2.Text
                End If

            ElseIf currentTabName = TabVid3.Name Then
                If cmb_Videodevice_3.Text.Trim.Length > 0 Then
                    _Videodevice = cmb_Videodevice_3.Text
                End If

            End If

            If _Videodevice = "" Then
                Exit Sub
            End If

            'Gerät neu anmelden
            If _videodev_setzen("Check", _Videodevice) = False Then Exit Sub


            configdatei = _BELLATIA_Main_Config.Datenbankpfad & _Videodevice & "." & System.Environment.MachineName & ".set"

            AxltmmCaptureCtrl1.ShowDialog((CaptureDlg.Color + CaptureDlg.Format), Me)
            AxltmmCaptureCtrl1.SaveSettingsToFile(configdatei, CaptureSettings.All)

            _VideoDevInfoCheck()

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Selects the capture device whose FriendlyName equals _Videodevice and returns whether one
    ''' was found. With duplicate names the last match stays selected. The return value is only set
    ''' when the loop finishes without an exception.
    ''' </summary>
    Private Function _videodev_setzen(ByVal Art As String, ByVal _Videodevice As String) As Boolean
        Dim anzdevices As Integer
        Dim cnt As Integer
        Dim friendlyname As String
        Dim zielgefunden As Boolean = False
        Dim configdatei As String = ""
        anzdevices = AxltmmCaptureCtrl1.VideoDevices.Count
        _videodev_setzen = False
        Try

            If anzdevices > 0 Then
                For cnt = 0 To (anzdevices - 1)
                    friendlyname = AxltmmCaptureCtrl1.VideoDevices(cnt).FriendlyName
                    If friendlyname = _Videodevice Then
                        'ausgewählte Videoquelle suchen
                        AxltmmCaptureCtrl1.VideoDevices.Selection = cnt
                        zielgefunden = True
                    End If
                Next
            End If
            _videodev_setzen = zielgefunden
        Catch ex As Exception
            MessageBox.Show("This video capture device is not available. Make sure no other program is using the device or try changing the display resolution", "Error")
            MsgBox(ex.Message)
        End Try

        ' Only Art = "Check" reports a missing device; other values stay silent.
        If Art = "Check" Then
            If zielgefunden = False Then
                MsgBox("Videoquelle <" & _Videodevice & "> nicht gefunden!", MsgBoxStyle.Critical, "Fehlende Videoquelle")
            End If
        End If

        ' Uses the same file name pattern that the configure buttons save to, so settings stored
        ' earlier for this device and machine are applied on selection.
        If zielgefunden = True Then
            configdatei = _BELLATIA_Main_Config.Datenbankpfad & _Videodevice & "." & System.Environment.MachineName & ".set"

            Dim configfile As New System.IO.FileInfo(configdatei)
            If configfile.Exists Then
                'Konfiguration einstellen
                AxltmmCaptureCtrl1.LoadSettingsFromFile(configdatei, CaptureSettings.All)
            End If
        End If

        anzdevices = AxltmmCaptureCtrl1.VideoCaptureStreamType.Count

        If anzdevices > 0 Then
            For cnt = 0 To (anzdevices - 1)
                Dim mytest As Char
                mytest = AxltmmCaptureCtrl1.VideoCaptureStreamType(cnt)
            Next
        End If

        ' Falls back to the first device when the name is not found or nothing is selected.
        If zielgefunden = False Then
            AxltmmCaptureCtrl1.VideoDevices.Selection = 0
        End If

        If AxltmmCaptureCtrl1.VideoDevices.Selection = -1 Then
            AxltmmCaptureCtrl1.VideoDevices.Selection = 0
        End If

        ' Always picks the last capture size, e.g. index 4 when five sizes are listed.
        AxltmmCaptureCtrl1.VideoCaptureSizes.Selection = AxltmmCaptureCtrl1.VideoCaptureSizes.Count - 1
    End Function

    Private Sub btn_Sprache_Click(sender As System.Object, e As System.EventArgs) Handles btn_Sprache.Click
        On Error Resume Next

        Dim currentDBLangugage As String
        Dim btntext As String

        ' Any open instance is closed first, since ShowDialog cannot be used on a form that is
        ' already visible.
        frmLanguage.Close()
        frmLanguage.ShowDialog()

        If _BELLATIA_Main_Config._ChangedLanguage = True Then
            ' The flag is reset at once so a later dialog without a change does not retranslate.
            _BELLATIA_Main_Config._ChangedLanguage = False

            '******************************************************************************
            'Übersetzung der Maske
            '******************************************************************************
            currentDBLangugage = _ConfigIniItemlesen("Sprache", False)
            DB_SPRACHE_Command("Select * from T_sprache where Sprache = '" & Replace(currentDBLangugage, "'", "''") & "'", "S")
            ' Looks up the language number for the language now stored in the configuration,
            ' starting from 0.
            _BELLATIA_Main_Config._SprachNr = 0
            _BELLATIA_Main_Config._SprachNr = db_SPRACHE_field_result("Sprache_Nr")

            'Tab 1
            Sprache_lesen("Konfig_btn_Menu_1")
            btntext = _BELLATIA_Sprache.Text
            If Len(Trim(btntext)) <> 0 Then btn_Menu_1.Text = btntext
            btn_Menu_1.Modified = True
            Sprache_lesen("Konfig_btn_Menu_10")
            btntext = _BELLATIA_Sprache.Text
            If Len(Trim(btntext)) <> 0 Then btn_Menu_10.Text = btntext
            btn_Menu_10.Modified = True

        End If
    End Sub

    Private Sub btn_TwainSource_Click(sender As System.Object, e As System.EventArgs) Handles btn_TwainSource.Click
        ' The TWAIN session exists only for the source selection dialog and is shut down right
        ' after it.
        If TwainSession.IsAvailable(Me) Then
            Dim twsession As New TwainSession()

            twsession.Startup(Me, "LEAD Technologies, Inc.", "LEAD Twain .NET", "Version 14", "LEADTools Twain test sample", _
            TwainStartupFlags.None)
            twsession.SelectSource(String.Empty)
            twsession.Shutdown()
        End If

    End Sub

    ''' <summary>
    ''' Video-recording counterpart of btn_vidconfig_Click. The device comes from TabControl3 and
    ''' the settings go to a ".video.set" file, so still-image and video settings of the same device
    ''' are kept apart.
    ''' </summary>
    Private Sub btn_VidConfig_Video_Click(sender As System.Object, e As System.EventArgs) Handles btn_VidConfig_Video.Click
        Dim configdatei As String = ""
        Dim currentTabName As String = ""
        Dim _Videodevice As String = ""

        Try


            currentTabName = TabControl3.SelectedTab.Name

            If currentTabName = TabVidV1.Name Then
                If cmb_Videodevice_Video.Text.Trim.Length > 0 Then
                    _Videodevice = cmb_Videodevice_Video.Text
                End If
            ElseIf currentTabName = TabVidV2.Name Then
                If cmb_Videodevice_Video_2.Text.Trim.Length > 0 Then
                    _Videodevice = cmb_Videodevice_Video_2.Text
                End If
            End If

            If _Videodevice = "" Then
                Exit Sub
            End If

            'Gerät neu anmelden
            If _videodev_setzen_Video("Check", _Videodevice) = False Then Exit Sub

            configdatei = _BELLATIA_Main_Config.Datenbankpfad & _Videodevice & "." & System.Environment.MachineName & ".video.set"

            AxltmmCaptureCtrl1.ShowDialog((CaptureDlg.Settings + CaptureDlg.Video + CaptureDlg.Color + CaptureDlg.Format), Me)
            AxltmmCaptureCtrl1.SaveSettingsToFile(configdatei, CaptureSettings.All)

            _VideoDevInfoCheck()


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Like _videodev_setzen but for the ".video.set" file. It only falls back to the first device
    ''' when the name is missing, and it does not touch the capture size selection.
    ''' </summary>
    Private Function _videodev_setzen_Video(ByVal Art As String, ByVal _Videodevice As String) As Boolean
        Dim anzdevices As Integer
        Dim cnt As Integer
        Dim friendlyname As String
        Dim zielgefunden As Boolean = False
        Dim configdatei As String = ""
        anzdevices = AxltmmCaptureCtrl1.VideoDevices.Count
        _videodev_setzen_Video = False
        Try

            If anzdevices > 0 Then
                For cnt = 0 To (anzdevices - 1)
                    friendlyname = AxltmmCaptureCtrl1.VideoDevices(cnt).FriendlyName
                    If friendlyname = _Videodevice Then
                        'ausgewählte Videoquelle suchen
                        AxltmmCaptureCtrl1.VideoDevices.Selection = cnt
                        zielgefunden = True
                    End If
                Next
            End If
            ' On an exception the return stays False, and a single message is shown.
            _videodev_setzen_Video = zielgefunden
        Catch ex As Exception
            MessageBox.Show("This video capture device is not available. Make sure no other program is using the device or try changing the display resolution", "Error")
        End Try

        If Art = "Check" Then
            If zielgefunden = False Then
                MsgBox("Videoquelle <" & _Videodevice & "> nicht gefunden!", MsgBoxStyle.Critical, "Fehlende Videoquelle")
            End If
        End If

        If zielgefunden = True Then
            configdatei = _BELLATIA_Main_Config.Datenbankpfad & _Videodevice & "." & System.Environment.MachineName & ".video.set"

            Dim configfile As New System.IO.FileInfo(configdatei)
            If configfile.Exists Then
                'Konfiguration einstellen
                AxltmmCaptureCtrl1.LoadSettingsFromFile(configdatei, CaptureSettings.All)
            End If
        End If

        If zielgefunden = False Then
            AxltmmCaptureCtrl1.VideoDevices.Selection = 0
        End If

    End Function
End Class
