''' <summary>
''' The licence dialog of the Lizenz menu: shows the licence that _Lizenz_laden read, its serial
''' number and the demo term.
''' </summary>
Public Class frm_Lizenz

    Private Sub frm_Lizenz_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If _BELLATIA_Main_Config.LizenzSerNr = 0 Then
            lbl_Lizenz.Text = "Nicht Lizenziert - DEMO"
        Else
            lbl_Lizenz.Text = _BELLATIA_Main_Config.LizenzText
        End If
        lbl_SerNr.Text = "SerNr: " & _BELLATIA_Main_Config.LizenzSerNr
        lbl_Demo.Text = ""
        If _BELLATIA_Main_Config.LizenzDemo_check Then lbl_Demo.Text = "Demo: " & _BELLATIA_Main_Config.LizenzDemo_bis
    End Sub

End Class
