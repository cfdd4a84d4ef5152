<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_VideoViewer
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_VideoViewer))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me._btn_close = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me._btn_Videolink = New System.Windows.Forms.ToolStripButton()
        Me._btn_Videolink_Delete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._btn_close, Me.ToolStripSeparator1, Me._btn_Videolink, Me._btn_Videolink_Delete})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(648, 39)
        Me.ToolStrip1.TabIndex = 7
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        '_btn_close
        '
        Me._btn_close.AutoSize = False
        Me._btn_close.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._btn_close.Image = CType(resources.GetObject("_btn_close.Image"), System.Drawing.Image)
        Me._btn_close.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._btn_close.Name = "_btn_close"
        Me._btn_close.Size = New System.Drawing.Size(28, 28)
        Me._btn_close.Text = "ToolStripButton1"
        Me._btn_close.ToolTipText = " "
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        '_btn_Videolink
        '
        Me._btn_Videolink.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._btn_Videolink.Image = CType(resources.GetObject("_btn_Videolink.Image"), System.Drawing.Image)
        Me._btn_Videolink.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._btn_Videolink.Name = "_btn_Videolink"
        Me._btn_Videolink.Size = New System.Drawing.Size(28, 36)
        Me._btn_Videolink.Text = "ToolStripButton1"
        Me._btn_Videolink.ToolTipText = " "
        Me._btn_Videolink.Visible = False
        '
        '_btn_Videolink_Delete
        '
        Me._btn_Videolink_Delete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._btn_Videolink_Delete.Image = CType(resources.GetObject("_btn_Videolink_Delete.Image"), System.Drawing.Image)
        Me._btn_Videolink_Delete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._btn_Videolink_Delete.Name = "_btn_Videolink_Delete"
        Me._btn_Videolink_Delete.Size = New System.Drawing.Size(28, 36)
        Me._btn_Videolink_Delete.Text = "ToolStripButton2"
        Me._btn_Videolink_Delete.ToolTipText = " "
        Me._btn_Videolink_Delete.Visible = False
        '
        'frm_VideoViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(648, 461)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_VideoViewer"
        Me.Text = "frm_VideoViewer"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents _btn_close As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _btn_Videolink As System.Windows.Forms.ToolStripButton
    Friend WithEvents _btn_Videolink_Delete As System.Windows.Forms.ToolStripButton
End Class
