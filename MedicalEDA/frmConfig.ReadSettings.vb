' Fills this configuration form's controls from stored settings, one key per control, by calling
' _ConfigIniItemlesen with the key name and False each time. Each video source, the two recording
' sources, the database options and the remaining options are read in fixed blocks whose key names
' differ only by suffixes such as "_2", "_3" and "_Video". Many controls get a default value just
' before their read, and some get a fallback check just after it. The result is that a missing or
' unusable stored value leaves a sensible setting on the form. Only control state is changed here;
' nothing is written back.
Imports System.Data.OleDb
Imports System.Drawing.Printing.PrinterSettings
Imports AForge.Video
Imports AForge.Video.DirectShow

Partial Public Class frmConfig
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads every setting into the form, replacing whatever the controls held before; it returns
    ''' nothing and reports no failure.
    ''' </summary>
    Private Sub _ConfigLesen()
        ' Any runtime error, for example a stored value that cannot be converted to the control
        ' property's type, skips only that one statement. The property then keeps the value it had
        ' just before, which is why many reads are preceded by an explicit default.
        On Error Resume Next
        'load videoquelle
        cmb_Videodevice.Text = _ConfigIniItemlesen("Videoquelle", False)
        ' The default "2" is set before the read so it survives if the read raises an error; the
        ' check after the read covers the case where the read succeeds but returns an empty
        ' string.
        txt_VideoButtonVerzoegerung.Text = "2"
        txt_VideoButtonVerzoegerung.Text = _ConfigIniItemlesen("VideoButtonVerzoegerung", False)
        If txt_VideoButtonVerzoegerung.Text = "" Then txt_VideoButtonVerzoegerung.Text = "2"
        ' Assigning the read result to Checked converts it to Boolean; if that conversion fails,
        ' the box keeps its previous state, because this box has no default set before it.
        chk_Videogroessemaximieren.Checked = _ConfigIniItemlesen("Videogroessemaximieren", False)
        cmb_VideoaufnahmeInterface.Text = _ConfigIniItemlesen("VideoaufnahmeInterface", False)
        ' Reset to False first, so an unconvertible stored value leaves the box unchecked instead
        ' of keeping a stale state.
        chk_VideoaufnahmeInterfaceFP.Checked = False
        chk_VideoaufnahmeInterfaceFP.Checked = _ConfigIniItemlesen("VideoaufnahmeInterfaceFP", False)
        cmb_VideoaufnahmeInterface_Verzoegerung.Text = _ConfigIniItemlesen("VideoaufnahmeInterface_Verzoegerung", False)
        cmb_Bildformat.Text = _ConfigIniItemlesen("BildTyp", False)
        chk_UVC_Device.Checked = _ConfigIniItemlesen("UVC_Device", False)

        'load videoquelle2
        cmb_Videodevice_2.Text = _ConfigIniItemlesen("Videoquelle_2", False)
        ' Same default-then-fallback pattern as the first source, applied to the "_2" keys.
        txt_VideoButtonVerzoegerung_2.Text = "2"
        txt_VideoButtonVerzoegerung_2.Text = _ConfigIniItemlesen("VideoButtonVerzoegerung_2", False)
        If txt_VideoButtonVerzoegerung_2.Text = "" Then txt_VideoButtonVerzoegerung_2.Text = "2"
        chk_Videogroessemaximieren_2.Checked = _ConfigIniItemlesen("Videogroessemaximieren_2", False)
        cmb_VideoaufnahmeInterface_2.Text = _ConfigIniItemlesen("VideoaufnahmeInterface_2", False)
        chk_VideoaufnahmeInterfaceFP_2.Checked = False
        chk_VideoaufnahmeInterfaceFP_2.Checked = _ConfigIniItemlesen("VideoaufnahmeInterfaceFP_2", False)
        cmb_VideoaufnahmeInterface_Verzoegerung_2.Text = _ConfigIniItemlesen("VideoaufnahmeInterface_Verzoegerung_2", False)
        cmb_Bildformat_2.Text = _ConfigIniItemlesen("BildTyp_2", False)
        chk_UVC_Device_2.Checked = _ConfigIniItemlesen("UVC_Device_2", False)

        'load videoquelle3
        cmb_Videodevice_3.Text = _ConfigIniItemlesen("Videoquelle_3", False)
        ' Same default-then-fallback pattern as the first source, applied to the "_3" keys.
        txt_VideoButtonVerzoegerung_3.Text = "2"
        txt_VideoButtonVerzoegerung_3.Text = _ConfigIniItemlesen("VideoButtonVerzoegerung_3", False)
        If txt_VideoButtonVerzoegerung_3.Text = "" Then txt_VideoButtonVerzoegerung_3.Text = "2"
        chk_Videogroessemaximieren_3.Checked = _ConfigIniItemlesen("Videogroessemaximieren_3", False)
        cmb_VideoaufnahmeInterface_3.Text = _ConfigIniItemlesen("VideoaufnahmeInterface_3", False)
        chk_VideoaufnahmeInterfaceFP_3.Checked = False
        chk_VideoaufnahmeInterfaceFP_3.Checked = _ConfigIniItemlesen("VideoaufnahmeInterfaceFP_3", False)
        cmb_VideoaufnahmeInterface_Verzoegerung_3.Text = _ConfigIniItemlesen("VideoaufnahmeInterface_Verzoegerung_3", False)
        cmb_Bildformat_3.Text = _ConfigIniItemlesen("BildTyp_3", False)
        chk_UVC_Device_3.Checked = _ConfigIniItemlesen("UVC_Device_3", False)

        'load videoquelle Video
        cmb_Videodevice_Video.Text = _ConfigIniItemlesen("Videoquelle_Video", False)
        chk_Videogroessemaximieren_Video.Checked = _ConfigIniItemlesen("Videogroessemaximieren_Video", False)
        cmb_Videocompress.Text = _ConfigIniItemlesen("Videocompression", False)
        ' Trim makes a value made only of spaces count as empty, so "   " is also replaced by the
        ' fixed codec name.
        If Len(Trim(cmb_Videocompress.Text)) = 0 Then cmb_Videocompress.Text = "MICROSOFT VIDEO 1"
        chk_audioaufnahme.Checked = False
        chk_audioaufnahme.Checked = _ConfigIniItemlesen("audioaufnahme", False)
        cmb_audiodevice.Text = _ConfigIniItemlesen("audiodevice", False)
        cmb_audiocodec.Text = _ConfigIniItemlesen("audiocodec", False)
        ' The audio device and codec lists are shown only when audio recording is checked, after
        ' the stored value or the False default has been applied.
        If chk_audioaufnahme.Checked = True Then
            cmb_audiodevice.Visible = True
            cmb_audiocodec.Visible = True
        Else
            cmb_audiodevice.Visible = False
            cmb_audiocodec.Visible = False
        End If
        cmb_VideoaufnahmeInterfaceVideo.Text = _ConfigIniItemlesen("VideoaufnahmeInterfaceVideo", False)
        chk_VideoaufnahmeInterfaceFPVideo.Checked = False
        chk_VideoaufnahmeInterfaceFPVideo.Checked = _ConfigIniItemlesen("VideoaufnahmeInterfaceFPVideo", False)

        'load videoquelle2 Video
        cmb_Videodevice_Video_2.Text = _ConfigIniItemlesen("Videoquelle_Video_2", False)
        chk_Videogroessemaximieren_Video_2.Checked = _ConfigIniItemlesen("Videogroessemaximieren_Video_2", False)
        cmb_Videocompress_2.Text = _ConfigIniItemlesen("Videocompression_2", False)
        ' Same codec fallback as the first recording source, applied to the "_2" keys.
        If Len(Trim(cmb_Videocompress_2.Text)) = 0 Then cmb_Videocompress_2.Text = "MICROSOFT VIDEO 1"
        chk_audioaufnahme_2.Checked = False
        chk_audioaufnahme_2.Checked = _ConfigIniItemlesen("audioaufnahme_2", False)
        cmb_audiodevice_2.Text = _ConfigIniItemlesen("audiodevice_2", False)
        cmb_audiocodec_2.Text = _ConfigIniItemlesen("audiocodec_2", False)
        ' Same visibility rule as the first recording source, driven by the "_2" audio box.
        If chk_audioaufnahme_2.Checked = True Then
            cmb_audiodevice_2.Visible = True
            cmb_audiocodec_2.Visible = True
        Else
            cmb_audiodevice_2.Visible = False
            cmb_audiocodec_2.Visible = False
        End If
        cmb_VideoaufnahmeInterfaceVideo_2.Text = _ConfigIniItemlesen("VideoaufnahmeInterfaceVideo_2", False)
        chk_VideoaufnahmeInterfaceFPVideo_2.Checked = False
        chk_VideoaufnahmeInterfaceFPVideo_2.Checked = _ConfigIniItemlesen("VideoaufnahmeInterfaceFPVideo_2", False)

        'load DatenBank
        txt_Datenpfad.Text = _ConfigIniItemlesen("Datenpfad", False)
        ' The stored value must convert to an index within the list's range; otherwise the
        ' assignment raises an error, is skipped, and the previous selection stays.
        cmb_ThumbnailAnzeige.SelectedIndex = _ConfigIniItemlesen("ThumbNailAnzeige", False)
        chk_ThumbNailText.Checked = _ConfigIniItemlesen("ThumbNailTextAnzeige", False)
        chk_Viewergroessemaximieren.Checked = _ConfigIniItemlesen("Viewergroessemaximieren", False)
        chk_DEMOgroessemaximieren.Checked = _ConfigIniItemlesen("DEMOgroessemaximieren", False)
        chk_VideoViewergroessemaximieren.Checked = _ConfigIniItemlesen("VideoViewergroessemaximieren", False)
        cmb_PatientData.Text = _ConfigIniItemlesen("PatientDataInterface", False)
        ch_pict_Info.Checked = _ConfigIniItemlesen("BildinformationAnzeigen", False)

        'load Alles andere
        txt_extbildbearb.Text = _ConfigIniItemlesen("ExterneBildbearbeitung", False)
        Chk_VideoAntiMoirree.Checked = False
        Chk_VideoAntiMoirree.Checked = _ConfigIniItemlesen("VideoAntiMoirree", False)
        Chk_VideoWhiteB.Checked = False
        Chk_VideoWhiteB.Checked = _ConfigIniItemlesen("VideoWhiteB", False)
        Chk_USBStroboLight.Checked = False
        Chk_USBStroboLight.Checked = _ConfigIniItemlesen("USBStroboLight", False)
        ' Preset to "5" so the value survives if the read raises an error.
        txt_Diashow_Sekunden.Text = "5"
        txt_Diashow_Sekunden.Text = _ConfigIniItemlesen("Diashow_Sekunden", False)
        ' Unlike the codec check, there is no Trim here: an empty result becomes "5", but a stored
        ' "  " is kept as it is.
        If Len(txt_Diashow_Sekunden.Text) = 0 Then txt_Diashow_Sekunden.Text = "5"
        chk_export.Checked = False
        chk_export.Checked = _ConfigIniItemlesen("Export_aktivieren", False)
        txt_exportpfad.Text = _ConfigIniItemlesen("ExportPfad", False)
        cmb_exportfunktion.Text = _ConfigIniItemlesen("ExportFunktion", False)
        ' An empty or blank stored value falls back to "Copy"; the next check does the same for
        ' the selection list with "All".
        If Len(Trim(cmb_exportfunktion.Text)) = 0 Then cmb_exportfunktion.Text = "Copy"
        cmb_exportauswahl.Text = _ConfigIniItemlesen("ExportAuswahl", False)
        If Len(Trim(cmb_exportauswahl.Text)) = 0 Then cmb_exportauswahl.Text = "All"
        ' This box defaults to True, so an unreadable stored value leaves it checked; the boxes
        ' for "PAD_leerenFrage" and "BildanederungOrig" follow the same rule.
        chk_exportFrage.Checked = True
        chk_exportFrage.Checked = _ConfigIniItemlesen("ExportFrage", False)
        chk_PAD_export.Checked = False
        chk_PAD_export.Checked = _ConfigIniItemlesen("Export_PAD_aktivieren", False)
        txt_PAD_exportpfad.Text = _ConfigIniItemlesen("PAD_ExportPfad", False)
        cmb_PAD_exportauswahl.Text = _ConfigIniItemlesen("PAD_ExportAuswahl", False)
        ' An empty or blank stored value falls back to "Selected", unlike the "All" fallback used
        ' for "ExportAuswahl".
        If Len(Trim(cmb_PAD_exportauswahl.Text)) = 0 Then cmb_PAD_exportauswahl.Text = "Selected"
        chk_PAD_Bildordner.Checked = False
        chk_PAD_Bildordner.Checked = _ConfigIniItemlesen("PAD_Bildordner", False)
        chk_PAD_leerenFrage.Checked = True
        chk_PAD_leerenFrage.Checked = _ConfigIniItemlesen("PAD_leerenFrage", False)
        chk_Videoexternerplayer.Checked = False
        chk_Videoexternerplayer.Checked = _ConfigIniItemlesen("Videoexternerplayer", False)
        ' Each auto-import path is cleared before its read, so a failed read leaves an empty box
        ' instead of text from an earlier load; the same holds for all five paths.
        txt_AutoImportPfad.Text = ""
        txt_AutoImportPfad.Text = _ConfigIniItemlesen("AutoImportPfad", False)
        txt_AutoImportPfad2.Text = ""
        txt_AutoImportPfad2.Text = _ConfigIniItemlesen("AutoImportPfad2", False)
        txt_AutoImportPfad3.Text = ""
        txt_AutoImportPfad3.Text = _ConfigIniItemlesen("AutoImportPfad3", False)
        txt_AutoImportPfad4.Text = ""
        txt_AutoImportPfad4.Text = _ConfigIniItemlesen("AutoImportPfad4", False)
        txt_AutoImportPfad5.Text = ""
        txt_AutoImportPfad5.Text = _ConfigIniItemlesen("AutoImportPfad5", False)

        ' Reset to False so a failed read leaves browser sorting unchecked.
        ch_SortBrowserDesc.Checked = False
        ch_SortBrowserDesc.Checked = _ConfigIniItemlesen("SortBrowserDesc", False)
        ' Unlike most boxes in this block, this one is preset to True before its read.
        ch_BildanederungOrig.Checked = True
        ch_BildanederungOrig.Checked = _ConfigIniItemlesen("BildanederungOrig", False)
        ch_WordDruckeSpeichern.Checked = False
        ch_WordDruckeSpeichern.Checked = _ConfigIniItemlesen("WordDruckeSpeichern", False)
        chk_VideoPostCompression.Checked = False
        chk_VideoPostCompression.Checked = _ConfigIniItemlesen("VideoPostCompression", False)
        chk_VDDSIgnorePRXNR.Checked = False
        chk_VDDSIgnorePRXNR.Checked = _ConfigIniItemlesen("VDDSIgnorePRXNR", False)
        ' Cleared first so a failed read does not keep a previously shown start window.
        cmb_StartupWindow.Text = ""
        cmb_StartupWindow.Text = _ConfigIniItemlesen("StartupWindow", False)
        ' The "EMC" box and its two text fields below are each reset before their reads, so a
        ' failed read leaves them unchecked or empty.
        Chk_EMC.Checked = False
        Chk_EMC.Checked = _ConfigIniItemlesen("EMC", False)
        txt_EMCAPP.Text = ""
        txt_EMCAPP.Text = _ConfigIniItemlesen("EMCAPP", False)
        txt_EMCDataPath.Text = ""
        txt_EMCDataPath.Text = _ConfigIniItemlesen("EMCDATAPATH", False)
        ' This is the last read and has no preset, so a failed read leaves whatever the box
        ' already held.
        txt_Arztname.Text = _ConfigIniItemlesen("ArztPraxisname", False)
    End Sub
End Class
