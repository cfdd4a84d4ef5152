<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcoThumbnailBrowser
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UcoThumbnailBrowser))
        Me._pnlBrowser = New System.Windows.Forms.Panel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.PictureBox_Suche = New System.Windows.Forms.PictureBox()
        Me._pbLoading = New System.Windows.Forms.ProgressBar()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.V_ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me._pnlBrowser.SuspendLayout()
        CType(Me.PictureBox_Suche, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_pnlBrowser
        '
        Me._pnlBrowser.AllowDrop = True
        Me._pnlBrowser.AutoScroll = True
        Me._pnlBrowser.BackColor = System.Drawing.Color.White
        Me._pnlBrowser.Controls.Add(Me.TextBox1)
        Me._pnlBrowser.Controls.Add(Me.PictureBox_Suche)
        Me._pnlBrowser.Controls.Add(Me._pbLoading)
        Me._pnlBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me._pnlBrowser.Location = New System.Drawing.Point(0, 0)
        Me._pnlBrowser.Name = "_pnlBrowser"
        Me._pnlBrowser.Size = New System.Drawing.Size(562, 293)
        Me._pnlBrowser.TabIndex = 19
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(15, 44)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox1.TabIndex = 22
        '
        'PictureBox_Suche
        '
        Me.PictureBox_Suche.Image = CType(resources.GetObject("PictureBox_Suche.Image"), System.Drawing.Image)
        Me.PictureBox_Suche.Location = New System.Drawing.Point(78, 126)
        Me.PictureBox_Suche.Name = "PictureBox_Suche"
        Me.PictureBox_Suche.Size = New System.Drawing.Size(28, 28)
        Me.PictureBox_Suche.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_Suche.TabIndex = 21
        Me.PictureBox_Suche.TabStop = False
        Me.PictureBox_Suche.Visible = False
        '
        '_pbLoading
        '
        Me._pbLoading.Dock = System.Windows.Forms.DockStyle.Bottom
        Me._pbLoading.Location = New System.Drawing.Point(0, 269)
        Me._pbLoading.Name = "_pbLoading"
        Me._pbLoading.Size = New System.Drawing.Size(562, 24)
        Me._pbLoading.TabIndex = 1
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'V_ImageList1
        '
        Me.V_ImageList1.ImageStream = CType(resources.GetObject("V_ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.V_ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.V_ImageList1.Images.SetKeyName(0, "about_32.png")
        '
        'UcoThumbnailBrowser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me._pnlBrowser)
        Me.Name = "UcoThumbnailBrowser"
        Me.Size = New System.Drawing.Size(562, 293)
        Me._pnlBrowser.ResumeLayout(False)
        Me._pnlBrowser.PerformLayout()
        CType(Me.PictureBox_Suche, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _pnlBrowser As System.Windows.Forms.Panel
    Friend WithEvents _pbLoading As System.Windows.Forms.ProgressBar
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents V_ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents PictureBox_Suche As PictureBox
    Friend WithEvents TextBox1 As TextBox
End Class
