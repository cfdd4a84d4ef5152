' Handles the configuration form's control events. Buttons and checkboxes choose folders and
' files, show or hide dependent option controls, open capture-device dialogs and keep the order of
' text groups. Video device names come from the device combo box on the selected tab of
' TabControl2 or TabControl3. Settings files are found by joining Datenbankpfad, the device name,
' the machine name and a suffix. Group order lives in the sortierung column of s_texte rows with
' Art 1001, written through DB_Command and followed by _Gruppen_laden, and many handlers end by
' calling _VideoDevInfoCheck.
Imports System.IO
Imports System.Data.SqlClient
Imports Leadtools.Multimedia
Imports Leadtools
Partial Public Class frmConfig
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes the device name from the video combo box on the selected tab of TabControl3. A blank
    ''' name, any other tab, or a False result from _videodev_setzen_Video("Check", ...) ends the
    ''' handler before any dialog opens. Otherwise it shows the capture control's dialog, saves the
    ''' control's settings to a file for this device and machine, and calls _VideoDevInfoCheck. Any
    ''' exception on the way is shown in a message box.
    ''' </summary>
    Private Sub btn_VidConfig_Video1_Click(sender As Object, e As EventArgs) Handles btn_VidConfig_Video1.Click
        Dim SetFile As String = ""
        Dim Videodev As String = ""
        Select Case TabControl3.SelectedTab.Name
            Case TabVidV1.Name
                If cmb_Videodevice_Video.Text.Trim.Length > 0 Then Videodev = cmb_Videodevice_Video.Text
            Case TabVidV2.Name
                If cmb_Videodevice_Video_2.Text.Trim.Length > 0 Then Videodev = cmb_Videodevice_Video_2.Text
        End Select
        If Videodev = "" Then Return
        Try
            If _videodev_setzen_Video("Check", Videodev) = False Then Return
            ' The path is plain concatenation, so Datenbankpfad must end with a path separator.
            ' For example, "D:\Daten\", device "Cam A" and machine "PC1" give "D:\Daten\Cam
            ' A.PC1.video.set", so each workstation keeps its own file for the same device.
            SetFile = _BELLATIA_Main_Config.Datenbankpfad & Videodev & "." & Environment.MachineName & ".video.set"

            AxltmmCaptureCtrl1.ShowDialog(CType(4, CaptureDlg), Me)
            ' The save comes after the dialog call, so the file holds the control's settings as
            ' the dialog left them. btn_VidConfig_Video2_Click deletes this same file name again.
            AxltmmCaptureCtrl1.SaveSettingsToFile(SetFile, CType(16777215, CaptureSettings))
            _VideoDevInfoCheck()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs when focus leaves the field. Empty text, or text that IsNumeric rejects, is reset to
    ''' "5": "abc" becomes "5", while "12" stays as typed.
    ''' </summary>
    Private Sub txt_Diashow_Sekunden_Leave(sender As Object, e As EventArgs) Handles txt_Diashow_Sekunden.Leave
        On Error Resume Next
        If Len(txt_Diashow_Sekunden.Text) = 0 Then txt_Diashow_Sekunden.Text = "5"
        If Len(txt_Diashow_Sekunden.Text) > 0 And IsNumeric(txt_Diashow_Sekunden.Text) = False Then txt_Diashow_Sekunden.Text = "5"
    End Sub

    ''' <summary>
    ''' Shows the export path, browse button, function and selection combos, their three labels and
    ''' the ask checkbox only while export is on. Unchecking hides the controls but leaves their
    ''' values in place.
    ''' </summary>
    Private Sub chk_export_CheckedChanged(sender As Object, e As EventArgs) Handles chk_export.CheckedChanged
        Select Case chk_export.Checked
            Case False
                lbl_export1.Visible = False
                txt_exportpfad.Visible = False
                cmd_exportbrowse.Visible = False
                lbl_export2.Visible = False
                cmb_exportfunktion.Visible = False
                lbl_export3.Visible = False
                cmb_exportauswahl.Visible = False
                chk_exportFrage.Visible = False
            Case True
                lbl_export1.Visible = True
                txt_exportpfad.Visible = True
                cmd_exportbrowse.Visible = True
                lbl_export2.Visible = True
                cmb_exportfunktion.Visible = True
                lbl_export3.Visible = True
                cmb_exportauswahl.Visible = True
                chk_exportFrage.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Like the other browse buttons, this writes the path only when the shared dialog returns OK,
    ''' so Cancel leaves txt_exportpfad as it was.
    ''' </summary>
    Private Sub cmd_exportbrowse_Click(sender As Object, e As EventArgs) Handles cmd_exportbrowse.Click
        On Error Resume Next
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then txt_exportpfad.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    ''' <summary>
    ''' Checking preselects the first listed audio device, replacing any earlier choice; with an
    ''' empty list the text is left alone. Unchecking only hides the device and codec combos and
    ''' their labels, and keeps their text.
    ''' </summary>
    Private Sub chk_audioaufnahme_CheckedChanged(sender As Object, e As EventArgs) Handles chk_audioaufnahme.CheckedChanged
        If chk_audioaufnahme.Checked Then
            If cmb_audiodevice.Items.Count > 0 Then cmb_audiodevice.Text = cmb_audiodevice.Items(0).ToString
            cmb_audiodevice.Visible = True
            cmb_audiocodec.Visible = True
            Label33.Visible = True
            Label34.Visible = True
        Else
            cmb_audiodevice.Visible = False
            cmb_audiocodec.Visible = False
            Label33.Visible = False
            Label34.Visible = False
        End If
    End Sub

    Private Sub cmd_browse_autoimport_Click(sender As Object, e As EventArgs) Handles cmd_browse_autoimport.Click
        On Error Resume Next
        ' FolderBrowserDialog keeps SelectedPath on Cancel. Because this one dialog is shared by
        ' all browse buttons, the field is written only when a folder is confirmed.
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then txt_AutoImportPfad.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    ''' <summary>
    ''' Moves the first selected group one place up by swapping sortierung values with the row just
    ''' above it. Under On Error Resume Next, a failing statement is skipped and the next one runs.
    ''' </summary>
    Private Sub btn_up_Group_Click(sender As Object, e As EventArgs) Handles btn_up_Group.Click
        On Error Resume Next
        Dim i As Integer = 0
        If DataGridView1.SelectedRows.Count = 0 Then Exit Sub
        Dim dgvr As DataGridViewSelectedRowCollection = DataGridView1.SelectedRows
        Dim sql As String
        Dim nummer As Long = dgvr(0).Cells("nummer").Value
        Dim sort As Long = 0
        sort = dgvr(0).Cells("sortierung").Value
        ' Example: sortierung 3 becomes 2, so the selected row gets 2 and any other Art 1001 row
        ' that had 2 gets 3. At 0 the value is held at 0, so the row stays put and other rows at 0
        ' move to 1.
        sort = sort - 1
        If sort < 0 Then sort = 0
        sql = "Update s_texte set sortierung = " & sort & " where Art = 1001 and nummer = " & nummer
        DB_Command(sql, "U")
        ' This update must run after the first one. The nummer <> filter keeps it off the moved
        ' row, which by now also has sortierung equal to sort.
        sql = "Update s_texte set sortierung = " & sort + 1 & " where Art = 1001 and nummer <> " & nummer & " and sortierung = " & sort
        DB_Command(sql, "U")
        _Gruppen_laden()
        ' After _Gruppen_laden, selects the row whose nummer matches the moved group, so a further
        ' click acts on the same group.
        For i = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Rows(i).Cells("nummer").Value = nummer Then DataGridView1.Rows(i).Selected = True
        Next
    End Sub

    ''' <summary>
    ''' Mirror of btn_up_Group_Click in the other direction. For example, sortierung 3 becomes 4 for
    ''' the selected row, and any other Art 1001 row at 4 moves to 3.
    ''' </summary>
    Private Sub btn_down_Group_Click(sender As Object, e As EventArgs) Handles btn_down_Group.Click
        On Error Resume Next
        Dim i As Integer = 0
        If DataGridView1.SelectedRows.Count = 0 Then Exit Sub
        Dim dgvr As DataGridViewSelectedRowCollection = DataGridView1.SelectedRows
        Dim sql As String
        Dim nummer As Long = dgvr(0).Cells("nummer").Value
        Dim sort As Long = 0
        sort = dgvr(0).Cells("sortierung").Value
        sort = sort + 1
        If sort < 0 Then sort = 0
        sql = "Update s_texte set sortierung = " & sort & " where Art = 1001 and nummer = " & nummer
        DB_Command(sql, "U")
        ' As in the up handler, this runs second and leaves out the moved row by its nummer.
        sql = "Update s_texte set sortierung = " & sort - 1 & " where Art = 1001 and nummer <> " & nummer & " and sortierung = " & sort
        DB_Command(sql, "U")
        _Gruppen_laden()
        For i = 0 To DataGridView1.Rows.Count - 1
            If DataGridView1.Rows(i).Cells("nummer").Value = nummer Then DataGridView1.Rows(i).Selected = True
        Next
    End Sub

    ''' <summary>
    ''' Hands off to the edit button, so a double-click edits the currently selected row rather than
    ''' the row of the clicked cell.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        btn_edit_Group.PerformClick()

    End Sub

    ''' <summary>
    ''' After the user sorts the grid by a column, writes sortierung 1, 2, 3 and so on in the grid's
    ''' new display order, so the sorted view becomes the stored group order. Each row is updated by
    ''' its nummer in its own statement, and a failing update is skipped while the loop goes on.
    ''' </summary>
    Private Sub DataGridView1_Sorted(sender As Object, e As EventArgs) Handles DataGridView1.Sorted
        On Error Resume Next
        Dim dt_sort As DataTable
        Dim i As Integer
        Dim j As Integer
        Dim sql As String = ""
        j = 0
        i = 0
        dt_sort = New DataTable
        sql = "Select stext,nummer,sortierung from s_texte where Art = 1001 order by sortierung"
        DB_Command(sql, "S", dt_sort)
        For i = 0 To DataGridView1.Rows.Count - 1
            j += 1
            sql = "Update s_texte set sortierung = " & j & " where Art = 1001 and nummer = " & DataGridView1.Rows(i).Cells("nummer").Value
            DB_Command(sql, "U")
        Next
    End Sub

    ''' <summary>
    ''' The second auto-import path uses the same OK-only write as the first.
    ''' </summary>
    Private Sub cmd_browse_autoimport2_Click(sender As Object, e As EventArgs) Handles cmd_browse_autoimport2.Click
        On Error Resume Next
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then txt_AutoImportPfad2.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    Private Sub cmd_browse_autoimport3_Click(sender As Object, e As EventArgs) Handles cmd_browse_autoimport3.Click
        On Error Resume Next
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then txt_AutoImportPfad3.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    ''' <summary>
    ''' Same show/hide pattern as chk_export, here for the seven PAD export controls.
    ''' </summary>
    Private Sub chk_PAD_export_CheckedChanged(sender As Object, e As EventArgs) Handles chk_PAD_export.CheckedChanged
        Select Case chk_PAD_export.Checked
            Case False
                lbl_PAD_export1.Visible = False
                txt_PAD_exportpfad.Visible = False
                cmd_PAD_exportbrowse.Visible = False
                lbl_PAD_export2.Visible = False
                cmb_PAD_exportauswahl.Visible = False
                chk_PAD_Bildordner.Visible = False
                chk_PAD_leerenFrage.Visible = False
            Case True
                lbl_PAD_export1.Visible = True
                txt_PAD_exportpfad.Visible = True
                cmd_PAD_exportbrowse.Visible = True
                lbl_PAD_export2.Visible = True
                cmb_PAD_exportauswahl.Visible = True
                chk_PAD_Bildordner.Visible = True
                chk_PAD_leerenFrage.Visible = True
        End Select
    End Sub

    Private Sub cmd_PAD_exportbrowse_Click(sender As Object, e As EventArgs) Handles cmd_PAD_exportbrowse.Click
        On Error Resume Next
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then txt_PAD_exportpfad.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    ''' <summary>
    ''' A click on TabControl2, and a device change in any of its three combo boxes below, re-runs
    ''' _VideoDevInfoCheck.
    ''' </summary>
    Private Sub TabControl2_Click(sender As Object, e As EventArgs) Handles TabControl2.Click
        _VideoDevInfoCheck()
    End Sub

    Private Sub cmb_Videodevice_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Videodevice.SelectedIndexChanged
        _VideoDevInfoCheck()
    End Sub

    Private Sub cmb_Videodevice_2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Videodevice_2.SelectedIndexChanged
        _VideoDevInfoCheck()
    End Sub

    Private Sub cmb_Videodevice_3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Videodevice_3.SelectedIndexChanged
        _VideoDevInfoCheck()
    End Sub

    ''' <summary>
    ''' Deletes the ".set" file of the device on the selected TabControl2 tab, then re-runs
    ''' _VideoDevInfoCheck; this is a different suffix from the ".video.set" files used by the
    ''' TabControl3 buttons. If no tab matches, SetFile stays Nothing. The error from SetFile.Exists
    ''' is then skipped by On Error Resume Next, and only the check runs.
    ''' </summary>
    Private Sub btn_vidconfig2_Click(sender As Object, e As EventArgs) Handles btn_vidconfig2.Click
        On Error Resume Next
        Dim SetFile As System.IO.FileInfo = Nothing
        Select Case TabControl2.SelectedTab.Name
            Case TabVid1.Name
                SetFile = New FileInfo(_BELLATIA_Main_Config.Datenbankpfad & cmb_Videodevice.Text & "." & Environment.MachineName & ".set")
            Case TabVid2.Name
                SetFile = New FileInfo(_BELLATIA_Main_Config.Datenbankpfad & cmb_Videodevice_2.Text & "." & Environment.MachineName & ".set")
            Case TabVid3.Name
                SetFile = New FileInfo(_BELLATIA_Main_Config.Datenbankpfad & cmb_Videodevice_3.Text & "." & Environment.MachineName & ".set")
        End Select
        If SetFile.Exists = True Then SetFile.Delete()
        SetFile = Nothing
        _VideoDevInfoCheck()
    End Sub

    ''' <summary>
    ''' Opens the group dialog in new mode, marked through cmd_OK.Tag = "New". Because the dialog is
    ''' modal, Dispose and _Gruppen_laden run only after it closes.
    ''' </summary>
    Private Sub btn_up_GroupW_Click(sender As Object, e As EventArgs) Handles btn_up_GroupW.Click
        Dim f As New frmConfig_Group
        f.cmd_OK.Tag = "New"
        f.ShowDialog()
        f.Dispose()
        _Gruppen_laden()
    End Sub

    ''' <summary>
    ''' Copies nummer, stext and sbeschreibung from the first selected row into the group dialog and
    ''' marks it "Edit" through cmd_OK.Tag. It then shows the dialog modally and calls
    ''' _Gruppen_laden once the dialog is closed. A cell value that cannot be converted to text,
    ''' such as a database null, raises an exception that is shown in a message box, and the dialog
    ''' does not open.
    ''' </summary>
    Private Sub btn_edit_Group_Click(sender As Object, e As EventArgs) Handles btn_edit_Group.Click
        If DataGridView1.SelectedRows.Count = 0 Then Exit Sub
        Dim dgvr As DataGridViewSelectedRowCollection
        dgvr = DataGridView1.SelectedRows
        Try

            Dim f As New frmConfig_Group
            f.cmd_OK.Tag = "Edit"
            f.txt_nummer.Text = dgvr(0).Cells("nummer").Value
            f.txt_Gruppe.Text = dgvr(0).Cells("stext").Value
            f.txt_Info.Text = dgvr(0).Cells("sbeschreibung").Value
            f.ShowDialog()
            f.Dispose()
            _Gruppen_laden()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cmb_Videodevice_Video_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Videodevice_Video.SelectedIndexChanged
        _VideoDevInfoCheck()
    End Sub

    ''' <summary>
    ''' Both SelectedIndexChanged and TextChanged are handled. Picking an item can therefore run
    ''' _VideoDevInfoCheck twice, and typing a name runs it on every keystroke.
    ''' </summary>
    Private Sub cmb_Videodevice_Video_TextChanged(sender As Object, e As EventArgs) Handles cmb_Videodevice_Video.TextChanged
        _VideoDevInfoCheck()
    End Sub

    ''' <summary>
    ''' Removes the saved settings of the selected TabControl3 device by deleting the ".video.set"
    ''' file that btn_VidConfig_Video1_Click writes, then re-runs _VideoDevInfoCheck. Unlike that
    ''' handler, no _videodev_setzen_Video check comes first. A blank name or another tab simply
    ''' returns.
    ''' </summary>
    Private Sub btn_VidConfig_Video2_Click(sender As Object, e As EventArgs) Handles btn_VidConfig_Video2.Click
        On Error Resume Next
        Dim Videodev As String = ""
        Select Case TabControl3.SelectedTab.Name
            Case TabVidV1.Name
                If cmb_Videodevice_Video.Text.Trim.Length > 0 Then Videodev = cmb_Videodevice_Video.Text
            Case TabVidV2.Name
                If cmb_Videodevice_Video_2.Text.Trim.Length > 0 Then Videodev = cmb_Videodevice_Video_2.Text
        End Select
        If Videodev = "" Then Return
        Dim SetFile As System.IO.FileInfo = Nothing
        SetFile = New FileInfo(_BELLATIA_Main_Config.Datenbankpfad & Videodev & "." & Environment.MachineName & ".video.set")
        If SetFile.Exists = True Then SetFile.Delete()
        SetFile = Nothing
        _VideoDevInfoCheck()
    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub

    ''' <summary>
    ''' Same behavior as chk_audioaufnahme_CheckedChanged, applied to the second device's audio
    ''' combos and labels.
    ''' </summary>
    Private Sub chk_audioaufnahme_2_CheckedChanged(sender As Object, e As EventArgs) Handles chk_audioaufnahme_2.CheckedChanged
        If chk_audioaufnahme_2.Checked Then
            If cmb_audiodevice_2.Items.Count > 0 Then cmb_audiodevice_2.Text = cmb_audiodevice_2.Items(0).ToString
            cmb_audiodevice_2.Visible = True
            cmb_audiocodec_2.Visible = True
            Label33_2.Visible = True
            Label34_2.Visible = True
        Else
            cmb_audiodevice_2.Visible = False
            cmb_audiocodec_2.Visible = False
            Label33_2.Visible = False
            Label34_2.Visible = False
        End If
    End Sub

    Private Sub TabVidV2_Click(sender As Object, e As EventArgs) Handles TabVidV2.Click

    End Sub

    Private Sub cmb_Videodevice_Video_2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_Videodevice_Video_2.SelectedIndexChanged
        _VideoDevInfoCheck()
    End Sub

    ''' <summary>
    ''' As with the first video device, selection and typing both trigger the check, so one pick may
    ''' run it twice.
    ''' </summary>
    Private Sub cmb_Videodevice_Video_2_TextChanged(sender As Object, e As EventArgs) Handles cmb_Videodevice_Video_2.TextChanged
        _VideoDevInfoCheck()
    End Sub

    ''' <summary>
    ''' Clicking TabControl3 re-runs _VideoDevInfoCheck, as TabControl2 does.
    ''' </summary>
    Private Sub TabControl3_Click(sender As Object, e As EventArgs) Handles TabControl3.Click
        _VideoDevInfoCheck()
    End Sub

    Private Sub cmd_browse_autoimport4_Click(sender As Object, e As EventArgs) Handles cmd_browse_autoimport4.Click
        On Error Resume Next
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then txt_AutoImportPfad4.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    Private Sub cmd_browse_autoimport5_Click(sender As Object, e As EventArgs) Handles cmd_browse_autoimport5.Click
        On Error Resume Next
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then txt_AutoImportPfad5.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    ''' <summary>
    ''' VDDSREGCHeck receives the application's startup folder.
    ''' </summary>
    Private Sub cmd_VDDSREG_Click(sender As Object, e As EventArgs) Handles cmd_VDDSREG.Click
        Call VDDSREGCHeck(Application.StartupPath)
    End Sub

    Private Sub Chk_VideoWhiteB_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_VideoWhiteB.CheckedChanged

    End Sub

    ''' <summary>
    ''' Shows the default instance of frm_StroboConfig modally.
    ''' </summary>
    Private Sub cmd_StroboKonfig_Click(sender As Object, e As EventArgs) Handles cmd_StroboKonfig.Click
        frm_StroboConfig.ShowDialog()
    End Sub

    ''' <summary>
    ''' Marks every compressor whose FriendlyName equals cmb_Videocompress.Text, compared through
    ''' UCase so "mjpeg" matches "MJPEG". It then opens the capture control's dialog. With blank
    ''' text nothing is marked and the dialog opens on the current selection.
    ''' </summary>
    Private Sub btn_VideoCompressor_Config_Click(sender As Object, e As EventArgs) Handles btn_VideoCompressor_Config.Click
        Dim i As Integer = 0
        For i = 0 To AxltmmCaptureCtrl1.VideoCompressors.Count - 1
            If Len(Trim(cmb_Videocompress.Text)) > 0 Then
                If UCase(AxltmmCaptureCtrl1.VideoCompressors(i).FriendlyName) = UCase(cmb_Videocompress.Text) Then AxltmmCaptureCtrl1.VideoCompressors(i).Selected = True
            End If
        Next
        AxltmmCaptureCtrl1.ShowDialog(CType(14, CaptureDlg), Me)
    End Sub

    Private Sub btn_Kennwort_Click(sender As Object, e As EventArgs) Handles btn_Kennwort.Click
        ' Shows the default instance of frm_Kennwort modally.
        frm_Kennwort.ShowDialog()
    End Sub

    Private Sub btn_EMCAPP_Click(sender As Object, e As EventArgs) Handles btn_EMCAPP.Click
        On Error Resume Next
        ' FileName is cleared first. On Cancel txt_EMCAPP keeps its
        ' previous file.
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then txt_EMCAPP.Text = OpenFileDialog1.FileName
    End Sub

    ''' <summary>
    ''' The EMC data folder uses the same OK-only write as the other browse buttons.
    ''' </summary>
    Private Sub btn_EMCDataPath_Click(sender As Object, e As EventArgs) Handles btn_EMCDataPath.Click
        On Error Resume Next
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then txt_EMCDataPath.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    ''' <summary>
    ''' grp_EMC's visibility follows the checkbox, and hidden controls keep their values.
    ''' </summary>
    Private Sub Chk_EMC_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_EMC.CheckedChanged
        grp_EMC.Visible = Chk_EMC.Checked
    End Sub

    ''' <summary>
    ''' The strobe configuration button is visible only while the USB strobe option is checked.
    ''' </summary>
    Private Sub Chk_USBStroboLight_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_USBStroboLight.CheckedChanged
        cmd_StroboKonfig.Visible = Chk_USBStroboLight.Checked
    End Sub

    ''' <summary>
    ''' A checked UVC box hides the interface and delay controls, and an unchecked one shows them.
    ''' The first device has seven such controls, including chk_VideoaufnahmeInterfaceFP.
    ''' </summary>
    Private Sub chk_UVC_Device_CheckedChanged(sender As Object, e As EventArgs) Handles chk_UVC_Device.CheckedChanged
        Label5.Visible = Not chk_UVC_Device.Checked
        cmb_VideoaufnahmeInterface.Visible = Not chk_UVC_Device.Checked
        chk_VideoaufnahmeInterfaceFP.Visible = Not chk_UVC_Device.Checked
        Label7.Visible = Not chk_UVC_Device.Checked
        cmb_VideoaufnahmeInterface_Verzoegerung.Visible = Not chk_UVC_Device.Checked
        txt_VideoButtonVerzoegerung.Visible = Not chk_UVC_Device.Checked
        Label38.Visible = Not chk_UVC_Device.Checked
    End Sub

    ''' <summary>
    ''' Same pattern for the second device, with six controls and no FP checkbox.
    ''' </summary>
    Private Sub chk_UVC_Device_2_CheckedChanged(sender As Object, e As EventArgs) Handles chk_UVC_Device_2.CheckedChanged
        Label5_2.Visible = Not chk_UVC_Device_2.Checked
        cmb_VideoaufnahmeInterface_2.Visible = Not chk_UVC_Device_2.Checked
        Label7_2.Visible = Not chk_UVC_Device_2.Checked
        cmb_VideoaufnahmeInterface_Verzoegerung_2.Visible = Not chk_UVC_Device_2.Checked
        txt_VideoButtonVerzoegerung_2.Visible = Not chk_UVC_Device_2.Checked
        Label38_2.Visible = Not chk_UVC_Device_2.Checked
    End Sub

    ''' <summary>
    ''' Same pattern for the third device, again with six controls and no FP checkbox.
    ''' </summary>
    Private Sub chk_UVC_Device_3_CheckedChanged(sender As Object, e As EventArgs) Handles chk_UVC_Device_3.CheckedChanged
        Label5_3.Visible = Not chk_UVC_Device_3.Checked
        cmb_VideoaufnahmeInterface_3.Visible = Not chk_UVC_Device_3.Checked
        Label7_3.Visible = Not chk_UVC_Device_3.Checked
        cmb_VideoaufnahmeInterface_Verzoegerung_3.Visible = Not chk_UVC_Device_3.Checked
        txt_VideoButtonVerzoegerung_3.Visible = Not chk_UVC_Device_3.Checked
        Label38_3.Visible = Not chk_UVC_Device_3.Checked
    End Sub

    Private Sub TabPage1_Click(sender As Object, e As EventArgs) Handles TabPage1.Click

    End Sub
End Class
