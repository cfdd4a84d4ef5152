<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Lizenz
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
        Me.lbl_Lizenz = New System.Windows.Forms.Label()
        Me.lbl_SerNr = New System.Windows.Forms.Label()
        Me.lbl_Demo = New System.Windows.Forms.Label()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl_Lizenz
        '
        Me.lbl_Lizenz.AutoSize = True
        Me.lbl_Lizenz.Location = New System.Drawing.Point(12, 15)
        Me.lbl_Lizenz.Name = "lbl_Lizenz"
        '
        'lbl_SerNr
        '
        Me.lbl_SerNr.AutoSize = True
        Me.lbl_SerNr.Location = New System.Drawing.Point(12, 40)
        Me.lbl_SerNr.Name = "lbl_SerNr"
        '
        'lbl_Demo
        '
        Me.lbl_Demo.AutoSize = True
        Me.lbl_Demo.Location = New System.Drawing.Point(12, 65)
        Me.lbl_Demo.Name = "lbl_Demo"
        '
        'btn_OK
        '
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_OK.Location = New System.Drawing.Point(297, 100)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 0
        Me.btn_OK.Text = "OK"
        '
        'frm_Lizenz
        '
        Me.AcceptButton = Me.btn_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 135)
        Me.Controls.Add(Me.lbl_Lizenz)
        Me.Controls.Add(Me.lbl_SerNr)
        Me.Controls.Add(Me.lbl_Demo)
        Me.Controls.Add(Me.btn_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Lizenz"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Lizenz"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Lizenz As System.Windows.Forms.Label
    Friend WithEvents lbl_SerNr As System.Windows.Forms.Label
    Friend WithEvents lbl_Demo As System.Windows.Forms.Label
    Friend WithEvents btn_OK As System.Windows.Forms.Button
End Class
