' Localizes the captions of the configuration form and fills its drop-down lists. _Sprache_setzen
' alternates between calling Sprache_lesen with a key and copying the shared
' _BELLATIA_Sprache.Text into one or more controls, so each assignment depends on the lookup made
' just before it. The device-menu builders read the video and audio devices and compressors from
' AxltmmCaptureCtrl1 and give several parallel combo boxes the same names in the same order. The
' other builders fill combo boxes with fixed lists and copy a master list into its sibling boxes.
Imports Leadtools
Imports Leadtools.ImageProcessing.Color
Imports Leadtools.ImageProcessing
Imports Leadtools.WinForms

Imports System.Drawing.Printing

Partial Public Class frmConfig
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Because of On Error Resume Next, a missing control, page or key does not stop the remaining
    ''' captions from loading. If Sprache_lesen raises an error before it updates the text, the next
    ''' assignment still runs and reuses the previous caption.
    ''' </summary>
    Public Sub _Sprache_setzen()
        On Error Resume Next
        Sprache_lesen("Konfig_frm_config")
        Me.Text = _BELLATIA_Sprache.Text
        Sprache_lesen("Konfig_TabControl1_1")
        ' Keys are numbered from 1 and pages are indexed from 0, so key Konfig_TabControl1_n sets
        ' page n-1. For example, Konfig_TabControl1_10 sets TabPages(9). If the control has fewer
        ' pages, the out-of-range error is skipped.
        TabControl1.TabPages(0).Text = _BELLATIA_Sprache.Text
        Sprache_lesen("Konfig_TabControl1_2")
        TabControl1.TabPages(1).Text = _BELLATIA_Sprache.Text
        Sprache_lesen("Konfig_TabControl1_3")
        TabControl1.TabPages(2).Text = _BELLATIA_Sprache.Text
        Sprache_lesen("Konfig_TabControl1_4")
        TabControl1.TabPages(3).Text = _BELLATIA_Sprache.Text
        Sprache_lesen("Konfig_TabControl1_5")
        TabControl1.TabPages(4).Text = _BELLATIA_Sprache.Text
        Sprache_lesen("Konfig_TabControl1_6")
        TabControl1.TabPages(5).Text = _BELLATIA_Sprache.Text
        Sprache_lesen("Konfig_TabControl1_7")
        TabControl1.TabPages(6).Text = _BELLATIA_Sprache.Text
        Sprache_lesen("Konfig_TabControl1_8")
        TabControl1.TabPages(7).Text = _BELLATIA_Sprache.Text
        Sprache_lesen("Konfig_TabControl1_9")
        TabControl1.TabPages(8).Text = _BELLATIA_Sprache.Text
        Sprache_lesen("Konfig_TabControl1_10")
        TabControl1.TabPages(9).Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_Label21")
        Label21.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_Label3")
        Label3.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_chk_ThumbNailText")
        chk_ThumbNailText.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_ch_pict_Info")
        ch_pict_Info.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_chk_Viewergroessemaximieren")
        chk_Viewergroessemaximieren.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_chk_DEMOgroessemaximieren")
        chk_DEMOgroessemaximieren.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_chk_VideoViewergroessemaximieren")
        chk_VideoViewergroessemaximieren.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_btn_Kennwort")
        btn_Kennwort.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_Chk_VideoAntiMoirree")
        Chk_VideoAntiMoirree.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_chk_VideoWhiteB")
        Chk_VideoWhiteB.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_Label20")
        Label20.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_Label17")
        Label17.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_Label2")
        Label2.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_Label4")
        Label4.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_Label19")
        Label19.Text = _BELLATIA_Sprache.Text
        ' One lookup supplies every copy of a control. Label19 and Label19_2 therefore always show
        ' the same text, and the same holds for the other _2, _3 and Video groups below.
        Label19_2.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_chk_Videogroessemaximieren")
        ' This key is read here for the _Video variants and read again further down for the plain
        ' and numbered variants. Renaming the key means changing both places.
        chk_Videogroessemaximieren_Video.Text = _BELLATIA_Sprache.Text
        chk_Videogroessemaximieren_Video_2.Text = _BELLATIA_Sprache.Text
        Sprache_lesen("Konfig_Label22")
        Label22.Text = _BELLATIA_Sprache.Text
        Label22_2.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_Label1")
        Label1.Text = _BELLATIA_Sprache.Text
        Label1_2.Text = _BELLATIA_Sprache.Text
        Label1_3.Text = _BELLATIA_Sprache.Text
        Sprache_lesen("Konfig_Label38")
        Label38.Text = _BELLATIA_Sprache.Text
        Label38_2.Text = _BELLATIA_Sprache.Text
        Label38_3.Text = _BELLATIA_Sprache.Text

        ' Read again because the Label22, Label1 and Label38 lookups overwrote
        ' _BELLATIA_Sprache.Text. Each assignment takes whatever the most recent Sprache_lesen call
        ' left there.
        Sprache_lesen("Konfig_chk_Videogroessemaximieren")
        chk_Videogroessemaximieren.Text = _BELLATIA_Sprache.Text
        chk_Videogroessemaximieren_2.Text = _BELLATIA_Sprache.Text
        chk_Videogroessemaximieren_3.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_Label5")
        Label5.Text = _BELLATIA_Sprache.Text
        Label5_2.Text = _BELLATIA_Sprache.Text
        Label5_3.Text = _BELLATIA_Sprache.Text
        Label5Video.Text = _BELLATIA_Sprache.Text
        Label5Video_2.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_chk_VideoaufnahmeInterfaceFP")
        chk_VideoaufnahmeInterfaceFP.Text = _BELLATIA_Sprache.Text
        chk_VideoaufnahmeInterfaceFP_2.Text = _BELLATIA_Sprache.Text
        chk_VideoaufnahmeInterfaceFP_3.Text = _BELLATIA_Sprache.Text
        chk_VideoaufnahmeInterfaceFPVideo.Text = _BELLATIA_Sprache.Text
        chk_VideoaufnahmeInterfaceFPVideo_2.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_Label7")
        Label7.Text = _BELLATIA_Sprache.Text
        Label7_2.Text = _BELLATIA_Sprache.Text
        Label7_3.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_Label18")
        Label18.Text = _BELLATIA_Sprache.Text
        Label18_2.Text = _BELLATIA_Sprache.Text
        Label18_3.Text = _BELLATIA_Sprache.Text

        ' This reads the same key as the earlier Chk_VideoAntiMoirree lookup, so the checkbox
        ' receives that text a second time.
        Sprache_lesen("Konfig_Chk_VideoAntiMoirree")
        Chk_VideoAntiMoirree.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_Label35")
        ' The key is named after Label35 but the text goes to Label41. A rename on either side
        ' must keep this pair matched.
        Label41.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_chk_audioaufnahme")
        chk_audioaufnahme.Text = _BELLATIA_Sprache.Text
        chk_audioaufnahme_2.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_Label33")
        Label33.Text = _BELLATIA_Sprache.Text
        Label33_2.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_Label34")
        Label34.Text = _BELLATIA_Sprache.Text
        Label34_2.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_cmd_Abbruch")
        cmd_Abbruch.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_cmd_OK")
        cmd_OK.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_btn_TwainSource")
        btn_TwainSource.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_chk_export")
        chk_export.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_lbl_export1")
        lbl_export1.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_lbl_export2")
        lbl_export2.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_lbl_export3")
        lbl_export3.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_chk_exportFrage")
        chk_exportFrage.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_ch_SortBrowserDesc")
        ch_SortBrowserDesc.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_ch_WordDruckeSpeichern")
        ch_WordDruckeSpeichern.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_GruppGrid_Code")
        ' The grid columns are found by their Name, stext and Beschreibung. If either name does
        ' not exist, the header update is skipped and no error is reported.
        DataGridView1.Columns("stext").HeaderText = _BELLATIA_Sprache.Text
        Sprache_lesen("Konfig_GruppGrid_Info")
        DataGridView1.Columns("Beschreibung").HeaderText = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_ch_BildanederungOrig")
        ch_BildanederungOrig.Text = _BELLATIA_Sprache.Text


        Sprache_lesen("Konfig_chk_PAD_export")
        chk_PAD_export.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_lbl_PAD_export1")
        lbl_PAD_export1.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_lbl_PAD_export2")
        lbl_PAD_export2.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_chk_PAD_Bildordner")
        chk_PAD_Bildordner.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_chk_PAD_leerenFrage")
        chk_PAD_leerenFrage.Text = _BELLATIA_Sprache.Text


        Sprache_lesen("Konfig_USBStroboLight")
        Chk_USBStroboLight.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_cmd_StroboKonfig")
        cmd_StroboKonfig.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_chk_VideoPostCompression")
        chk_VideoPostCompression.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_chk_VDDSIgnorePRXNR")
        chk_VDDSIgnorePRXNR.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_lbl_StartWindow")
        lbl_StartupWindow.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_Chk_EMC")
        Chk_EMC.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_txt_EMCAPP")
        ' The looked-up string replaces whatever txt_EMCAPP and txt_EMCDataPath contained. Any
        ' value placed in these text boxes before this routine runs is overwritten.
        txt_EMCAPP.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_txt_EMCDataPath")
        txt_EMCDataPath.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_lblFootpedal")
        lblFootpedal.Text = _BELLATIA_Sprache.Text

    End Sub
    ''' <summary>
    ''' Fills the five video-device combos and the two video-compressor combos from the capture
    ''' control's collections. On Error Resume Next lets the routine continue when the control or
    ''' one of its entries fails.
    ''' </summary>
    Public Sub _Build_VideoDeviceMenu()
        On Error Resume Next
        Dim i, k As Integer
        Dim sname As String

        k = AxltmmCaptureCtrl1.VideoDevices.Count
        ' The device combos are cleared only when at least one device is found. With zero devices
        ' they keep their earlier items instead of becoming empty.
        If (k > 0) Then
            cmb_Videodevice.Items.Clear()
            cmb_Videodevice_2.Items.Clear()
            cmb_Videodevice_3.Items.Clear()
            cmb_Videodevice_Video.Items.Clear()
            cmb_Videodevice_Video_2.Items.Clear()


            ' Each FriendlyName goes into all five combos in the same loop. Index i therefore
            ' refers to the same device in each box.
            For i = 0 To k - 1
                sname = AxltmmCaptureCtrl1.VideoDevices(i).FriendlyName
                cmb_Videodevice.Items.Add(sname)
                cmb_Videodevice_2.Items.Add(sname)
                cmb_Videodevice_3.Items.Add(sname)
                cmb_Videodevice_Video.Items.Add(sname)
                cmb_Videodevice_Video_2.Items.Add(sname)
            Next

        End If
        ' Unlike the device lists, the compressor lists are always cleared first. They end up
        ' empty if the capture control reports no compressors.
        cmb_Videocompress.Items.Clear()
        cmb_Videocompress_2.Items.Clear()

        For i = 0 To AxltmmCaptureCtrl1.VideoCompressors.Count - 1
            sname = AxltmmCaptureCtrl1.VideoCompressors(i).FriendlyName
            ' InStr returns a 1-based position, or 0 when there is no match. Any compressor whose
            ' name contains "LEAD H264" is treated as licensed, and all other compressors are
            ' always listed. The name test is case-sensitive under VB's default binary comparison.
            If (InStr(sname, "LEAD H264") <> 0) Then
                ' The license string is upper-cased before the search. For example, "h264" becomes
                ' "H264" and matches, so the LEAD H264 codec is offered. A string without H264
                ' leaves it out of both combos.
                If (InStr(_BELLATIA_Main_Config.LizenzVideoCodec.ToUpper, "H264") <> 0) Then
                    cmb_Videocompress.Items.Add(sname)
                    cmb_Videocompress_2.Items.Add(sname)
                End If
            Else
                cmb_Videocompress.Items.Add(sname)
                cmb_Videocompress_2.Items.Add(sname)
            End If
        Next

    End Sub
    ''' <summary>
    ''' Fills the audio device and audio codec combos, two of each, from the capture control. Errors
    ''' are skipped the same way as in the video builder.
    ''' </summary>
    Public Sub _Build_AudioDeviceMenu()

        On Error Resume Next
        Dim i, k As Integer
        Dim sname As String = ""

        k = AxltmmCaptureCtrl1.AudioDevices.Count
        ' The device combos are cleared only when devices exist, and the codec combos only when
        ' compressors exist. A count of zero leaves the old entries in place.
        If (k > 0) Then
            cmb_audiodevice.Items.Clear()
            cmb_audiodevice_2.Items.Clear()


            ' Both combos receive the names in the same order, so a selected index means the same
            ' entry in either box.
            For i = 0 To k - 1
                sname = AxltmmCaptureCtrl1.AudioDevices(i).FriendlyName
                cmb_audiodevice.Items.Add(sname)
                cmb_audiodevice_2.Items.Add(sname)
            Next
        End If
        k = AxltmmCaptureCtrl1.AudioCompressors.Count
        If (k > 0) Then
            cmb_audiocodec.Items.Clear()
            cmb_audiocodec_2.Items.Clear()

            For i = 0 To k - 1
                sname = AxltmmCaptureCtrl1.AudioCompressors(i).FriendlyName
                cmb_audiocodec.Items.Add(sname)
                cmb_audiocodec_2.Items.Add(sname)
            Next
        End If

    End Sub
    ''' <summary>
    ''' The list is rebuilt from scratch on every call, so repeated calls do not duplicate entries.
    ''' Positions 0 to 3 are Normal, Explorer, Button and Owner Draw.
    ''' </summary>
    Public Sub _Build_ThumbNail_Anzeige()
        Me.cmb_ThumbnailAnzeige.Items.Clear()
        Me.cmb_ThumbnailAnzeige.Items.Add("Normal")
        Me.cmb_ThumbnailAnzeige.Items.Add("Explorer")
        Me.cmb_ThumbnailAnzeige.Items.Add("Button")
        Me.cmb_ThumbnailAnzeige.Items.Add("Owner Draw")

    End Sub
    ''' <summary>
    ''' Lists the patient-data interfaces in a fixed order. Index 0 is SoftDent and index 4 is GDT.
    ''' </summary>
    Public Sub _Build_PatientDatInterface()
        Me.cmb_PatientData.Items.Clear()
        Me.cmb_PatientData.Items.Add("SoftDent")
        Me.cmb_PatientData.Items.Add("Parameter")
        Me.cmb_PatientData.Items.Add("VDDSMedia")
        Me.cmb_PatientData.Items.Add("EDA")
        Me.cmb_PatientData.Items.Add("GDT")

    End Sub
    ''' <summary>
    ''' Fills the export action list (Move, Copy) and the two selection lists (All, Selected). The
    ''' normal and PAD selection lists get the same two entries in the same order.
    ''' </summary>
    Public Sub _Build_Export()
        Me.cmb_exportfunktion.Items.Clear()
        Me.cmb_exportfunktion.Items.Add("Move")
        Me.cmb_exportfunktion.Items.Add("Copy")

        Me.cmb_exportauswahl.Items.Clear()
        Me.cmb_exportauswahl.Items.Add("All")
        Me.cmb_exportauswahl.Items.Add("Selected")

        Me.cmb_PAD_exportauswahl.Items.Clear()
        Me.cmb_PAD_exportauswahl.Items.Add("All")
        Me.cmb_PAD_exportauswahl.Items.Add("Selected")
    End Sub

    ''' <summary>
    ''' Fills one combo of each kind with a fixed list and then copies its items into the sibling
    ''' combos. This keeps each group identical in content and order.
    ''' </summary>
    Public Sub _Bbuil_Videobildaufnahme()
        Me.cmb_VideoaufnahmeInterface.Items.Clear()
        Me.cmb_VideoaufnahmeInterface.Items.Add("Keine")
        Me.cmb_VideoaufnahmeInterface.Items.Add("USB")
        Me.cmb_VideoaufnahmeInterface.Items.Add("USB START-STOP")
        Me.cmb_VideoaufnahmeInterface_2.Items.Clear()
        Me.cmb_VideoaufnahmeInterface_3.Items.Clear()

        Me.cmb_VideoaufnahmeInterfaceVideo.Items.Clear()
        Me.cmb_VideoaufnahmeInterfaceVideo_2.Items.Clear()

        Dim sName As String

        ' Every item in the master combo is a String, so the For Each variable sName can hold it
        ' directly. The loop gives the four siblings Keine, USB and USB START-STOP at indexes 0 to
        ' 2.
        For Each sName In cmb_VideoaufnahmeInterface.Items
            cmb_VideoaufnahmeInterface_2.Items.Add(sName)
            cmb_VideoaufnahmeInterface_3.Items.Add(sName)
            cmb_VideoaufnahmeInterfaceVideo.Items.Add(sName)
            cmb_VideoaufnahmeInterfaceVideo_2.Items.Add(sName)
        Next

        Me.cmb_VideoaufnahmeInterface_Verzoegerung.Items.Clear()
        ' The delay choices 1 to 10 are stored as strings, so each item's text matches its number.
        ' For example, index 0 holds "1" and index 9 holds "10".
        Me.cmb_VideoaufnahmeInterface_Verzoegerung.Items.Add("1")
        Me.cmb_VideoaufnahmeInterface_Verzoegerung.Items.Add("2")
        Me.cmb_VideoaufnahmeInterface_Verzoegerung.Items.Add("3")
        Me.cmb_VideoaufnahmeInterface_Verzoegerung.Items.Add("4")
        Me.cmb_VideoaufnahmeInterface_Verzoegerung.Items.Add("5")
        Me.cmb_VideoaufnahmeInterface_Verzoegerung.Items.Add("6")
        Me.cmb_VideoaufnahmeInterface_Verzoegerung.Items.Add("7")
        Me.cmb_VideoaufnahmeInterface_Verzoegerung.Items.Add("8")
        Me.cmb_VideoaufnahmeInterface_Verzoegerung.Items.Add("9")
        Me.cmb_VideoaufnahmeInterface_Verzoegerung.Items.Add("10")


        Me.cmb_VideoaufnahmeInterface_Verzoegerung_2.Items.Clear()
        Me.cmb_VideoaufnahmeInterface_Verzoegerung_3.Items.Clear()

        For Each sName In Me.cmb_VideoaufnahmeInterface_Verzoegerung.Items
            cmb_VideoaufnahmeInterface_Verzoegerung_2.Items.Add(sName)
            cmb_VideoaufnahmeInterface_Verzoegerung_3.Items.Add(sName)
        Next

        ' JPG is item 0 and TIF is item 1. The loop below copies the same order into the _2 and _3
        ' format combos.
        Me.cmb_Bildformat.Items.Clear()
        Me.cmb_Bildformat.Items.Add("JPG")
        Me.cmb_Bildformat.Items.Add("TIF")
        Me.cmb_Bildformat_2.Items.Clear()
        Me.cmb_Bildformat_3.Items.Clear()
        For Each sName In Me.cmb_Bildformat.Items
            Me.cmb_Bildformat_2.Items.Add(sName)
            Me.cmb_Bildformat_3.Items.Add(sName)
        Next

    End Sub


End Class
