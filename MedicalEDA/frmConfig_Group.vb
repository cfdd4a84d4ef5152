''' <summary>
''' Dialog for creating or editing one group entry in a texts table. Loading fills every caption
''' from language lookups. OK inserts a row when the button's Tag is "New" and otherwise updates the
''' row numbered in txt_nummer, then closes the form.
''' </summary>
Public Class frmConfig_Group

    Private Sub Label2_Click(sender As System.Object, e As System.EventArgs) Handles lbl_GroupInfo.Click

    End Sub

    Private Sub frmConfig_Group_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Each Sprache_lesen call is followed at once by reading _BELLATIA_Sprache.Text, pairing
        ' one lookup key with one control caption.
        Sprache_lesen("Konfig_TabControl1_5")
        Me.Text = _BELLATIA_Sprache.Text
        Sprache_lesen("Konfig_GruppGrid_Code")
        lbl_GroupText.Text = _BELLATIA_Sprache.Text
        Sprache_lesen("Konfig_GruppGrid_Info")
        lbl_GroupInfo.Text = _BELLATIA_Sprache.Text
        Sprache_lesen("Konfig_cmd_Abbruch")
        cmd_Abbruch.Text = _BELLATIA_Sprache.Text
        Sprache_lesen("Konfig_cmd_OK")
        cmd_OK.Text = _BELLATIA_Sprache.Text
    End Sub

    Private Sub cmd_OK_Click(sender As System.Object, e As System.EventArgs) Handles cmd_OK.Click
        On Error GoTo Fehler
        Dim sql As String
        Dim gespeichert As Boolean = True
        If cmd_OK.Tag = "New" Then
            ' A blank or whitespace-only name skips the insert, but gespeichert stays True, so the
            ' form still closes without saving.
            If Len(Trim(txt_Gruppe.Text)) > 0 Then
                ' Single quotes are doubled so a name containing a quote stays inside the SQL
                ' literal.
                sql = "Insert into " & User_Mandant.ChefTabelle & "texte(stext,art,sBeschreibung) select '" & Replace(txt_Gruppe.Text, "'", "''") & "',1001,'" & Replace(txt_Info.Text, "'", "''") & "'"
                gespeichert = DB_Command(sql, "I", Nothing)
            End If
        Else
            ' Val turns non-numeric text into 0, so such input updates the row with nummer 0.
            sql = "update s_texte set stext = '" & Replace(txt_Gruppe.Text, "'", "''") & "', sBeschreibung = '" & Replace(txt_Info.Text, "'", "''") & "' where nummer = " & Val(txt_nummer.Text)
            gespeichert = DB_Command(sql, "U", Nothing)
        End If
        ' On failure the form stays open, keeping the entered text.
        If Not gespeichert Then
            MsgBox("Fehler beim Speichern in der Datenbank!", MsgBoxStyle.Critical, "Fehler")
            Exit Sub
        End If
        Me.Close()
        Exit Sub
' Runtime errors jump here, show their message and leave the form open.
Fehler:
        MsgBox(Err.Description)
    End Sub

    Private Sub cmd_Abbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Abbruch.Click
        Me.Close()
    End Sub
End Class
