''' <summary>
''' Fills a combo box with active language names on load; OK saves the chosen name as the "Sprache"
''' config item and marks the language as changed.
''' </summary>
Public Class frmLanguage

    Private Sub frmLanguage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        If Not DB_SPRACHE_Open() OrElse Not DB_SPRACHE_Command("Select * from T_sprache where Akltiv <> 0 order by Sprache_nr", "S") Then
            MsgBox(_BELLATIA_Main_Config._XML_SprachFile, MsgBoxStyle.Critical)
            Exit Sub
        End If

        combo_Sprache.Items.Clear()
        For i As Integer = 0 To _datatableSPR.Rows.Count - 1
            combo_Sprache.Items.Add(_datatableSPR.Rows(i).Item("Sprache").ToString)
        Next
        ' With no rows this assignment raises an error, and On Error Resume Next skips past it.
        combo_Sprache.SelectedIndex = 0

    End Sub

    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        On Error Resume Next
        ' Saves the displayed text, not the selected index.
        _ConfigIniItemschreiben("Sprache", combo_Sprache.Text)
        _BELLATIA_Main_Config._ChangedLanguage = True
        Close()
    End Sub

End Class
