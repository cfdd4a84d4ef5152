<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVideoUVC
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVideoUVC))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btn_close = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_Bildaufnahme = New System.Windows.Forms.ToolStripButton()
        Me.btn_Videogross = New System.Windows.Forms.ToolStripButton()
        Me.btn_Videoklein = New System.Windows.Forms.ToolStripButton()
        Me._sbmain = New System.Windows.Forms.StatusStrip()
        Me._sbmain_1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Preview_Box_7 = New System.Windows.Forms.PictureBox()
        Me.Preview_Box_6 = New System.Windows.Forms.PictureBox()
        Me.Preview_Box_5 = New System.Windows.Forms.PictureBox()
        Me.Preview_Box_4 = New System.Windows.Forms.PictureBox()
        Me.Preview_Box_3 = New System.Windows.Forms.PictureBox()
        Me.Preview_Box_2 = New System.Windows.Forms.PictureBox()
        Me.Preview_Box_1 = New System.Windows.Forms.PictureBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.disconnectButton = New System.Windows.Forms.Button()
        Me.connectButton = New System.Windows.Forms.Button()
        Me.label3 = New System.Windows.Forms.Label()
        Me.snapshotResolutionsCombo = New System.Windows.Forms.ComboBox()
        Me.videoResolutionsCombo = New System.Windows.Forms.ComboBox()
        Me.label2 = New System.Windows.Forms.Label()
        Me.devicesCombo = New System.Windows.Forms.ComboBox()
        Me.label1 = New System.Windows.Forms.Label()
        Me.triggerButton = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.videoSourcePlayer = New AForge.Controls.VideoSourcePlayer()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me._sbmain.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.Preview_Box_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Preview_Box_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Preview_Box_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Preview_Box_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Preview_Box_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Preview_Box_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Preview_Box_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_close, Me.ToolStripSeparator1, Me.btn_Bildaufnahme, Me.btn_Videogross, Me.btn_Videoklein})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1065, 39)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btn_close
        '
        Me.btn_close.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_close.Image = CType(resources.GetObject("btn_close.Image"), System.Drawing.Image)
        Me.btn_close.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_close.Name = "btn_close"
        Me.btn_close.Size = New System.Drawing.Size(36, 36)
        Me.btn_close.Text = "ToolStripButton1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'btn_Bildaufnahme
        '
        Me.btn_Bildaufnahme.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_Bildaufnahme.Image = CType(resources.GetObject("btn_Bildaufnahme.Image"), System.Drawing.Image)
        Me.btn_Bildaufnahme.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Bildaufnahme.Name = "btn_Bildaufnahme"
        Me.btn_Bildaufnahme.Size = New System.Drawing.Size(36, 36)
        Me.btn_Bildaufnahme.Text = "ToolStripButton4"
        '
        'btn_Videogross
        '
        Me.btn_Videogross.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_Videogross.Image = CType(resources.GetObject("btn_Videogross.Image"), System.Drawing.Image)
        Me.btn_Videogross.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Videogross.Name = "btn_Videogross"
        Me.btn_Videogross.Size = New System.Drawing.Size(36, 36)
        Me.btn_Videogross.Text = "ToolStripButton8"
        '
        'btn_Videoklein
        '
        Me.btn_Videoklein.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_Videoklein.Image = CType(resources.GetObject("btn_Videoklein.Image"), System.Drawing.Image)
        Me.btn_Videoklein.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Videoklein.Name = "btn_Videoklein"
        Me.btn_Videoklein.Size = New System.Drawing.Size(36, 36)
        Me.btn_Videoklein.Text = "ToolStripButton9"
        '
        '_sbmain
        '
        Me._sbmain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._sbmain_1})
        Me._sbmain.Location = New System.Drawing.Point(0, 993)
        Me._sbmain.Name = "_sbmain"
        Me._sbmain.Size = New System.Drawing.Size(1065, 22)
        Me._sbmain.TabIndex = 2
        Me._sbmain.Text = "StatusStrip1"
        '
        '_sbmain_1
        '
        Me._sbmain_1.Name = "_sbmain_1"
        Me._sbmain_1.Size = New System.Drawing.Size(16, 17)
        Me._sbmain_1.Text = "..."
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Controls.Add(Me.Preview_Box_7)
        Me.Panel1.Controls.Add(Me.Preview_Box_6)
        Me.Panel1.Controls.Add(Me.Preview_Box_5)
        Me.Panel1.Controls.Add(Me.Preview_Box_4)
        Me.Panel1.Controls.Add(Me.Preview_Box_3)
        Me.Panel1.Controls.Add(Me.Preview_Box_2)
        Me.Panel1.Controls.Add(Me.Preview_Box_1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(865, 39)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 954)
        Me.Panel1.TabIndex = 3
        '
        'Preview_Box_7
        '
        Me.Preview_Box_7.Location = New System.Drawing.Point(0, 1200)
        Me.Preview_Box_7.Name = "Preview_Box_7"
        Me.Preview_Box_7.Size = New System.Drawing.Size(200, 200)
        Me.Preview_Box_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Preview_Box_7.TabIndex = 6
        Me.Preview_Box_7.TabStop = False
        '
        'Preview_Box_6
        '
        Me.Preview_Box_6.Location = New System.Drawing.Point(0, 1000)
        Me.Preview_Box_6.Name = "Preview_Box_6"
        Me.Preview_Box_6.Size = New System.Drawing.Size(200, 200)
        Me.Preview_Box_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Preview_Box_6.TabIndex = 5
        Me.Preview_Box_6.TabStop = False
        '
        'Preview_Box_5
        '
        Me.Preview_Box_5.Location = New System.Drawing.Point(0, 800)
        Me.Preview_Box_5.Name = "Preview_Box_5"
        Me.Preview_Box_5.Size = New System.Drawing.Size(200, 200)
        Me.Preview_Box_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Preview_Box_5.TabIndex = 4
        Me.Preview_Box_5.TabStop = False
        '
        'Preview_Box_4
        '
        Me.Preview_Box_4.Location = New System.Drawing.Point(0, 600)
        Me.Preview_Box_4.Name = "Preview_Box_4"
        Me.Preview_Box_4.Size = New System.Drawing.Size(200, 200)
        Me.Preview_Box_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Preview_Box_4.TabIndex = 3
        Me.Preview_Box_4.TabStop = False
        '
        'Preview_Box_3
        '
        Me.Preview_Box_3.Location = New System.Drawing.Point(0, 400)
        Me.Preview_Box_3.Name = "Preview_Box_3"
        Me.Preview_Box_3.Size = New System.Drawing.Size(200, 200)
        Me.Preview_Box_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Preview_Box_3.TabIndex = 2
        Me.Preview_Box_3.TabStop = False
        '
        'Preview_Box_2
        '
        Me.Preview_Box_2.Location = New System.Drawing.Point(0, 200)
        Me.Preview_Box_2.Name = "Preview_Box_2"
        Me.Preview_Box_2.Size = New System.Drawing.Size(200, 200)
        Me.Preview_Box_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Preview_Box_2.TabIndex = 1
        Me.Preview_Box_2.TabStop = False
        '
        'Preview_Box_1
        '
        Me.Preview_Box_1.Location = New System.Drawing.Point(0, 0)
        Me.Preview_Box_1.Name = "Preview_Box_1"
        Me.Preview_Box_1.Size = New System.Drawing.Size(200, 200)
        Me.Preview_Box_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Preview_Box_1.TabIndex = 0
        Me.Preview_Box_1.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.disconnectButton)
        Me.GroupBox1.Controls.Add(Me.connectButton)
        Me.GroupBox1.Controls.Add(Me.label3)
        Me.GroupBox1.Controls.Add(Me.snapshotResolutionsCombo)
        Me.GroupBox1.Controls.Add(Me.videoResolutionsCombo)
        Me.GroupBox1.Controls.Add(Me.label2)
        Me.GroupBox1.Controls.Add(Me.devicesCombo)
        Me.GroupBox1.Controls.Add(Me.label1)
        Me.GroupBox1.Controls.Add(Me.triggerButton)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(552, 101)
        Me.GroupBox1.TabIndex = 31
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Infos"
        Me.GroupBox1.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(122, 76)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 13)
        Me.Label5.TabIndex = 40
        Me.Label5.Text = "xxx"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(40, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 13)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "Video resoluton:"
        '
        'disconnectButton
        '
        Me.disconnectButton.Location = New System.Drawing.Point(460, 41)
        Me.disconnectButton.Name = "disconnectButton"
        Me.disconnectButton.Size = New System.Drawing.Size(75, 23)
        Me.disconnectButton.TabIndex = 37
        Me.disconnectButton.Text = "&Disconnect"
        Me.disconnectButton.UseVisualStyleBackColor = True
        '
        'connectButton
        '
        Me.connectButton.Location = New System.Drawing.Point(460, 11)
        Me.connectButton.Name = "connectButton"
        Me.connectButton.Size = New System.Drawing.Size(75, 23)
        Me.connectButton.TabIndex = 36
        Me.connectButton.Text = "&Connect"
        Me.connectButton.UseVisualStyleBackColor = True
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(235, 44)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(101, 13)
        Me.label3.TabIndex = 35
        Me.label3.Text = "Snapshot resoluton:"
        '
        'snapshotResolutionsCombo
        '
        Me.snapshotResolutionsCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.snapshotResolutionsCombo.FormattingEnabled = True
        Me.snapshotResolutionsCombo.Location = New System.Drawing.Point(340, 41)
        Me.snapshotResolutionsCombo.Name = "snapshotResolutionsCombo"
        Me.snapshotResolutionsCombo.Size = New System.Drawing.Size(100, 21)
        Me.snapshotResolutionsCombo.TabIndex = 34
        '
        'videoResolutionsCombo
        '
        Me.videoResolutionsCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.videoResolutionsCombo.FormattingEnabled = True
        Me.videoResolutionsCombo.Location = New System.Drawing.Point(125, 41)
        Me.videoResolutionsCombo.Name = "videoResolutionsCombo"
        Me.videoResolutionsCombo.Size = New System.Drawing.Size(100, 21)
        Me.videoResolutionsCombo.TabIndex = 33
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(40, 44)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(83, 13)
        Me.label2.TabIndex = 32
        Me.label2.Text = "Video resoluton:"
        '
        'devicesCombo
        '
        Me.devicesCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.devicesCombo.FormattingEnabled = True
        Me.devicesCombo.Location = New System.Drawing.Point(125, 11)
        Me.devicesCombo.Name = "devicesCombo"
        Me.devicesCombo.Size = New System.Drawing.Size(315, 21)
        Me.devicesCombo.TabIndex = 31
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(40, 14)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(77, 13)
        Me.label1.TabIndex = 30
        Me.label1.Text = "Video devices:"
        '
        'triggerButton
        '
        Me.triggerButton.Location = New System.Drawing.Point(460, 71)
        Me.triggerButton.Name = "triggerButton"
        Me.triggerButton.Size = New System.Drawing.Size(75, 23)
        Me.triggerButton.TabIndex = 38
        Me.triggerButton.Text = "&Trigger"
        Me.triggerButton.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.AutoSize = True
        Me.Panel2.Controls.Add(Me.videoSourcePlayer)
        Me.Panel2.Location = New System.Drawing.Point(12, 169)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(778, 801)
        Me.Panel2.TabIndex = 32
        '
        'videoSourcePlayer
        '
        Me.videoSourcePlayer.BackColor = System.Drawing.SystemColors.ControlDark
        Me.videoSourcePlayer.ForeColor = System.Drawing.Color.DarkRed
        Me.videoSourcePlayer.Location = New System.Drawing.Point(3, 29)
        Me.videoSourcePlayer.Name = "videoSourcePlayer"
        Me.videoSourcePlayer.Size = New System.Drawing.Size(322, 242)
        Me.videoSourcePlayer.TabIndex = 0
        Me.videoSourcePlayer.VideoSource = Nothing
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'frmVideoUVC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1065, 1015)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me._sbmain)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmVideoUVC"
        Me.Text = "Video"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me._sbmain.ResumeLayout(False)
        Me._sbmain.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.Preview_Box_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Preview_Box_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Preview_Box_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Preview_Box_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Preview_Box_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Preview_Box_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Preview_Box_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_close As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_Bildaufnahme As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_Videogross As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_Videoklein As System.Windows.Forms.ToolStripButton
    Friend WithEvents _sbmain As System.Windows.Forms.StatusStrip
    Friend WithEvents _sbmain_1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Preview_Box_7 As System.Windows.Forms.PictureBox
    Friend WithEvents Preview_Box_6 As System.Windows.Forms.PictureBox
    Friend WithEvents Preview_Box_5 As System.Windows.Forms.PictureBox
    Friend WithEvents Preview_Box_4 As System.Windows.Forms.PictureBox
    Friend WithEvents Preview_Box_3 As System.Windows.Forms.PictureBox
    Friend WithEvents Preview_Box_2 As System.Windows.Forms.PictureBox
    Friend WithEvents Preview_Box_1 As System.Windows.Forms.PictureBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents disconnectButton As System.Windows.Forms.Button
    Private WithEvents connectButton As System.Windows.Forms.Button
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents snapshotResolutionsCombo As System.Windows.Forms.ComboBox
    Private WithEvents videoResolutionsCombo As System.Windows.Forms.ComboBox
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents devicesCombo As System.Windows.Forms.ComboBox
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents triggerButton As System.Windows.Forms.Button
    Private WithEvents Panel2 As System.Windows.Forms.Panel
    Private WithEvents videoSourcePlayer As AForge.Controls.VideoSourcePlayer
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

End Class
