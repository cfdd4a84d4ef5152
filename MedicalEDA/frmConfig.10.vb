' OK runs _ConfigSchreiben and then closes the form, which raises FormClosing; that handler
' updates the shared _Config_Cancel flag in mdlVariablen._BELLATIA_Main_Config.
Partial Public Class frmConfig
    Inherits System.Windows.Forms.Form

    Private Sub cmd_OK_Click(sender As System.Object, e As System.EventArgs) Handles cmd_OK.Click

        Call _ConfigSchreiben()


        Me.Close()

    End Sub

    Private Sub frmConfig_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' If _Config_Prog_Close is True, _Config_Cancel is left unchanged.
        If mdlVariablen._BELLATIA_Main_Config._Config_Prog_Close = False And mdlVariablen._BELLATIA_Main_Config._Config_Cancel = False Then
            mdlVariablen._BELLATIA_Main_Config._Config_Cancel = True


        End If

    End Sub


End Class
