''' <summary>
''' Defines a form with no behaviour beyond an empty Load handler.
''' </summary>
Public Class frm_VideoMediaInfo

    Private Sub frm_VideoMediaInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
