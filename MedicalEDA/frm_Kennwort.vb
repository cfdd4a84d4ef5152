''' <summary>
''' Asks for a password. Loading applies localized texts, then clears and focuses the box. OK stores
''' the entry in a shared configuration field and closes.
''' </summary>
Public Class frm_Kennwort

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        ' Stores the entry for other code that reads this shared field.
        _BELLATIA_Main_Config._ConfigKennwortEingabe = TextBox1.Text

        Me.Close()
    End Sub

    Private Sub frm_Kennwort_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        _Sprache_setzen()
        TextBox1.Text = ""
        TextBox1.Focus()

    End Sub

    Sub _Sprache_setzen()
        ' A missing language entry does not stop the remaining captions from being set.
        On Error Resume Next

        Sprache_lesen("Konfig_btn_Kennwort")
        Me.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_Kennwort_OK")
        btnClose.Text = _BELLATIA_Sprache.Text

        Sprache_lesen("Konfig_Kennwort_Cancel")
        cmd_Abbruch.Text = _BELLATIA_Sprache.Text

    End Sub
End Class
