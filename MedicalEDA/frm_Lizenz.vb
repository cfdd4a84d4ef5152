''' <summary>
''' The licence dialog of the Lizenz menu: shows the licence that _Lizenz_laden read (text, serial
''' number, the modules of v_modul with their demo term and check result) and takes a new licence,
''' which lizenzcheck must accept before it is stored in the tables lizenz and v_modul.
''' </summary>
Public Class frm_Lizenz

    Private Sub frm_Lizenz_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        lbl_Ergebnis.Text = ""
        _Anzeigen()
    End Sub

    Private Sub _Anzeigen()
        If _BELLATIA_Main_Config.LizenzSerNr = 0 Then
            lbl_Lizenz.Text = "Nicht Lizenziert - DEMO"
        Else
            lbl_Lizenz.Text = _BELLATIA_Main_Config.LizenzText
        End If
        lbl_SerNr.Text = "SerNr: " & _BELLATIA_Main_Config.LizenzSerNr

        Dim lokdata As New DataTable
        DB_Command("Select * from v_modul order by ModulNr", "S", lokdata)
        lv_Module.Items.Clear()
        For Each row As DataRow In lokdata.Rows
            Dim item As New ListViewItem(row("Modul_Bezeichnung").ToString)
            item.SubItems.Add(If(Val(row("Aktiv").ToString) <> 0, "ja", "nein"))
            item.SubItems.Add(If(Val(row("Demo_Aktiv").ToString) <> 0, row("Demo_bis").ToString, ""))
            ' lizenzcheck checks the basis (8001) and video (8003) modules only; serial number 0
            ' is no licence.
            Dim _lizenziert As Boolean = _BELLATIA_Main_Config.LizenzSerNr <> 0
            Select Case CLng(row("ModulNr"))
                Case 8001
                    item.SubItems.Add(If(_lizenziert And _BELLATIA_Main_Config.LizenzBasis_check, "gültig", "-"))
                Case 8003
                    item.SubItems.Add(If(_lizenziert And _BELLATIA_Main_Config.LizenzVideo_check, "gültig", "-"))
                Case Else
                    item.SubItems.Add("")
            End Select
            lv_Module.Items.Add(item)
        Next
        lokdata.Dispose()
    End Sub

    Private Sub btn_Uebernehmen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Uebernehmen.Click
        Dim _gespeichert As BELLATIA_Main_Config_Struct = _BELLATIA_Main_Config
        Dim _SerNr, _Basis, _Video As Long

        ' A serial number is a positive whole number; 0 stands for "not licensed".
        If Not Long.TryParse(txt_SerNr.Text, _SerNr) OrElse _SerNr <= 0 OrElse Not Long.TryParse(txt_Basis.Text, _Basis) _
            OrElse Not (Len(Trim(txt_Video.Text)) = 0 OrElse Long.TryParse(txt_Video.Text, _Video)) Then
            lbl_Ergebnis.Text = "Lizenz ungültig - nicht übernommen"
            Exit Sub
        End If

        ' The entry goes through lizenzcheck as the stored licence does at start. The demo flag is
        ' held so that a refused entry does not start a demo.
        With _BELLATIA_Main_Config
            .LizenzSerNr = _SerNr
            .LizenzBasis = _Basis
            .LizenzVideo = _Video
            .LizenzDemo_check = True
        End With
        lizenzcheck()
        Dim _Basis_ok As Boolean = _BELLATIA_Main_Config.LizenzBasis_check
        Dim _Video_ok As Boolean = _BELLATIA_Main_Config.LizenzVideo_check
        _BELLATIA_Main_Config = _gespeichert

        If Not _Basis_ok Then
            lbl_Ergebnis.Text = "Lizenz ungültig - nicht übernommen"
            Exit Sub
        End If

        DB_Command_Param("Update lizenz set Lizenz = ?, SerNr = ?", txt_LizenzText.Text, _SerNr)
        DB_Command_Param("Update v_modul set Lizenz = ?, Aktiv = 1, Demo_Aktiv = 0 where ModulNr = 8001", _Basis)
        If _Video_ok Then DB_Command_Param("Update v_modul set Lizenz = ?, Aktiv = 1, Demo_Aktiv = 0 where ModulNr = 8003", _Video)
        ' The stored licence is read and checked again, as at start.
        _Lizenz_laden()
        If TypeOf Me.Owner Is frmMain Then CType(Me.Owner, frmMain)._Lizenz.Text = _BELLATIA_Main_Config.LizenzText
        _Anzeigen()
        lbl_Ergebnis.Text = "Lizenz übernommen"
    End Sub

End Class
