' Event handlers for the configuration form, coordinating with the shared _BELLATIA_Main_Config
' object. Loading raises _Config_is_loading around a fixed sequence of build and read calls, then
' clears _Config_Cancel. OK runs _ConfigSchreiben, may run VDDSREGCHeck, then closes the form.
' Closing marks the configuration as cancelled unless a flag already says otherwise.
Imports System.Drawing.Printing
Imports Microsoft.Win32
Partial Public Class frmConfig
    Inherits System.Windows.Forms.Form

    Private Sub cmd_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_OK.Click
        _ConfigSchreiben()

        ' Both conditions must hold. For example, MEDAVersion 3 on a later start runs the check,
        ' while version 2 or a first start skips it.
        If _BELLATIA_Main_Config.MEDAVersion <> 2 And _BELLATIA_Main_Config._ersterstart = False Then
            VDDSREGCHeck(Application.StartupPath)
        End If
        Me.Close()
    End Sub


    Private Sub frmConfig_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        _BELLATIA_Main_Config._CurrentWindow = Me.Name

    End Sub

    Private Sub frmConfig_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Every close, including the one from OK, passes here, so _Config_Cancel becomes True
        ' unless one of the two flags is already True.
        If _BELLATIA_Main_Config._Config_Prog_Close = False And _BELLATIA_Main_Config._Config_Cancel = False Then
            _BELLATIA_Main_Config._Config_Cancel = True
        End If
    End Sub

    Private Sub frmConfig_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles Me.Invalidated

    End Sub


    Private Sub frmConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _Config_is_loading = True

        _Sprache_setzen()

        Try
            ' A failure here is only reported, and loading continues.
            Me.Controls.Add(AxltmmCaptureCtrl1)

        Catch Exp As Exception
            MsgBox(Exp.Message)
        End Try

        _Build_VideoDeviceMenu()
        _Build_AudioDeviceMenu()
        _Bbuil_Videobildaufnahme()
        _Build_ThumbNail_Anzeige()
        _Build_PatientDatInterface()
        _Build_Export()
        _ConfigLesen()
        _VideoDevInfoCheck()
        _Build_TabReiter_Anzeige()
        _Gruppen_laden()

        _Samples_pruefen()
        _Build_Samples_Anzeige()
        _BELLATIA_Main_Config._Config_Cancel = False

        ' On first start the user cannot cancel and must leave through OK.
        If _BELLATIA_Main_Config._ersterstart = True Then
            cmd_Abbruch.Visible = False
            Me.ControlBox = False
            _CodecInitialSetzen()
        End If
        _GetTwainInfo()

        ' The label is overwritten only when the stored state is not blank after trimming.
        If Len(Trim(_BELLATIA_Main_Config._FootPedal_State)) > 0 Then Info_FootPedal.Text = _BELLATIA_Main_Config._FootPedal_State

        _Config_is_loading = False
    End Sub


    Sub _GetTwainInfo()
        ' If creating the session fails, the resumed lines leave the label empty.
        On Error Resume Next

        lblTwainInfo.Text = ""
        Dim _TwainInfo As New Leadtools.Twain.TwainSession
        lblTwainInfo.Text = _TwainInfo.SelectedSourceName

    End Sub


End Class
