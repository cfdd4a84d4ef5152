' Configuration-form event handlers that pick a capture device by its displayed name, open the
' capture control's setup dialogs and keep each device's settings in a file per device and per
' machine. The two device-selection functions search the capture control's device list by friendly
' name, select the match and load any saved settings file. The dialog buttons call the video
' variant first, show a dialog, save the settings back to the same file and then refresh the
' device display through _VideoDevInfoCheck. The other handlers show or hide export and audio
' fields, open the group editor and reload the group list afterwards.
Imports log4net
Imports System.Data.OleDb
Imports System.IO
Imports Leadtools.Multimedia
Imports Leadtools.Twain
Imports System.Runtime.InteropServices
Imports System.Timers
Imports Leadtools

Partial Public Class frmConfig
    Inherits System.Windows.Forms.Form

#Region "Event Handler "


#Region "Others"
    ''' <summary>
    ''' Selects the device whose friendly name equals _Videodevice and returns True only when one
    ''' matched. When Art is "Check", a miss also shows an error box. On a match, settings from
    ''' "&lt;Datenbankpfad&gt;&lt;device&gt;.&lt;machine&gt;.set" are loaded if that file exists.
    ''' For example, device "Cam A" on machine "PC1" reads "&lt;Datenbankpfad&gt;Cam A.PC1.set".
    ''' </summary>
    Private Function _videodev_setzen(ByVal Art As String, ByVal _Videodevice As String) As Boolean
        '-----VideoConfig prüfen!
        Dim _cou As Integer
        Dim _vid As String
        Dim _Vfound As Boolean = False
        Dim _VideoPfad As String = ""

        ' The count is read once, so the loop below walks the list as it stood at this moment.
        _cou = AxltmmCaptureCtrl1.VideoDevices.Count

        _videodev_setzen = False

        Try
            If _cou > 0 Then
                ' The loop does not stop at the first match, so if two devices share a name the
                ' later index stays selected.
                For n As Integer = 0 To _cou - 1 Step 1
                    _vid = AxltmmCaptureCtrl1.VideoDevices(n).FriendlyName

                    If _vid = _Videodevice Then
                        AxltmmCaptureCtrl1.VideoDevices.Selection = n

                        _Vfound = True
                    End If
                Next
            End If

            ' If an exception occurs in the search, this line is skipped and the result stays
            ' False from the earlier assignment.
            _videodev_setzen = _Vfound
        Catch ex As Exception
            MessageBox.Show("This video capture device is not available. Make sure no other program is using the device or try changing the display resolution", "Error")
            MsgBox(ex.Message)
        End Try

        '-----------Fehlermeldung falls nicht gefunden!
        If Art = "Check" Then
            ' Only the "Check" mode reports a missing device; any other Art value returns False
            ' without a message.
            If _Vfound = False Then
                MsgBox("Videoquelle <" & _Videodevice & "> nicht gefunden!", vbCritical, "Fehlende Videoquelle")
            End If
        End If
        ' Settings are loaded only after the device is selected, so they apply to the matched
        ' device.
        If _Vfound = True Then
            _VideoPfad = _BELLATIA_Main_Config.Datenbankpfad & _Videodevice & "." & Environment.MachineName & ".set"
            Dim fi As New FileInfo(_VideoPfad)
            If fi.Exists Then
                AxltmmCaptureCtrl1.LoadSettingsFromFile(_VideoPfad, CType(&HFFFFFF, CaptureSettings))
            End If
        End If

        ' A miss falls back to the first device in the list, so the control never keeps a
        ' selection from an earlier call.
        If _Vfound = False Then
            AxltmmCaptureCtrl1.VideoDevices.Selection = 0
        End If

        ' A selection of -1 means nothing is selected, so index 0 is forced here as well.
        If AxltmmCaptureCtrl1.VideoDevices.Selection = -1 Then
            AxltmmCaptureCtrl1.VideoDevices.Selection = 0
        End If


        ' Picks the last entry in the capture-size list. With three sizes, Count is 3 and the
        ' selection becomes index 2.
        AxltmmCaptureCtrl1.VideoCaptureSizes.Selection = AxltmmCaptureCtrl1.VideoCaptureSizes.Count - 1
    End Function

    ''' <summary>
    ''' Opens the TWAIN source picker only when TWAIN is available on this form. Otherwise the click
    ''' does nothing.
    ''' </summary>
    Private Sub btn_TwainSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_TwainSource.Click
        'Leadtools (Kamerakonfiguration)
        If TwainSession.IsAvailable(Me) Then
            Dim twain As New TwainSession()
            ' Startup must come before SelectSource, and Shutdown follows right after, so each
            ' click uses its own short session.
            twain.Startup(Me, _
            "LEAD Technologies, Inc.", _
            "LEAD Twain .NET", _
            "Version 14", _
            "LEADTools Twain test sample", _
            TwainStartupFlags.None)

            ' String.Empty is passed as the source name argument.
            twain.SelectSource(String.Empty)
            twain.Shutdown()
        End If
    End Sub

    ''' <summary>
    ''' Takes the device name from the combo box on the tab currently shown in TabControl3. It
    ''' selects that device, shows the capture dialog with value 6 and saves the result to the
    ''' ".video.set" file. Any exception in this chain is shown as a message box.
    ''' </summary>
    Private Sub btn_VidConfig_Video_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_VidConfig_Video.Click

        Dim _VideoPfad As String = ""
        Dim _Vid_Device As String = ""

        Try
            ' Tabs other than TabVidV1 and TabVidV2 leave the device name empty, so the handler
            ' ends without action.
            Select Case TabControl3.SelectedTab.Name
                Case TabVidV1.Name
                    ' A name made only of spaces counts as empty, but a name that has text keeps
                    ' its surrounding spaces when passed on.
                    If cmb_Videodevice_Video.Text.Trim.Length > 0 Then
                        _Vid_Device = cmb_Videodevice_Video.Text
                    End If

                Case TabVidV2.Name
                    If cmb_Videodevice_Video_2.Text.Trim.Length > 0 Then
                        _Vid_Device = cmb_Videodevice_Video_2.Text
                    End If
            End Select

            If _Vid_Device = "" Then
                Exit Sub
            Else
                ' The "Check" call selects the device and loads its saved video settings, so the
                ' dialog opens with the stored values. If the device is not found, an error box
                ' was already shown and nothing is saved.
                If _videodev_setzen_Video("Check", _Vid_Device) = False Then
                    Exit Sub
                Else
                    _VideoPfad = _BELLATIA_Main_Config.Datenbankpfad & _Vid_Device _
                    & "." & Environment.MachineName & ".video.set"
                    AxltmmCaptureCtrl1.ShowDialog(CType(6, CaptureDlg), Me)
                    ' The save path is the same one the load used, so the next selection of this
                    ' device on this machine gets back the values chosen here.
                    AxltmmCaptureCtrl1.SaveSettingsToFile(_VideoPfad, CType(&HFFFFFF, CaptureSettings))
                    ' Refreshes the device display after the change.
                    _VideoDevInfoCheck()
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same search and fallback as _videodev_setzen, but it uses the ".video.set" file. On an
    ''' exception it shows only the fixed message. It does not repair a -1 selection and does not
    ''' change the capture size.
    ''' </summary>
    Private Function _videodev_setzen_Video(ByVal Art As String, ByVal _Videodevice As String) As Boolean
        '-----VideoConfig prüfen!
        Dim _cou As Integer
        Dim _vid As String
        Dim _Vfound As Boolean = False
        Dim _VideoPfad As String = ""

        _cou = AxltmmCaptureCtrl1.VideoDevices.Count

        _videodev_setzen_Video = False

        Try
            If _cou > 0 Then
                For n As Integer = 0 To _cou - 1 Step 1
                    _vid = AxltmmCaptureCtrl1.VideoDevices(n).FriendlyName

                    If _vid = _Videodevice Then
                        AxltmmCaptureCtrl1.VideoDevices.Selection = n

                        _Vfound = True
                    End If
                Next
            End If

            _videodev_setzen_Video = _Vfound
        Catch ex As Exception
            MessageBox.Show("This video capture device is not available. Make sure no other program is using the device or try changing the display resolution", "Error")
        End Try

        '-----------Fehlermeldung falls nicht gefunden!
        If Art = "Check" Then
            If _Vfound = False Then
                MsgBox("Videoquelle <" & _Videodevice & "> nicht gefunden!", vbCritical, "Fehlende Videoquelle")
            End If
        End If
        If _Vfound = True Then
            _VideoPfad = _BELLATIA_Main_Config.Datenbankpfad & _Videodevice & "." & Environment.MachineName & ".video.set"
            Dim fi As New FileInfo(_VideoPfad)
            If fi.Exists Then
                AxltmmCaptureCtrl1.LoadSettingsFromFile(_VideoPfad, CType(&HFFFFFF, CaptureSettings))
            End If
        End If
        If _Vfound = False Then
            AxltmmCaptureCtrl1.VideoDevices.Selection = 0
        End If
    End Function

    ''' <summary>
    ''' Follows the same flow as the value-6 handler, but passes dialog value 4. The try block
    ''' starts after the name check.
    ''' </summary>
    Private Sub btn_VidConfig_Video1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_VidConfig_Video1.Click

        Dim _VideoPfad As String = ""
        Dim _Vid_Device As String = ""
        Select Case TabControl3.SelectedTab.Name
            Case TabVidV1.Name
                If cmb_Videodevice_Video.Text.Trim.Length > 0 Then
                    _Vid_Device = cmb_Videodevice_Video.Text
                End If

            Case TabVidV2.Name
                If cmb_Videodevice_Video_2.Text.Trim.Length > 0 Then
                    _Vid_Device = cmb_Videodevice_Video_2.Text
                End If
        End Select


        If _Vid_Device = "" Then
            Exit Sub
        Else
            Try
                If _videodev_setzen_Video("Check", _Vid_Device) = False Then
                    Exit Sub
                Else

                    _VideoPfad = _BELLATIA_Main_Config.Datenbankpfad & _Vid_Device _
                    & "." & Environment.MachineName & ".video.set"

                    AxltmmCaptureCtrl1.ShowDialog(CType(4, CaptureDlg), Me)
                    AxltmmCaptureCtrl1.SaveSettingsToFile(_VideoPfad, CType(&HFFFFFF, CaptureSettings))
                    _VideoDevInfoCheck()
                End If
            Catch ex As Exception
                MsgBox(ex.Message)

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Export path, function and selection fields are visible only while export is checked. The
    ''' inner test always holds in the Else branch.
    ''' </summary>
    Private Sub chk_export_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_export.CheckedChanged
        '--------------------Export Parameter ausblenden
        If chk_export.Checked = False Then
            lbl_export1.Visible = False
            txt_exportpfad.Visible = False
            cmd_exportbrowse.Visible = False
            lbl_export2.Visible = False
            cmb_exportfunktion.Visible = False
            lbl_export3.Visible = False
            cmb_exportauswahl.Visible = False
            chk_exportFrage.Visible = False
        Else
            If chk_export.Checked = True Then
                lbl_export1.Visible = True
                txt_exportpfad.Visible = True
                cmd_exportbrowse.Visible = True
                lbl_export2.Visible = True
                cmb_exportfunktion.Visible = True
                lbl_export3.Visible = True
                cmb_exportauswahl.Visible = True
                chk_exportFrage.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checking fills the device box with its first list entry, which needs at least one entry in
    ''' the list.
    ''' </summary>
    Private Sub chk_audioaufnahme_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_audioaufnahme.CheckedChanged
        If chk_audioaufnahme.Checked = True Then
            cmb_audiodevice.Text = cmb_audiodevice.Items(0).ToString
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

    ''' <summary>
    ''' Double-clicking a row reuses the edit button, so the empty-selection check there also
    ''' applies here.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        btn_edit_Group.PerformClick()
    End Sub

    ''' <summary>
    ''' Shows the PAD export path, selection and folder options only while PAD export is checked.
    ''' </summary>
    Private Sub chk_PAD_export_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_PAD_export.CheckedChanged
        '-------------PAD Export ausblenden
        If chk_PAD_export.Checked = False Then
            lbl_PAD_export1.Visible = False
            txt_PAD_exportpfad.Visible = False
            cmd_PAD_exportbrowse.Visible = False
            lbl_PAD_export2.Visible = False
            cmb_PAD_exportauswahl.Visible = False
            chk_PAD_Bildordner.Visible = False
            chk_PAD_leerenFrage.Visible = False
        Else
            If chk_PAD_export.Checked = True Then
                lbl_PAD_export1.Visible = True
                txt_PAD_exportpfad.Visible = True
                cmd_PAD_exportbrowse.Visible = True
                lbl_PAD_export2.Visible = True
                cmb_PAD_exportauswahl.Visible = True
                chk_PAD_Bildordner.Visible = True
                chk_PAD_leerenFrage.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tab clicks and device combo changes below all refresh the displayed device information the
    ''' same way.
    ''' </summary>
    Private Sub TabControl2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl2.Click
        _VideoDevInfoCheck()
    End Sub

    Private Sub cmb_Videodevice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_Videodevice.SelectedIndexChanged
        _VideoDevInfoCheck()
    End Sub

    Private Sub cmb_Videodevice_2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_Videodevice_2.SelectedIndexChanged
        _VideoDevInfoCheck()
    End Sub

    Private Sub cmb_Videodevice_3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_Videodevice_3.SelectedIndexChanged
        _VideoDevInfoCheck()
    End Sub

    ''' <summary>
    ''' The group dialog is told by the OK button's tag that it is creating a new group. After the
    ''' modal dialog closes, it is disposed and the grid reloads from _Gruppen_laden.
    ''' </summary>
    Private Sub btn_up_GroupW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_up_GroupW.Click
        Dim Groupoutput As New frmConfig_Group
        Groupoutput.cmd_OK.Tag = "New"
        Groupoutput.ShowDialog()
        Groupoutput.Dispose()
        _Gruppen_laden()
    End Sub

    ''' <summary>
    ''' Only the first selected row is used. Its "nummer", "stext" and "sbeschreibung" cells fill
    ''' the dialog before it opens in "Edit" mode.
    ''' </summary>
    Private Sub btn_edit_Group_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_edit_Group.Click

        If DataGridView1.SelectedRows.Count = 0 Then
            Exit Sub
        End If
        Dim selected = DataGridView1.SelectedRows
        Try
            Dim Groupoutput As New frmConfig_Group
            Groupoutput.cmd_OK.Tag = "Edit"

            Groupoutput.txt_nummer.Text = selected.Item(0).Cells("nummer").Value
            Groupoutput.txt_Gruppe.Text = selected.Item(0).Cells("stext").Value
            Groupoutput.txt_Info.Text = selected.Item(0).Cells("sbeschreibung").Value
            ' ShowDialog blocks until the dialog closes. A modal form is not disposed on closing,
            ' so Dispose is called explicitly before the list reloads.
            Groupoutput.ShowDialog()
            Groupoutput.Dispose()
            _Gruppen_laden()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cmb_Videodevice_Video_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_Videodevice_Video.SelectedIndexChanged
        _VideoDevInfoCheck()
    End Sub

    ''' <summary>
    ''' TextChanged also fires for typed text, so the refresh runs on every keystroke as well as on
    ''' list selection.
    ''' </summary>
    Private Sub cmb_Videodevice_Video_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb_Videodevice_Video.TextChanged
        _VideoDevInfoCheck()
    End Sub

    Private Sub Panel1_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub

    ''' <summary>
    ''' Second audio set, same rule: checking fills the device box with its first entry and shows
    ''' the audio fields.
    ''' </summary>
    Private Sub chk_audioaufnahme_2_CheckedChanged(sender As Object, e As System.EventArgs) Handles chk_audioaufnahme_2.CheckedChanged
        If chk_audioaufnahme_2.Checked = True Then
            cmb_audiodevice_2.Text = cmb_audiodevice_2.Items(0).ToString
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

    Private Sub TabVidV2_Click(sender As Object, e As System.EventArgs) Handles TabVidV2.Click

    End Sub

    Private Sub cmb_Videodevice_Video_2_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmb_Videodevice_Video_2.SelectedIndexChanged
        _VideoDevInfoCheck()
    End Sub

    ''' <summary>
    ''' Same per-keystroke refresh for the second video device combo.
    ''' </summary>
    Private Sub cmb_Videodevice_Video_2_TextChanged(sender As Object, e As System.EventArgs) Handles cmb_Videodevice_Video_2.TextChanged
        _VideoDevInfoCheck()
    End Sub


    Private Sub TabControl3_Click(sender As Object, e As System.EventArgs) Handles TabControl3.Click
        _VideoDevInfoCheck()
    End Sub

    ''' <summary>
    ''' Passes the application's startup folder to VDDSREGCHeck.
    ''' </summary>
    Private Sub cmd_VDDSREG_Click(sender As System.Object, e As System.EventArgs) Handles cmd_VDDSREG.Click
        Call VDDSREGCHeck(Application.StartupPath)
    End Sub

#End Region

#End Region


End Class
