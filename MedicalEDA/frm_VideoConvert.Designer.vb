<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_VideoConvert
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
        Me.lblSource = New System.Windows.Forms.Label()
        Me.TxtSource = New System.Windows.Forms.TextBox()
        Me.lblTarget = New System.Windows.Forms.Label()
        Me.TxtTarget = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'lblSource
        '
        Me.lblSource.AutoSize = True
        Me.lblSource.Location = New System.Drawing.Point(12, 15)
        Me.lblSource.Name = "lblSource"
        Me.lblSource.Text = "Quelle:"
        '
        'TxtSource
        '
        Me.TxtSource.Location = New System.Drawing.Point(70, 12)
        Me.TxtSource.Name = "TxtSource"
        Me.TxtSource.ReadOnly = True
        Me.TxtSource.Size = New System.Drawing.Size(400, 20)
        Me.TxtSource.TabIndex = 0
        '
        'lblTarget
        '
        Me.lblTarget.AutoSize = True
        Me.lblTarget.Location = New System.Drawing.Point(12, 41)
        Me.lblTarget.Name = "lblTarget"
        Me.lblTarget.Text = "Ziel:"
        '
        'TxtTarget
        '
        Me.TxtTarget.Location = New System.Drawing.Point(70, 38)
        Me.TxtTarget.Name = "TxtTarget"
        Me.TxtTarget.ReadOnly = True
        Me.TxtTarget.Size = New System.Drawing.Size(400, 20)
        Me.TxtTarget.TabIndex = 1
        '
        'frm_VideoConvert
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 72)
        Me.Controls.Add(Me.lblSource)
        Me.Controls.Add(Me.TxtSource)
        Me.Controls.Add(Me.lblTarget)
        Me.Controls.Add(Me.TxtTarget)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frm_VideoConvert"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Video konvertieren"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSource As System.Windows.Forms.Label
    Friend WithEvents TxtSource As System.Windows.Forms.TextBox
    Friend WithEvents lblTarget As System.Windows.Forms.Label
    Friend WithEvents TxtTarget As System.Windows.Forms.TextBox
End Class
