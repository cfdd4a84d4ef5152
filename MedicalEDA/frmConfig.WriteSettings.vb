' Gathers the configuration form's control values into persistent settings, refreshes video device
' tabs, presets an H264 compressor and builds the menu tab labels and the ordered group list.
' _ConfigSchreiben saves each control value under a fixed key through _ConfigIniItemschreiben,
' then hands off to the tab label and sample savers and the password store before flagging the
' program to close. _VideoDevInfoCheck and _Build_TabReiter_Anzeige only change what the form
' shows. _Gruppen_laden writes to the s_texte table before it rebinds the grid, so the grid shows
' the renumbered order.
Partial Public Class frmConfig
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes every setting in a fixed order. Some empty combo boxes get a default before writing,
    ''' so the saved value and the shown value match. After all single keys are written, it saves
    ''' the tab labels, samples and password, shows a closing message and sets the close flag.
    ''' </summary>
    Private Sub _ConfigSchreiben()
        ' A failing write or control access skips only that statement; the remaining keys are
        ' still written and the closing steps still run.
        On Error Resume Next
        ' The program path comes from the running executable's folder, not from a control, so it
        ' follows the program if it is moved.
        _ConfigIniItemschreiben("Programmpfad", Application.StartupPath)
        _ConfigIniItemschreiben("Datenpfad", txt_Datenpfad.Text)
        _ConfigIniItemschreiben("ThumbNailAnzeige", cmb_ThumbnailAnzeige.SelectedIndex)
        _ConfigIniItemschreiben("ThumbNailTextAnzeige", chk_ThumbNailText.Checked)
        _ConfigIniItemschreiben("PatientDataInterface", cmb_PatientData.Text)
        _ConfigIniItemschreiben("Videoquelle", cmb_Videodevice.Text)
        _ConfigIniItemschreiben("VideoButtonVerzoegerung", txt_VideoButtonVerzoegerung.Text)
        _ConfigIniItemschreiben("Videogroessemaximieren", chk_Videogroessemaximieren.Checked)
        ' An empty interface choice falls back to the first list entry. If the list has no items,
        ' Items(0) fails, the assignment is skipped and an empty text is written on the next line.
        If cmb_VideoaufnahmeInterface.Text = "" Then cmb_VideoaufnahmeInterface.Text = cmb_VideoaufnahmeInterface.Items(0)
        _ConfigIniItemschreiben("VideoaufnahmeInterface", cmb_VideoaufnahmeInterface.Text)
        _ConfigIniItemschreiben("VideoaufnahmeInterfaceFP", chk_VideoaufnahmeInterfaceFP.Checked)
        ' An empty capture delay is set to "5" before saving, so the key is written with that
        ' value and the form shows it too.
        If cmb_VideoaufnahmeInterface_Verzoegerung.Text = "" Then cmb_VideoaufnahmeInterface_Verzoegerung.Text = "5"
        _ConfigIniItemschreiben("VideoaufnahmeInterface_Verzoegerung", cmb_VideoaufnahmeInterface_Verzoegerung.Text)
        _ConfigIniItemschreiben("BildTyp", cmb_Bildformat.Text)
        _ConfigIniItemschreiben("UVC_Device", chk_UVC_Device.Checked)


        ' The second and third camera blocks repeat the first block's keys with the suffixes _2
        ' and _3, including the same interface and delay defaults.
        _ConfigIniItemschreiben("Videoquelle_2", cmb_Videodevice_2.Text)
        _ConfigIniItemschreiben("VideoButtonVerzoegerung_2", txt_VideoButtonVerzoegerung_2.Text)
        _ConfigIniItemschreiben("Videogroessemaximieren_2", chk_Videogroessemaximieren_2.Checked)
        If cmb_VideoaufnahmeInterface_2.Text = "" Then cmb_VideoaufnahmeInterface_2.Text = cmb_VideoaufnahmeInterface_2.Items(0)
        _ConfigIniItemschreiben("VideoaufnahmeInterface_2", cmb_VideoaufnahmeInterface_2.Text)
        _ConfigIniItemschreiben("VideoaufnahmeInterfaceFP_2", chk_VideoaufnahmeInterfaceFP_2.Checked)
        If cmb_VideoaufnahmeInterface_Verzoegerung_2.Text = "" Then cmb_VideoaufnahmeInterface_Verzoegerung_2.Text = "5"
        _ConfigIniItemschreiben("VideoaufnahmeInterface_Verzoegerung_2", cmb_VideoaufnahmeInterface_Verzoegerung_2.Text)
        _ConfigIniItemschreiben("BildTyp_2", cmb_Bildformat_2.Text)
        _ConfigIniItemschreiben("UVC_Device_2", chk_UVC_Device_2.Checked)


        _ConfigIniItemschreiben("Videoquelle_3", cmb_Videodevice_3.Text)
        _ConfigIniItemschreiben("VideoButtonVerzoegerung_3", txt_VideoButtonVerzoegerung_3.Text)
        _ConfigIniItemschreiben("Videogroessemaximieren_3", chk_Videogroessemaximieren_3.Checked)
        If cmb_VideoaufnahmeInterface_3.Text = "" Then cmb_VideoaufnahmeInterface_3.Text = cmb_VideoaufnahmeInterface_3.Items(0)
        _ConfigIniItemschreiben("VideoaufnahmeInterface_3", cmb_VideoaufnahmeInterface_3.Text)
        _ConfigIniItemschreiben("VideoaufnahmeInterfaceFP_3", chk_VideoaufnahmeInterfaceFP_3.Checked)
        If cmb_VideoaufnahmeInterface_Verzoegerung_3.Text = "" Then cmb_VideoaufnahmeInterface_Verzoegerung_3.Text = "5"
        _ConfigIniItemschreiben("VideoaufnahmeInterface_Verzoegerung_3", cmb_VideoaufnahmeInterface_Verzoegerung_3.Text)
        _ConfigIniItemschreiben("BildTyp_3", cmb_Bildformat_3.Text)
        _ConfigIniItemschreiben("UVC_Device_3", chk_UVC_Device_3.Checked)

        _ConfigIniItemschreiben("VideoAntiMoirree", Chk_VideoAntiMoirree.Checked)
        _ConfigIniItemschreiben("VideoWhiteB", Chk_VideoWhiteB.Checked)
        _ConfigIniItemschreiben("USBStroboLight", Chk_USBStroboLight.Checked)
        _ConfigIniItemschreiben("DEMOgroessemaximieren", chk_DEMOgroessemaximieren.Checked)
        _ConfigIniItemschreiben("VideoViewergroessemaximieren", chk_VideoViewergroessemaximieren.Checked)


        ' Video recording sources use their own keys with a _Video suffix and have no delay field.
        ' Only the interface combo gets a first-item default here.
        _ConfigIniItemschreiben("Videoquelle_Video", cmb_Videodevice_Video.Text)
        _ConfigIniItemschreiben("Videogroessemaximieren_Video", chk_Videogroessemaximieren_Video.Checked)
        _ConfigIniItemschreiben("Videocompression", cmb_Videocompress.Text)
        _ConfigIniItemschreiben("audioaufnahme", chk_audioaufnahme.Checked)
        _ConfigIniItemschreiben("audiodevice", cmb_audiodevice.Text)
        _ConfigIniItemschreiben("Audiocodec", cmb_audiocodec.Text)
        If cmb_VideoaufnahmeInterfaceVideo.Text = "" Then cmb_VideoaufnahmeInterfaceVideo.Text = cmb_VideoaufnahmeInterfaceVideo.Items(0)
        _ConfigIniItemschreiben("VideoaufnahmeInterfaceVideo", cmb_VideoaufnahmeInterfaceVideo.Text)
        _ConfigIniItemschreiben("VideoaufnahmeInterfaceFPVideo", chk_VideoaufnahmeInterfaceFPVideo.Checked)

        _ConfigIniItemschreiben("Videoquelle_Video_2", cmb_Videodevice_Video_2.Text)
        _ConfigIniItemschreiben("Videogroessemaximieren_Video_2", chk_Videogroessemaximieren_Video_2.Checked)
        _ConfigIniItemschreiben("Videocompression_2", cmb_Videocompress_2.Text)
        _ConfigIniItemschreiben("audioaufnahme_2", chk_audioaufnahme_2.Checked)
        _ConfigIniItemschreiben("audiodevice_2", cmb_audiodevice_2.Text)
        _ConfigIniItemschreiben("Audiocodec_2", cmb_audiocodec_2.Text)
        If cmb_VideoaufnahmeInterfaceVideo_2.Text = "" Then cmb_VideoaufnahmeInterfaceVideo_2.Text = cmb_VideoaufnahmeInterfaceVideo_2.Items(0)
        _ConfigIniItemschreiben("VideoaufnahmeInterfaceVideo_2", cmb_VideoaufnahmeInterfaceVideo_2.Text)
        _ConfigIniItemschreiben("VideoaufnahmeInterfaceFPVideo_2", chk_VideoaufnahmeInterfaceFPVideo_2.Checked)

        _ConfigIniItemschreiben("BildinformationAnzeigen", ch_pict_Info.Checked)
        _ConfigIniItemschreiben("Viewergroessemaximieren", chk_Viewergroessemaximieren.Checked)
        _ConfigIniItemschreiben("ExterneBildbearbeitung", txt_extbildbearb.Text)
        _ConfigIniItemschreiben("Diashow_Sekunden", txt_Diashow_Sekunden.Text)
        _ConfigIniItemschreiben("ArztPraxisname", txt_Arztname.Text)

        _ConfigIniItemschreiben("Export_aktivieren", chk_export.Checked)
        _ConfigIniItemschreiben("ExportPfad", txt_exportpfad.Text)
        _ConfigIniItemschreiben("ExportFunktion", cmb_exportfunktion.Text)
        _ConfigIniItemschreiben("ExportAuswahl", cmb_exportauswahl.Text)
        _ConfigIniItemschreiben("ExportFrage", chk_exportFrage.Checked)

        _ConfigIniItemschreiben("AutoImportPfad", txt_AutoImportPfad.Text)
        _ConfigIniItemschreiben("AutoImportPfad2", txt_AutoImportPfad2.Text)
        _ConfigIniItemschreiben("AutoImportPfad3", txt_AutoImportPfad3.Text)
        _ConfigIniItemschreiben("AutoImportPfad4", txt_AutoImportPfad4.Text)
        _ConfigIniItemschreiben("AutoImportPfad5", txt_AutoImportPfad5.Text)
        _ConfigIniItemschreiben("SortBrowserDesc", ch_SortBrowserDesc.Checked)
        _ConfigIniItemschreiben("BildanederungOrig", ch_BildanederungOrig.Checked)


        _ConfigIniItemschreiben("Export_PAD_aktivieren", chk_PAD_export.Checked)
        _ConfigIniItemschreiben("PAD_ExportPfad", txt_PAD_exportpfad.Text)
        _ConfigIniItemschreiben("PAD_ExportAuswahl", cmb_PAD_exportauswahl.Text)
        _ConfigIniItemschreiben("PAD_Bildordner", chk_PAD_Bildordner.Checked)
        _ConfigIniItemschreiben("PAD_leerenFrage", chk_PAD_leerenFrage.Checked)
        _ConfigIniItemschreiben("Videoexternerplayer", chk_Videoexternerplayer.Checked)
        _ConfigIniItemschreiben("WordDruckeSpeichern", ch_WordDruckeSpeichern.Checked)

        ' The version key is written as the constant "2" on every save and does not depend on any
        ' control.
        _ConfigIniItemschreiben("MEDAVersion", "2")
        _ConfigIniItemschreiben("VideoPostCompression", chk_VideoPostCompression.Checked)
        _ConfigIniItemschreiben("VDDSIgnorePRXNR", chk_VDDSIgnorePRXNR.Checked)

        _ConfigIniItemschreiben("StartupWindow", cmb_StartupWindow.Text)
        _ConfigIniItemschreiben("EMC", Chk_EMC.Checked)
        _ConfigIniItemschreiben("EMCAPP", txt_EMCAPP.Text)
        _ConfigIniItemschreiben("EMCDATAPATH", txt_EMCDataPath.Text)

        ' These savers run after all single keys are written, so they see the complete saved
        ' state.
        _Build_TabReiter_speichern()
        _Build_Samples_speichern()
        ' The password is stored only when the entered text differs from the stored one, so an
        ' unchanged password is not written again.
        If _BELLATIA_Main_Config._ConfigKennwortEingabe <> _BELLATIA_Main_Config._ConfigKennwort Then
            _KennwortSpeichert(_BELLATIA_Main_Config._ConfigKennwortEingabe)
        End If
        ' The message text is loaded by key into _BELLATIA_Sprache before MsgBox reads its Text.
        Sprache_lesen("Konfig_Beenden")
        MsgBox(_BELLATIA_Sprache.Text, MsgBoxStyle.Information, "Info")
        ' The close flag is set after the message box returns.
        _BELLATIA_Main_Config._Config_Prog_Close = True
    End Sub

    ''' <summary>
    ''' Titles each camera tab with its selected device name, or with its position number ("1", "2",
    ''' "3") when the name is blank. It then updates the shared config group and button for
    ''' whichever tab is selected.
    ''' </summary>
    Private Sub _VideoDevInfoCheck()
        On Error Resume Next
        If cmb_Videodevice.Text.Trim.Length > 0 Then
            TabControl2.TabPages(0).Text = cmb_Videodevice.Text
        Else
            TabControl2.TabPages(0).Text = "1"
        End If
        If cmb_Videodevice_2.Text.Trim.Length > 0 Then
            TabControl2.TabPages(1).Text = cmb_Videodevice_2.Text
        Else
            TabControl2.TabPages(1).Text = "2"
        End If
        If cmb_Videodevice_3.Text.Trim.Length > 0 Then
            TabControl2.TabPages(2).Text = cmb_Videodevice_3.Text
        Else
            TabControl2.TabPages(2).Text = "3"
        End If
        ' Only the selected tab drives grpVideoConfig and btn_vidconfig2, because one group and
        ' one button serve all three camera tabs.
        Select Case TabControl2.SelectedTab.Name
            Case TabVid1.Name
                If cmb_Videodevice.Text.Trim.Length > 0 Then
                    grpVideoConfig.Visible = True
                Else
                    grpVideoConfig.Visible = False
                End If

                ' The settings file name is the data path, device name, machine name and ".set"
                ' joined with no separator added. For example, device "Cam A" on machine "PC1"
                ' gives Datenbankpfad & "Cam A.PC1.set". It becomes a file inside that folder only
                ' if Datenbankpfad ends with a separator.
                Dim fInfo As New IO.FileInfo(_BELLATIA_Main_Config.Datenbankpfad & cmb_Videodevice.Text & "." & Environment.MachineName & ".set")
                ' btn_vidconfig2 is shown only when a saved setting file exists for this device on
                ' this machine.
                If fInfo.Exists Then
                    btn_vidconfig2.Visible = True
                Else
                    btn_vidconfig2.Visible = False
                End If
                ' Once a device is chosen and its button delay is still empty, the delay is preset
                ' to "2".
                If cmb_Videodevice.Text.Trim.Length > 0 And txt_VideoButtonVerzoegerung.TextLength = 0 Then
                    txt_VideoButtonVerzoegerung.Text = "2"
                End If
            Case TabVid2.Name
                If cmb_Videodevice_2.Text.Trim.Length > 0 Then
                    grpVideoConfig.Visible = True
                Else
                    grpVideoConfig.Visible = False
                End If
                Dim fInfo As New IO.FileInfo(_BELLATIA_Main_Config.Datenbankpfad & cmb_Videodevice_2.Text & "." & Environment.MachineName & ".set")
                If fInfo.Exists Then
                    btn_vidconfig2.Visible = True
                Else
                    btn_vidconfig2.Visible = False
                End If
                If cmb_Videodevice_2.Text.Trim.Length > 0 And txt_VideoButtonVerzoegerung_2.TextLength = 0 Then
                    txt_VideoButtonVerzoegerung_2.Text = "2"
                End If
            Case TabVid3.Name
                If cmb_Videodevice_3.Text.Trim.Length > 0 Then
                    grpVideoConfig.Visible = True
                Else
                    grpVideoConfig.Visible = False
                End If
                Dim fInfo As New IO.FileInfo(_BELLATIA_Main_Config.Datenbankpfad & cmb_Videodevice_3.Text & "." & Environment.MachineName & ".set")
                If fInfo.Exists Then
                    btn_vidconfig2.Visible = True
                Else
                    btn_vidconfig2.Visible = False
                End If
                If cmb_Videodevice_3.Text.Trim.Length > 0 And txt_VideoButtonVerzoegerung_3.TextLength = 0 Then
                    txt_VideoButtonVerzoegerung_3.Text = "2"
                End If
        End Select

        If cmb_Videodevice_Video.Text.Trim.Length > 0 Then
            TabControl3.TabPages(0).Text = cmb_Videodevice_Video.Text
        Else
            TabControl3.TabPages(0).Text = "1"
        End If
        If cmb_Videodevice_Video_2.Text.Trim.Length > 0 Then
            TabControl3.TabPages(1).Text = cmb_Videodevice_Video_2.Text
        Else
            TabControl3.TabPages(1).Text = "2"
        End If
        ' The recording tabs follow the same pattern with their own group and button, but with no
        ' delay default.
        Select Case TabControl3.SelectedTab.Name
            Case TabVidV1.Name
                If cmb_Videodevice_Video.Text.Trim.Length > 0 Then
                    grpVideoConfigVideo.Visible = True
                Else
                    grpVideoConfigVideo.Visible = False
                End If
                ' Recording devices use a ".video.set" ending, so their files stay apart from the
                ' camera ".set" files of the same device name.
                Dim fInfo As New IO.FileInfo(_BELLATIA_Main_Config.Datenbankpfad & cmb_Videodevice_Video.Text & "." & Environment.MachineName & ".video.set")
                If fInfo.Exists Then
                    btn_VidConfig_Video2.Visible = True
                Else
                    btn_VidConfig_Video2.Visible = False
                End If
            Case TabVidV2.Name
                If cmb_Videodevice_Video_2.Text.Trim.Length > 0 Then
                    grpVideoConfigVideo.Visible = True
                Else
                    grpVideoConfigVideo.Visible = False
                End If
                Dim fInfo As New IO.FileInfo(_BELLATIA_Main_Config.Datenbankpfad & cmb_Videodevice_Video_2.Text & "." & Environment.MachineName & ".video.set")
                If fInfo.Exists Then
                    btn_VidConfig_Video2.Visible = True
                Else
                    btn_VidConfig_Video2.Visible = False
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Presets post-compression and an H264 compressor only when the licensed codec text contains
    ''' H264. Otherwise nothing is changed, and an already checked box stays checked.
    ''' </summary>
    Public Sub _CodecInitialSetzen()
        On Error Resume Next

        ' ToUpper makes the license check case-insensitive. InStr returns a position, and any
        ' nonzero position counts as True.
        If InStr(_BELLATIA_Main_Config.LizenzVideoCodec.ToUpper, "H264") Then
            chk_VideoPostCompression.Checked = True
            Dim i As Integer
            ' The compressor list comes from the capture control. If it is empty, the loop does
            ' not run and the compressor text stays as it was.
            For i = 0 To AxltmmCaptureCtrl1.VideoCompressors.Count - 1
                Dim compressorName As String
                compressorName = AxltmmCaptureCtrl1.VideoCompressors.Item(i).FriendlyName
                ' The loop does not stop at the first match, so the last compressor in the list
                ' whose name matches is the one left selected.
                If InStr(compressorName, "LEAD H264") Then cmb_Videocompress.Text = compressorName
            Next
        End If
    End Sub

    ''' <summary>
    ''' Loads ten menu tab labels and rebuilds the startup window list from them. Tabs 1 and 10 fall
    ''' back first to the language text and then to a fixed word, so they are never blank.
    ''' </summary>
    Public Sub _Build_TabReiter_Anzeige()
        Dim Reiterbez As String


        ' Tab 1's fallback chain: stored label, then the language text for "Konfig_btn_Menu_1",
        ' then "Bilder" if both are blank.
        Reiterbez = _TabReiter_laden(1)
        If Len(Trim(Reiterbez)) = 0 Then
            Sprache_lesen("Konfig_btn_Menu_1")
            Reiterbez = _BELLATIA_Sprache.Text
        End If
        If Len(Trim(Reiterbez)) = 0 Then Reiterbez = "Bilder"
        btn_Menu_1.Text = Reiterbez
        ' Only tabs 1 and 10 get Modified = True. Tabs 2 to 9 take their stored labels as they
        ' are, blank included.
        btn_Menu_1.Modified = True
        Reiterbez = _TabReiter_laden(2)
        btn_Menu_2.Text = Reiterbez
        btn_Menu_2.Modified = False
        Reiterbez = _TabReiter_laden(3)
        btn_Menu_3.Text = Reiterbez
        btn_Menu_3.Modified = False
        Reiterbez = _TabReiter_laden(4)
        btn_Menu_4.Text = Reiterbez
        btn_Menu_4.Modified = False
        Reiterbez = _TabReiter_laden(5)
        btn_Menu_5.Text = Reiterbez
        btn_Menu_5.Modified = False
        Reiterbez = _TabReiter_laden(6)
        btn_Menu_6.Text = Reiterbez
        btn_Menu_6.Modified = False

        Reiterbez = _TabReiter_laden(7)
        btn_Menu_7.Text = Reiterbez
        btn_Menu_7.Modified = False

        Reiterbez = _TabReiter_laden(8)
        btn_Menu_8.Text = Reiterbez
        btn_Menu_8.Modified = False
        Reiterbez = _TabReiter_laden(9)
        btn_Menu_9.Text = Reiterbez
        btn_Menu_9.Modified = False
        Reiterbez = _TabReiter_laden(10)
        If Len(Trim(Reiterbez)) = 0 Then
            Sprache_lesen("Konfig_btn_Menu_10")
            Reiterbez = _BELLATIA_Sprache.Text
        End If
        If Len(Trim(Reiterbez)) = 0 Then Reiterbez = "Video"
        btn_Menu_10.Text = Reiterbez
        btn_Menu_10.Modified = True

        ' The list is cleared first, so repeated calls do not add duplicate entries.
        cmb_StartupWindow.Items.Clear()

        ' Blank labels are skipped, so list positions do not match tab numbers. If tabs 2 and 3
        ' are blank, tab 4's label becomes the second entry.
        If Len(Trim(btn_Menu_1.Text)) > 0 Then cmb_StartupWindow.Items.Add(btn_Menu_1.Text)
        If Len(Trim(btn_Menu_2.Text)) > 0 Then cmb_StartupWindow.Items.Add(btn_Menu_2.Text)
        If Len(Trim(btn_Menu_3.Text)) > 0 Then cmb_StartupWindow.Items.Add(btn_Menu_3.Text)
        If Len(Trim(btn_Menu_4.Text)) > 0 Then cmb_StartupWindow.Items.Add(btn_Menu_4.Text)
        If Len(Trim(btn_Menu_5.Text)) > 0 Then cmb_StartupWindow.Items.Add(btn_Menu_5.Text)
        If Len(Trim(btn_Menu_6.Text)) > 0 Then cmb_StartupWindow.Items.Add(btn_Menu_6.Text)
        If Len(Trim(btn_Menu_7.Text)) > 0 Then cmb_StartupWindow.Items.Add(btn_Menu_7.Text)

        If Len(Trim(btn_Menu_8.Text)) > 0 Then cmb_StartupWindow.Items.Add(btn_Menu_8.Text)
        If Len(Trim(btn_Menu_9.Text)) > 0 Then cmb_StartupWindow.Items.Add(btn_Menu_9.Text)
        If Len(Trim(btn_Menu_10.Text)) > 0 Then cmb_StartupWindow.Items.Add(btn_Menu_10.Text)

    End Sub

    ''' <summary>
    ''' Renumbers the sort order of all s_texte rows with Art 1001 into a gapless sequence, then
    ''' reloads and binds them to the grid.
    ''' </summary>
    Private Sub _Gruppen_laden()
        Dim i As Integer, Temp_str As String = ""
        i = 0
        Dim ArtiDatatable As New DataTable
        Temp_str = "Select stext,nummer,sortierung from s_texte where Art = 1001 order by sortierung"
        DB_Command(Temp_str, "S", ArtiDatatable)

        ' Each row gets its position in the current order, starting at 1. Sort values 3, 7, 7
        ' become 1, 2, 3; the database decides which of the two 7s comes first.
        For Each Zeile As DataRow In ArtiDatatable.Rows
            i = i + 1
            ' Each row is updated on its own by nummer, so a nummer shared by several Art 1001
            ' rows gives all of them the last number assigned.
            Temp_str = ("Update s_texte set sortierung = " & i) & " where Art = 1001 and nummer = " & Zeile.Item("nummer")
            DB_Command(Temp_str, "U", Nothing)
        Next
        ArtiDatatable = Nothing
        ArtiDatatable = New DataTable
        ' The second query adds sBeschreibung and reads the new numbering, so the grid shows the
        ' values just written.
        Temp_str = "Select stext,sBeschreibung,nummer,sortierung from s_texte where Art = 1001 order by sortierung"
        DB_Command(Temp_str, "S", ArtiDatatable)
        Try
            ' A binding failure is shown as a message box, and the method goes on.
            DataGridView1.DataSource = ArtiDatatable
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
        Try
            ' Clears the first selected row so the grid opens without a highlighted row. If no row
            ' is selected, the error is caught and ignored.
            DataGridView1.SelectedRows.Item(0).Selected = False
        Catch ex As Exception
        End Try
    End Sub

End Class
