''' <summary>
''' Patient search: lists the patient table, narrows it to the typed name or number, and hands the
''' chosen patient back through the globals that its callers read: PatientData_PATMove_PNUM when
''' pictures are copied to another patient (PatientData_PATMove_Action; it stays 0 on cancel),
''' otherwise PatientData_PNUM with _Patient_Change = True.
''' </summary>
Public Class frmPatientSuche
    Private _Patienten As New DataTable

    Private Sub frmPatientSuche_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        DB_Command("Select patnummer, Nachname, Vorname, patgeburtsdatum from patient order by Nachname, Vorname", "S", _Patienten)
        dgv_Patienten.DataSource = _Patienten.DefaultView
    End Sub

    Private Sub txt_Suche_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txt_Suche.TextChanged
        ' The typed text is a literal: quotes and the filter's wildcard characters are escaped.
        Dim _Muster As New System.Text.StringBuilder
        For Each c As Char In txt_Suche.Text
            Select Case c
                Case "["c, "]"c, "*"c, "%"c
                    _Muster.Append("[" & c & "]")
                Case "'"c
                    _Muster.Append("''")
                Case Else
                    _Muster.Append(c)
            End Select
        Next
        _Patienten.DefaultView.RowFilter = String.Format("Nachname LIKE '{0}*' OR Vorname LIKE '{0}*' OR Convert(patnummer, 'System.String') LIKE '{0}*'", _Muster)
    End Sub

    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_OK.Click, dgv_Patienten.CellDoubleClick
        If IsNothing(dgv_Patienten.CurrentRow) Then Exit Sub
        Dim _PNUM As Long = Val(dgv_Patienten.CurrentRow.Cells("patnummer").Value.ToString)
        If _BELLATIA_Main_Config.PatientData_PATMove_Action Then
            _BELLATIA_Main_Config.PatientData_PATMove_PNUM = _PNUM
        Else
            _BELLATIA_Main_Config.PatientData_PNUM = _PNUM
            _BELLATIA_Main_Config._Patient_Change = True
        End If
        Close()
    End Sub

    Private Sub btn_Abbruch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Abbruch.Click
        Close()
    End Sub

    Private Sub frmPatientSuche_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        _BELLATIA_Main_Config.PatientData_PATMove_Action = False
    End Sub

End Class
