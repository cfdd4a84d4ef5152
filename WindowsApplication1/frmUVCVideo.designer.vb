<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUVCVideo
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUVCVideo))
        Me.Label5 = New System.Windows.Forms.Label()
        Me.disconnectButton = New System.Windows.Forms.Button()
        Me.Preview_Box_7 = New System.Windows.Forms.PictureBox()
        Me.Preview_Box_6 = New System.Windows.Forms.PictureBox()
        Me.Preview_Box_5 = New System.Windows.Forms.PictureBox()
        Me.Preview_Box_4 = New System.Windows.Forms.PictureBox()
        Me.Preview_Box_3 = New System.Windows.Forms.PictureBox()
        Me.Preview_Box_2 = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.connectButton = New System.Windows.Forms.Button()
        Me.label3 = New System.Windows.Forms.Label()
        Me.snapshotResolutionsCombo = New System.Windows.Forms.ComboBox()
        Me.videoResolutionsCombo = New System.Windows.Forms.ComboBox()
        Me.label2 = New System.Windows.Forms.Label()
        Me.devicesCombo = New System.Windows.Forms.ComboBox()
        Me.label1 = New System.Windows.Forms.Label()
        Me.triggerButton = New System.Windows.Forms.Button()
        Me.videoSourcePlayer = New AForge.Controls.VideoSourcePlayer()
        Me.Preview_Box_1 = New System.Windows.Forms.PictureBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Preview_Box_12 = New System.Windows.Forms.PictureBox()
        Me.Preview_Box_11 = New System.Windows.Forms.PictureBox()
        Me.Preview_Box_10 = New System.Windows.Forms.PictureBox()
        Me.Preview_Box_9 = New System.Windows.Forms.PictureBox()
        Me.Preview_Box_8 = New System.Windows.Forms.PictureBox()
        Me.lbl_Delete = New System.Windows.Forms.Label()
        Me.PB_Delete = New System.Windows.Forms.PictureBox()
        Me._sbmain_1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._sbmain = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel7 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btn_Videoklein = New System.Windows.Forms.ToolStripButton()
        Me.btn_Videogross = New System.Windows.Forms.ToolStripButton()
        Me.btn_Bildaufnahme = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_close = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtCommand = New System.Windows.Forms.TextBox()
        Me.chk_ImageSave = New System.Windows.Forms.CheckBox()
        Me.chk_ImageShow = New System.Windows.Forms.CheckBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnUsbLightLight = New System.Windows.Forms.ToolStripButton()
        Me.btnUsbLightStrobo = New System.Windows.Forms.ToolStripButton()
        Me.lblUsbLightUpdateInfo = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btnWBAuto = New System.Windows.Forms.ToolStripButton()
        CType(Me.Preview_Box_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Preview_Box_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Preview_Box_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Preview_Box_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Preview_Box_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Preview_Box_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Preview_Box_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.Preview_Box_12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Preview_Box_11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Preview_Box_10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Preview_Box_9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Preview_Box_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Delete, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._sbmain.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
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
        'disconnectButton
        '
        Me.disconnectButton.Location = New System.Drawing.Point(460, 41)
        Me.disconnectButton.Name = "disconnectButton"
        Me.disconnectButton.Size = New System.Drawing.Size(75, 23)
        Me.disconnectButton.TabIndex = 37
        Me.disconnectButton.Text = "&Disconnect"
        Me.disconnectButton.UseVisualStyleBackColor = True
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
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(40, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 13)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "Video resoluton:"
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
        'videoSourcePlayer
        '
        Me.videoSourcePlayer.BackColor = System.Drawing.SystemColors.ControlDark
        Me.videoSourcePlayer.ForeColor = System.Drawing.Color.DarkRed
        Me.videoSourcePlayer.Location = New System.Drawing.Point(3, 28)
        Me.videoSourcePlayer.Name = "videoSourcePlayer"
        Me.videoSourcePlayer.Size = New System.Drawing.Size(322, 242)
        Me.videoSourcePlayer.TabIndex = 0
        Me.videoSourcePlayer.VideoSource = Nothing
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
        'Panel2
        '
        Me.Panel2.AutoSize = True
        Me.Panel2.Controls.Add(Me.videoSourcePlayer)
        Me.Panel2.Controls.Add(Me.PictureBox1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 39)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(981, 706)
        Me.Panel2.TabIndex = 37
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Black
        Me.PictureBox1.Location = New System.Drawing.Point(352, 160)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(261, 195)
        Me.PictureBox1.TabIndex = 39
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Controls.Add(Me.Preview_Box_12)
        Me.Panel1.Controls.Add(Me.Preview_Box_11)
        Me.Panel1.Controls.Add(Me.Preview_Box_10)
        Me.Panel1.Controls.Add(Me.Preview_Box_9)
        Me.Panel1.Controls.Add(Me.Preview_Box_8)
        Me.Panel1.Controls.Add(Me.lbl_Delete)
        Me.Panel1.Controls.Add(Me.PB_Delete)
        Me.Panel1.Controls.Add(Me.Preview_Box_7)
        Me.Panel1.Controls.Add(Me.Preview_Box_6)
        Me.Panel1.Controls.Add(Me.Preview_Box_5)
        Me.Panel1.Controls.Add(Me.Preview_Box_4)
        Me.Panel1.Controls.Add(Me.Preview_Box_3)
        Me.Panel1.Controls.Add(Me.Preview_Box_2)
        Me.Panel1.Controls.Add(Me.Preview_Box_1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(981, 39)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 706)
        Me.Panel1.TabIndex = 35
        '
        'Preview_Box_12
        '
        Me.Preview_Box_12.Location = New System.Drawing.Point(0, 2200)
        Me.Preview_Box_12.Name = "Preview_Box_12"
        Me.Preview_Box_12.Size = New System.Drawing.Size(200, 200)
        Me.Preview_Box_12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Preview_Box_12.TabIndex = 14
        Me.Preview_Box_12.TabStop = False
        '
        'Preview_Box_11
        '
        Me.Preview_Box_11.Location = New System.Drawing.Point(0, 2000)
        Me.Preview_Box_11.Name = "Preview_Box_11"
        Me.Preview_Box_11.Size = New System.Drawing.Size(200, 200)
        Me.Preview_Box_11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Preview_Box_11.TabIndex = 13
        Me.Preview_Box_11.TabStop = False
        '
        'Preview_Box_10
        '
        Me.Preview_Box_10.Location = New System.Drawing.Point(0, 1800)
        Me.Preview_Box_10.Name = "Preview_Box_10"
        Me.Preview_Box_10.Size = New System.Drawing.Size(200, 200)
        Me.Preview_Box_10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Preview_Box_10.TabIndex = 12
        Me.Preview_Box_10.TabStop = False
        '
        'Preview_Box_9
        '
        Me.Preview_Box_9.Location = New System.Drawing.Point(0, 1600)
        Me.Preview_Box_9.Name = "Preview_Box_9"
        Me.Preview_Box_9.Size = New System.Drawing.Size(200, 200)
        Me.Preview_Box_9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Preview_Box_9.TabIndex = 11
        Me.Preview_Box_9.TabStop = False
        '
        'Preview_Box_8
        '
        Me.Preview_Box_8.Location = New System.Drawing.Point(0, 1400)
        Me.Preview_Box_8.Name = "Preview_Box_8"
        Me.Preview_Box_8.Size = New System.Drawing.Size(200, 200)
        Me.Preview_Box_8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Preview_Box_8.TabIndex = 10
        Me.Preview_Box_8.TabStop = False
        '
        'lbl_Delete
        '
        Me.lbl_Delete.AutoSize = True
        Me.lbl_Delete.ForeColor = System.Drawing.Color.Silver
        Me.lbl_Delete.Location = New System.Drawing.Point(20, 4)
        Me.lbl_Delete.Name = "lbl_Delete"
        Me.lbl_Delete.Size = New System.Drawing.Size(128, 13)
        Me.lbl_Delete.TabIndex = 9
        Me.lbl_Delete.Text = "Click into Image to Delete"
        Me.lbl_Delete.Visible = False
        '
        'PB_Delete
        '
        Me.PB_Delete.BackColor = System.Drawing.Color.Transparent
        Me.PB_Delete.Image = CType(resources.GetObject("PB_Delete.Image"), System.Drawing.Image)
        Me.PB_Delete.Location = New System.Drawing.Point(150, 0)
        Me.PB_Delete.Name = "PB_Delete"
        Me.PB_Delete.Size = New System.Drawing.Size(32, 32)
        Me.PB_Delete.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PB_Delete.TabIndex = 8
        Me.PB_Delete.TabStop = False
        Me.PB_Delete.Visible = False
        '
        '_sbmain_1
        '
        Me._sbmain_1.Name = "_sbmain_1"
        Me._sbmain_1.Size = New System.Drawing.Size(16, 17)
        Me._sbmain_1.Text = "..."
        '
        '_sbmain
        '
        Me._sbmain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._sbmain_1, Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel4, Me.ToolStripStatusLabel5, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel6, Me.ToolStripStatusLabel7})
        Me._sbmain.Location = New System.Drawing.Point(0, 745)
        Me._sbmain.Name = "_sbmain"
        Me._sbmain.Size = New System.Drawing.Size(1181, 22)
        Me._sbmain.TabIndex = 34
        Me._sbmain.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(120, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(120, 17)
        Me.ToolStripStatusLabel3.Text = "ToolStripStatusLabel3"
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(120, 17)
        Me.ToolStripStatusLabel4.Text = "ToolStripStatusLabel4"
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(120, 17)
        Me.ToolStripStatusLabel5.Text = "ToolStripStatusLabel5"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(120, 17)
        Me.ToolStripStatusLabel2.Text = "ToolStripStatusLabel2"
        '
        'ToolStripStatusLabel6
        '
        Me.ToolStripStatusLabel6.Name = "ToolStripStatusLabel6"
        Me.ToolStripStatusLabel6.Size = New System.Drawing.Size(120, 17)
        Me.ToolStripStatusLabel6.Text = "ToolStripStatusLabel6"
        '
        'ToolStripStatusLabel7
        '
        Me.ToolStripStatusLabel7.Name = "ToolStripStatusLabel7"
        Me.ToolStripStatusLabel7.Size = New System.Drawing.Size(120, 17)
        Me.ToolStripStatusLabel7.Text = "ToolStripStatusLabel7"
        '
        'btn_Videoklein
        '
        Me.btn_Videoklein.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_Videoklein.Image = CType(resources.GetObject("btn_Videoklein.Image"), System.Drawing.Image)
        Me.btn_Videoklein.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Videoklein.Name = "btn_Videoklein"
        Me.btn_Videoklein.Size = New System.Drawing.Size(36, 36)
        Me.btn_Videoklein.Text = "ToolStripButton9"
        Me.btn_Videoklein.ToolTipText = " Original size"
        '
        'btn_Videogross
        '
        Me.btn_Videogross.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_Videogross.Image = CType(resources.GetObject("btn_Videogross.Image"), System.Drawing.Image)
        Me.btn_Videogross.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Videogross.Name = "btn_Videogross"
        Me.btn_Videogross.Size = New System.Drawing.Size(36, 36)
        Me.btn_Videogross.Text = "ToolStripButton8"
        Me.btn_Videogross.ToolTipText = " Maximize"
        '
        'btn_Bildaufnahme
        '
        Me.btn_Bildaufnahme.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_Bildaufnahme.Image = CType(resources.GetObject("btn_Bildaufnahme.Image"), System.Drawing.Image)
        Me.btn_Bildaufnahme.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Bildaufnahme.Name = "btn_Bildaufnahme"
        Me.btn_Bildaufnahme.Size = New System.Drawing.Size(36, 36)
        Me.btn_Bildaufnahme.Text = "ToolStripButton4"
        Me.btn_Bildaufnahme.ToolTipText = " Save"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'btn_close
        '
        Me.btn_close.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_close.Image = CType(resources.GetObject("btn_close.Image"), System.Drawing.Image)
        Me.btn_close.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_close.Name = "btn_close"
        Me.btn_close.Size = New System.Drawing.Size(36, 36)
        Me.btn_close.Text = "ToolStripButton1"
        Me.btn_close.ToolTipText = "Exit"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtCommand)
        Me.GroupBox1.Controls.Add(Me.chk_ImageSave)
        Me.GroupBox1.Controls.Add(Me.chk_ImageShow)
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
        Me.GroupBox1.Location = New System.Drawing.Point(12, 37)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(552, 126)
        Me.GroupBox1.TabIndex = 36
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Infos"
        Me.GroupBox1.Visible = False
        '
        'txtCommand
        '
        Me.txtCommand.Location = New System.Drawing.Point(272, 103)
        Me.txtCommand.Name = "txtCommand"
        Me.txtCommand.Size = New System.Drawing.Size(263, 20)
        Me.txtCommand.TabIndex = 43
        '
        'chk_ImageSave
        '
        Me.chk_ImageSave.AutoSize = True
        Me.chk_ImageSave.Checked = True
        Me.chk_ImageSave.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_ImageSave.Location = New System.Drawing.Point(155, 103)
        Me.chk_ImageSave.Name = "chk_ImageSave"
        Me.chk_ImageSave.Size = New System.Drawing.Size(101, 17)
        Me.chk_ImageSave.TabIndex = 42
        Me.chk_ImageSave.Text = "Bilder speichern"
        Me.chk_ImageSave.UseVisualStyleBackColor = True
        '
        'chk_ImageShow
        '
        Me.chk_ImageShow.AutoSize = True
        Me.chk_ImageShow.Checked = True
        Me.chk_ImageShow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_ImageShow.Location = New System.Drawing.Point(43, 103)
        Me.chk_ImageShow.Name = "chk_ImageShow"
        Me.chk_ImageShow.Size = New System.Drawing.Size(80, 17)
        Me.chk_ImageShow.TabIndex = 41
        Me.chk_ImageShow.Text = "Bildanzeige"
        Me.chk_ImageShow.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_close, Me.ToolStripSeparator1, Me.btn_Bildaufnahme, Me.btn_Videogross, Me.btn_Videoklein, Me.btnUsbLightLight, Me.btnUsbLightStrobo, Me.lblUsbLightUpdateInfo, Me.ToolStripButton2, Me.btnWBAuto})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1181, 39)
        Me.ToolStrip1.TabIndex = 33
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnUsbLightLight
        '
        Me.btnUsbLightLight.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnUsbLightLight.Image = CType(resources.GetObject("btnUsbLightLight.Image"), System.Drawing.Image)
        Me.btnUsbLightLight.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnUsbLightLight.Name = "btnUsbLightLight"
        Me.btnUsbLightLight.Size = New System.Drawing.Size(36, 36)
        Me.btnUsbLightLight.Text = "."
        Me.btnUsbLightLight.ToolTipText = "Light"
        '
        'btnUsbLightStrobo
        '
        Me.btnUsbLightStrobo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnUsbLightStrobo.Image = CType(resources.GetObject("btnUsbLightStrobo.Image"), System.Drawing.Image)
        Me.btnUsbLightStrobo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnUsbLightStrobo.Name = "btnUsbLightStrobo"
        Me.btnUsbLightStrobo.Size = New System.Drawing.Size(36, 36)
        Me.btnUsbLightStrobo.Text = "Strobo"
        '
        'lblUsbLightUpdateInfo
        '
        Me.lblUsbLightUpdateInfo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUsbLightUpdateInfo.ForeColor = System.Drawing.Color.Blue
        Me.lblUsbLightUpdateInfo.Name = "lblUsbLightUpdateInfo"
        Me.lblUsbLightUpdateInfo.Size = New System.Drawing.Size(48, 36)
        Me.lblUsbLightUpdateInfo.Text = "Update"
        Me.lblUsbLightUpdateInfo.ToolTipText = "."
        Me.lblUsbLightUpdateInfo.Visible = False
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(72, 36)
        Me.ToolStripButton2.Text = "TextOverlay"
        Me.ToolStripButton2.Visible = False
        '
        'Timer1
        '
        '
        'btnWBAuto
        '
        Me.btnWBAuto.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnWBAuto.Image = CType(resources.GetObject("btnWBAuto.Image"), System.Drawing.Image)
        Me.btnWBAuto.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnWBAuto.Name = "btnWBAuto"
        Me.btnWBAuto.Size = New System.Drawing.Size(29, 36)
        Me.btnWBAuto.Text = "WB"
        '
        'frmUVCVideo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1181, 767)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me._sbmain)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmUVCVideo"
        Me.Text = "Video"
        CType(Me.Preview_Box_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Preview_Box_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Preview_Box_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Preview_Box_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Preview_Box_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Preview_Box_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Preview_Box_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.Preview_Box_12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Preview_Box_11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Preview_Box_10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Preview_Box_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Preview_Box_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Delete, System.ComponentModel.ISupportInitialize).EndInit()
        Me._sbmain.ResumeLayout(False)
        Me._sbmain.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents Label5 As System.Windows.Forms.Label
    Private WithEvents disconnectButton As System.Windows.Forms.Button
    Friend WithEvents Preview_Box_7 As System.Windows.Forms.PictureBox
    Friend WithEvents Preview_Box_6 As System.Windows.Forms.PictureBox
    Friend WithEvents Preview_Box_5 As System.Windows.Forms.PictureBox
    Friend WithEvents Preview_Box_4 As System.Windows.Forms.PictureBox
    Friend WithEvents Preview_Box_3 As System.Windows.Forms.PictureBox
    Friend WithEvents Preview_Box_2 As System.Windows.Forms.PictureBox
    Private WithEvents Label4 As System.Windows.Forms.Label
    Private WithEvents connectButton As System.Windows.Forms.Button
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents snapshotResolutionsCombo As System.Windows.Forms.ComboBox
    Private WithEvents videoResolutionsCombo As System.Windows.Forms.ComboBox
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents devicesCombo As System.Windows.Forms.ComboBox
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents triggerButton As System.Windows.Forms.Button
    Private WithEvents videoSourcePlayer As AForge.Controls.VideoSourcePlayer
    Friend WithEvents Preview_Box_1 As System.Windows.Forms.PictureBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Private WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents _sbmain_1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents _sbmain As System.Windows.Forms.StatusStrip
    Friend WithEvents btn_Videoklein As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_Videogross As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_Bildaufnahme As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_close As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents chk_ImageSave As System.Windows.Forms.CheckBox
    Friend WithEvents chk_ImageShow As System.Windows.Forms.CheckBox
    Friend WithEvents txtCommand As System.Windows.Forms.TextBox
    Friend WithEvents btnUsbLightLight As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnUsbLightStrobo As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblUsbLightUpdateInfo As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PB_Delete As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripStatusLabel6 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lbl_Delete As System.Windows.Forms.Label
    Friend WithEvents Preview_Box_12 As System.Windows.Forms.PictureBox
    Friend WithEvents Preview_Box_11 As System.Windows.Forms.PictureBox
    Friend WithEvents Preview_Box_10 As System.Windows.Forms.PictureBox
    Friend WithEvents Preview_Box_9 As System.Windows.Forms.PictureBox
    Friend WithEvents Preview_Box_8 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripStatusLabel7 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnWBAuto As System.Windows.Forms.ToolStripButton
End Class
