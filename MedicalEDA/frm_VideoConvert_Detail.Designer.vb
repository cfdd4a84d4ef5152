<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_VideoConvert_Detail
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chkPreview = New System.Windows.Forms.CheckBox()
        Me.PreviewWnd = New System.Windows.Forms.PictureBox()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.ctlProgress = New System.Windows.Forms.ProgressBar()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.TxtDescription = New System.Windows.Forms.TextBox()
        CType(Me.PreviewWnd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkPreview
        '
        Me.chkPreview.Location = New System.Drawing.Point(44, 92)
        Me.chkPreview.Name = "chkPreview"
        Me.chkPreview.Size = New System.Drawing.Size(80, 24)
        Me.chkPreview.TabIndex = 11
        Me.chkPreview.Text = "Preview"
        '
        'PreviewWnd
        '
        Me.PreviewWnd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PreviewWnd.Location = New System.Drawing.Point(178, 60)
        Me.PreviewWnd.Name = "PreviewWnd"
        Me.PreviewWnd.Size = New System.Drawing.Size(232, 120)
        Me.PreviewWnd.TabIndex = 10
        Me.PreviewWnd.TabStop = False
        '
        'BtnCancel
        '
        Me.BtnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.BtnCancel.Location = New System.Drawing.Point(250, 228)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me.BtnCancel.TabIndex = 9
        Me.BtnCancel.Text = "Cancel"
        '
        'ctlProgress
        '
        Me.ctlProgress.Location = New System.Drawing.Point(34, 196)
        Me.ctlProgress.Name = "ctlProgress"
        Me.ctlProgress.Size = New System.Drawing.Size(512, 23)
        Me.ctlProgress.TabIndex = 8
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(468, 196)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(80, 23)
        Me.lblStatus.TabIndex = 7
        '
        'TxtDescription
        '
        Me.TxtDescription.Location = New System.Drawing.Point(28, 12)
        Me.TxtDescription.Name = "TxtDescription"
        Me.TxtDescription.ReadOnly = True
        Me.TxtDescription.Size = New System.Drawing.Size(528, 20)
        Me.TxtDescription.TabIndex = 6
        Me.TxtDescription.Visible = False
        '
        'frm_VideoConvert_Detail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(579, 265)
        Me.Controls.Add(Me.chkPreview)
        Me.Controls.Add(Me.PreviewWnd)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.ctlProgress)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.TxtDescription)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_VideoConvert_Detail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Video Convert"
        CType(Me.PreviewWnd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkPreview As System.Windows.Forms.CheckBox
    Friend WithEvents PreviewWnd As System.Windows.Forms.PictureBox
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents ctlProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents TxtDescription As System.Windows.Forms.TextBox
End Class
