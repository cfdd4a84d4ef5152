<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_DEBUG_VideoWindows
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CaptureCtrl1 = New Leadtools.Multimedia.CaptureCtrl()
        Me.SuspendLayout()
        '
        'CaptureCtrl1
        '
        Me.CaptureCtrl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CaptureCtrl1.Name = "CaptureCtrl1"
        '
        'frm_DEBUG_VideoWindows
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.Controls.Add(Me.CaptureCtrl1)
        Me.Name = "frm_DEBUG_VideoWindows"
        Me.Text = "DEBUG Kamerafenster"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CaptureCtrl1 As Leadtools.Multimedia.CaptureCtrl
End Class
