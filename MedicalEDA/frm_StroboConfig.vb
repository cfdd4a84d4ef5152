''' <summary>
''' Shows a UserStroboConfig control that fills the form; it is created and added on Load, Dock Fill
''' overrides the Top and Left set before it, and _INIT runs last.
''' </summary>
Public Class frm_StroboConfig

    Private _ucoStrobo As UserStroboConfig


    Private Sub frm_StroboConfig_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        _ucoStrobo = New UserStroboConfig
        Me.Controls.Add(_ucoStrobo)
        _ucoStrobo.Top = 0
        _ucoStrobo.Left = Me.Width - _ucoStrobo.Width - 20
        _ucoStrobo.Dock = DockStyle.Fill
        _ucoStrobo.BringToFront()
        _ucoStrobo.Visible = True

        _ucoStrobo._INIT()

    End Sub
End Class
