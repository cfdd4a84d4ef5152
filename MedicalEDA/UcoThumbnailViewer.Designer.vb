<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcoThumbnailViewer
    Inherits System.Windows.Forms.UserControl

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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btn_Samples = New System.Windows.Forms.ToolStripButton()
        Me.btn_Refresh = New System.Windows.Forms.ToolStripButton()
        Me.btn_Close = New System.Windows.Forms.ToolStripButton()
        Me.btn_Video1 = New System.Windows.Forms.ToolStripButton()
        Me.btn_Video2 = New System.Windows.Forms.ToolStripButton()
        Me.btn_Video3 = New System.Windows.Forms.ToolStripButton()
        Me.btn_VideoSeq1 = New System.Windows.Forms.ToolStripButton()
        Me.btn_VideoSeq2 = New System.Windows.Forms.ToolStripButton()
        Me.btn_Twain = New System.Windows.Forms.ToolStripButton()
        Me.btn_Autoimport = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_Samples, Me.btn_Refresh, Me.btn_Close, Me.btn_Video1, Me.btn_Video2, Me.btn_Video3, Me.btn_VideoSeq1, Me.btn_VideoSeq2, Me.btn_Twain, Me.btn_Autoimport})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(600, 25)
        Me.ToolStrip1.TabIndex = 0
        '
        'btn_Samples
        '
        Me.btn_Samples.CheckOnClick = True
        Me.btn_Samples.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btn_Samples.Name = "btn_Samples"
        Me.btn_Samples.Text = "Beispiele"
        '
        'btn_Refresh
        '
        Me.btn_Refresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btn_Refresh.Name = "btn_Refresh"
        Me.btn_Refresh.Text = "Aktualisieren"
        '
        'btn_Close
        '
        Me.btn_Close.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_Close.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Text = "Beenden"
        '
        'btn_Video1
        '
        Me.btn_Video1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btn_Video1.Name = "btn_Video1"
        Me.btn_Video1.Text = "Bild 1"
        Me.btn_Video1.Visible = False
        '
        'btn_Video2
        '
        Me.btn_Video2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btn_Video2.Name = "btn_Video2"
        Me.btn_Video2.Text = "Bild 2"
        Me.btn_Video2.Visible = False
        '
        'btn_Video3
        '
        Me.btn_Video3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btn_Video3.Name = "btn_Video3"
        Me.btn_Video3.Text = "Bild 3"
        Me.btn_Video3.Visible = False
        '
        'btn_VideoSeq1
        '
        Me.btn_VideoSeq1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btn_VideoSeq1.Name = "btn_VideoSeq1"
        Me.btn_VideoSeq1.Text = "Video 1"
        Me.btn_VideoSeq1.Visible = False
        '
        'btn_VideoSeq2
        '
        Me.btn_VideoSeq2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btn_VideoSeq2.Name = "btn_VideoSeq2"
        Me.btn_VideoSeq2.Text = "Video 2"
        Me.btn_VideoSeq2.Visible = False
        '
        'btn_Twain
        '
        Me.btn_Twain.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btn_Twain.Name = "btn_Twain"
        Me.btn_Twain.Text = "Twain"
        Me.btn_Twain.Visible = False
        '
        'btn_Autoimport
        '
        Me.btn_Autoimport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btn_Autoimport.Name = "btn_Autoimport"
        Me.btn_Autoimport.Text = "Autoimport"
        Me.btn_Autoimport.Visible = False
        '
        'UcoThumbnailViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "UcoThumbnailViewer"
        Me.Size = New System.Drawing.Size(600, 400)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_Samples As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_Refresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_Close As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_Video1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_Video2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_Video3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_VideoSeq1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_VideoSeq2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_Twain As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_Autoimport As System.Windows.Forms.ToolStripButton

End Class
