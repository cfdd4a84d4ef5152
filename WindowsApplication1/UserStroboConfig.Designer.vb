<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserStroboConfig
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserStroboConfig))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Cmb_StartVideo = New System.Windows.Forms.ComboBox()
        Me.lblStrobo_StartVideo = New System.Windows.Forms.Label()
        Me.Cmb_StartLive = New System.Windows.Forms.ComboBox()
        Me.lblStrobo_StartLivebild = New System.Windows.Forms.Label()
        Me.PnlAutoMan = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnStrobo_KonfigWerkseinstellung = New System.Windows.Forms.Button()
        Me.btnStrobo_KonfigConfigCancel = New System.Windows.Forms.Button()
        Me.btnStrobo_KonfigSave = New System.Windows.Forms.Button()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.lblStrobo_KonfigMaxVerz_Info = New System.Windows.Forms.Label()
        Me.lblStrobo_KonfigVerz_Info = New System.Windows.Forms.Label()
        Me.lblStrobo_KonfigMinVerz_Info = New System.Windows.Forms.Label()
        Me.txtStrobo_KonfigMaxVerz = New System.Windows.Forms.TextBox()
        Me.lblStrobo_KonfigMaxVerz = New System.Windows.Forms.Label()
        Me.txtStrobo_KonfigVerz = New System.Windows.Forms.TextBox()
        Me.lblStrobo_KonfigVerz = New System.Windows.Forms.Label()
        Me.txtStrobo_KonfigMinVerz = New System.Windows.Forms.TextBox()
        Me.lblStrobo_KonfigMinVerz = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.TrackBarKonfigSchaerfe = New System.Windows.Forms.TrackBar()
        Me.txtStrobo_KonfigSchaerfe = New System.Windows.Forms.TextBox()
        Me.lblStrobo_KonfigSchaerfe = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.lblStrobo_KonfigFreezePos = New System.Windows.Forms.Label()
        Me.TrackBarFreezePos = New System.Windows.Forms.TrackBar()
        Me.txtStrobo_KonfigFreezePos = New System.Windows.Forms.TextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.PictSlomo = New System.Windows.Forms.PictureBox()
        Me.PictFreeze = New System.Windows.Forms.PictureBox()
        Me.radSlomo = New System.Windows.Forms.RadioButton()
        Me.radFreeze = New System.Windows.Forms.RadioButton()
        Me.lblStrobo_KonfigModus = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lblStrobo_KonfigManFrequenz_Info = New System.Windows.Forms.Label()
        Me.lblStrobo_KonfigManFrequenz = New System.Windows.Forms.Label()
        Me.txtStrobo_KonfigManFrequenz = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.PictBright = New System.Windows.Forms.PictureBox()
        Me.lblStrobo_KonfigStrom = New System.Windows.Forms.Label()
        Me.TrackBarKonfigStrom = New System.Windows.Forms.TrackBar()
        Me.txtStrobo_KonfigStrom = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblStrobo_KonfigAutoMan = New System.Windows.Forms.Label()
        Me.lblMan = New System.Windows.Forms.Label()
        Me.radManual = New System.Windows.Forms.RadioButton()
        Me.lblAuto = New System.Windows.Forms.Label()
        Me.radAuto = New System.Windows.Forms.RadioButton()
        Me.Panel1.SuspendLayout
        Me.Panel9.SuspendLayout
        Me.PnlAutoMan.SuspendLayout
        Me.Panel8.SuspendLayout
        Me.Panel7.SuspendLayout
        CType(Me.TrackBarKonfigSchaerfe,System.ComponentModel.ISupportInitialize).BeginInit
        Me.Panel6.SuspendLayout
        CType(Me.TrackBarFreezePos,System.ComponentModel.ISupportInitialize).BeginInit
        Me.Panel5.SuspendLayout
        CType(Me.PictSlomo,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PictFreeze,System.ComponentModel.ISupportInitialize).BeginInit
        Me.Panel4.SuspendLayout
        Me.Panel3.SuspendLayout
        CType(Me.PictBright,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.TrackBarKonfigStrom,System.ComponentModel.ISupportInitialize).BeginInit
        Me.Panel2.SuspendLayout
        Me.SuspendLayout
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.Panel9)
        Me.Panel1.Controls.Add(Me.PnlAutoMan)
        Me.Panel1.Controls.Add(Me.btnStrobo_KonfigWerkseinstellung)
        Me.Panel1.Controls.Add(Me.btnStrobo_KonfigConfigCancel)
        Me.Panel1.Controls.Add(Me.btnStrobo_KonfigSave)
        Me.Panel1.Controls.Add(Me.Panel8)
        Me.Panel1.Controls.Add(Me.Panel7)
        Me.Panel1.Controls.Add(Me.Panel6)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(900, 317)
        Me.Panel1.TabIndex = 0
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.Cmb_StartVideo)
        Me.Panel9.Controls.Add(Me.lblStrobo_StartVideo)
        Me.Panel9.Controls.Add(Me.Cmb_StartLive)
        Me.Panel9.Controls.Add(Me.lblStrobo_StartLivebild)
        Me.Panel9.Location = New System.Drawing.Point(3, 215)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(742, 42)
        Me.Panel9.TabIndex = 49
        '
        'Cmb_StartVideo
        '
        Me.Cmb_StartVideo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_StartVideo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Cmb_StartVideo.FormattingEnabled = true
        Me.Cmb_StartVideo.Location = New System.Drawing.Point(485, 10)
        Me.Cmb_StartVideo.Name = "Cmb_StartVideo"
        Me.Cmb_StartVideo.Size = New System.Drawing.Size(188, 23)
        Me.Cmb_StartVideo.TabIndex = 19
        '
        'lblStrobo_StartVideo
        '
        Me.lblStrobo_StartVideo.AutoSize = true
        Me.lblStrobo_StartVideo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblStrobo_StartVideo.Location = New System.Drawing.Point(385, 13)
        Me.lblStrobo_StartVideo.Name = "lblStrobo_StartVideo"
        Me.lblStrobo_StartVideo.Size = New System.Drawing.Size(89, 16)
        Me.lblStrobo_StartVideo.TabIndex = 18
        Me.lblStrobo_StartVideo.Text = "Start Video:"
        '
        'Cmb_StartLive
        '
        Me.Cmb_StartLive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb_StartLive.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Cmb_StartLive.FormattingEnabled = true
        Me.Cmb_StartLive.Location = New System.Drawing.Point(138, 12)
        Me.Cmb_StartLive.Name = "Cmb_StartLive"
        Me.Cmb_StartLive.Size = New System.Drawing.Size(188, 23)
        Me.Cmb_StartLive.TabIndex = 17
        '
        'lblStrobo_StartLivebild
        '
        Me.lblStrobo_StartLivebild.AutoSize = true
        Me.lblStrobo_StartLivebild.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblStrobo_StartLivebild.Location = New System.Drawing.Point(16, 13)
        Me.lblStrobo_StartLivebild.Name = "lblStrobo_StartLivebild"
        Me.lblStrobo_StartLivebild.Size = New System.Drawing.Size(103, 16)
        Me.lblStrobo_StartLivebild.TabIndex = 16
        Me.lblStrobo_StartLivebild.Text = "Start Livebild:"
        '
        'PnlAutoMan
        '
        Me.PnlAutoMan.BackColor = System.Drawing.Color.Transparent
        Me.PnlAutoMan.Controls.Add(Me.Label1)
        Me.PnlAutoMan.Controls.Add(Me.Label2)
        Me.PnlAutoMan.Location = New System.Drawing.Point(195, 259)
        Me.PnlAutoMan.Name = "PnlAutoMan"
        Me.PnlAutoMan.Size = New System.Drawing.Size(135, 48)
        Me.PnlAutoMan.TabIndex = 48
        Me.PnlAutoMan.Visible = false
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 16)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Auto"
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label2.Location = New System.Drawing.Point(88, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 16)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Man"
        '
        'btnStrobo_KonfigWerkseinstellung
        '
        Me.btnStrobo_KonfigWerkseinstellung.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btnStrobo_KonfigWerkseinstellung.Image = CType(resources.GetObject("btnStrobo_KonfigWerkseinstellung.Image"),System.Drawing.Image)
        Me.btnStrobo_KonfigWerkseinstellung.Location = New System.Drawing.Point(353, 263)
        Me.btnStrobo_KonfigWerkseinstellung.Name = "btnStrobo_KonfigWerkseinstellung"
        Me.btnStrobo_KonfigWerkseinstellung.Size = New System.Drawing.Size(202, 44)
        Me.btnStrobo_KonfigWerkseinstellung.TabIndex = 47
        Me.btnStrobo_KonfigWerkseinstellung.Text = "Werkseinstellungen"
        Me.btnStrobo_KonfigWerkseinstellung.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnStrobo_KonfigWerkseinstellung.UseVisualStyleBackColor = true
        '
        'btnStrobo_KonfigConfigCancel
        '
        Me.btnStrobo_KonfigConfigCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnStrobo_KonfigConfigCancel.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btnStrobo_KonfigConfigCancel.Image = CType(resources.GetObject("btnStrobo_KonfigConfigCancel.Image"),System.Drawing.Image)
        Me.btnStrobo_KonfigConfigCancel.Location = New System.Drawing.Point(3, 264)
        Me.btnStrobo_KonfigConfigCancel.Name = "btnStrobo_KonfigConfigCancel"
        Me.btnStrobo_KonfigConfigCancel.Size = New System.Drawing.Size(136, 44)
        Me.btnStrobo_KonfigConfigCancel.TabIndex = 46
        Me.btnStrobo_KonfigConfigCancel.Text = "Abbruch"
        Me.btnStrobo_KonfigConfigCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnStrobo_KonfigConfigCancel.UseVisualStyleBackColor = true
        '
        'btnStrobo_KonfigSave
        '
        Me.btnStrobo_KonfigSave.BackColor = System.Drawing.SystemColors.Control
        Me.btnStrobo_KonfigSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnStrobo_KonfigSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btnStrobo_KonfigSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnStrobo_KonfigSave.Image = CType(resources.GetObject("btnStrobo_KonfigSave.Image"),System.Drawing.Image)
        Me.btnStrobo_KonfigSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnStrobo_KonfigSave.Location = New System.Drawing.Point(750, 263)
        Me.btnStrobo_KonfigSave.Name = "btnStrobo_KonfigSave"
        Me.btnStrobo_KonfigSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnStrobo_KonfigSave.Size = New System.Drawing.Size(144, 44)
        Me.btnStrobo_KonfigSave.TabIndex = 45
        Me.btnStrobo_KonfigSave.Text = "Register"
        Me.btnStrobo_KonfigSave.UseVisualStyleBackColor = false
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Transparent
        Me.Panel8.Controls.Add(Me.lblStrobo_KonfigMaxVerz_Info)
        Me.Panel8.Controls.Add(Me.lblStrobo_KonfigVerz_Info)
        Me.Panel8.Controls.Add(Me.lblStrobo_KonfigMinVerz_Info)
        Me.Panel8.Controls.Add(Me.txtStrobo_KonfigMaxVerz)
        Me.Panel8.Controls.Add(Me.lblStrobo_KonfigMaxVerz)
        Me.Panel8.Controls.Add(Me.txtStrobo_KonfigVerz)
        Me.Panel8.Controls.Add(Me.lblStrobo_KonfigVerz)
        Me.Panel8.Controls.Add(Me.txtStrobo_KonfigMinVerz)
        Me.Panel8.Controls.Add(Me.lblStrobo_KonfigMinVerz)
        Me.Panel8.Location = New System.Drawing.Point(750, 19)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(148, 190)
        Me.Panel8.TabIndex = 6
        '
        'lblStrobo_KonfigMaxVerz_Info
        '
        Me.lblStrobo_KonfigMaxVerz_Info.AutoSize = true
        Me.lblStrobo_KonfigMaxVerz_Info.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblStrobo_KonfigMaxVerz_Info.ForeColor = System.Drawing.Color.Gray
        Me.lblStrobo_KonfigMaxVerz_Info.Location = New System.Drawing.Point(86, 156)
        Me.lblStrobo_KonfigMaxVerz_Info.Name = "lblStrobo_KonfigMaxVerz_Info"
        Me.lblStrobo_KonfigMaxVerz_Info.Size = New System.Drawing.Size(54, 13)
        Me.lblStrobo_KonfigMaxVerz_Info.TabIndex = 23
        Me.lblStrobo_KonfigMaxVerz_Info.Text = "0.1-10.9"
        Me.lblStrobo_KonfigMaxVerz_Info.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblStrobo_KonfigVerz_Info
        '
        Me.lblStrobo_KonfigVerz_Info.AutoSize = true
        Me.lblStrobo_KonfigVerz_Info.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblStrobo_KonfigVerz_Info.ForeColor = System.Drawing.Color.Gray
        Me.lblStrobo_KonfigVerz_Info.Location = New System.Drawing.Point(86, 85)
        Me.lblStrobo_KonfigVerz_Info.Name = "lblStrobo_KonfigVerz_Info"
        Me.lblStrobo_KonfigVerz_Info.Size = New System.Drawing.Size(54, 13)
        Me.lblStrobo_KonfigVerz_Info.TabIndex = 22
        Me.lblStrobo_KonfigVerz_Info.Text = "0.1-10.9"
        Me.lblStrobo_KonfigVerz_Info.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblStrobo_KonfigMinVerz_Info
        '
        Me.lblStrobo_KonfigMinVerz_Info.AutoSize = true
        Me.lblStrobo_KonfigMinVerz_Info.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblStrobo_KonfigMinVerz_Info.ForeColor = System.Drawing.Color.Gray
        Me.lblStrobo_KonfigMinVerz_Info.Location = New System.Drawing.Point(86, 22)
        Me.lblStrobo_KonfigMinVerz_Info.Name = "lblStrobo_KonfigMinVerz_Info"
        Me.lblStrobo_KonfigMinVerz_Info.Size = New System.Drawing.Size(54, 13)
        Me.lblStrobo_KonfigMinVerz_Info.TabIndex = 21
        Me.lblStrobo_KonfigMinVerz_Info.Text = "0.1-10.9"
        Me.lblStrobo_KonfigMinVerz_Info.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtStrobo_KonfigMaxVerz
        '
        Me.txtStrobo_KonfigMaxVerz.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtStrobo_KonfigMaxVerz.Location = New System.Drawing.Point(15, 151)
        Me.txtStrobo_KonfigMaxVerz.Name = "txtStrobo_KonfigMaxVerz"
        Me.txtStrobo_KonfigMaxVerz.Size = New System.Drawing.Size(64, 22)
        Me.txtStrobo_KonfigMaxVerz.TabIndex = 20
        Me.txtStrobo_KonfigMaxVerz.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblStrobo_KonfigMaxVerz
        '
        Me.lblStrobo_KonfigMaxVerz.AutoSize = true
        Me.lblStrobo_KonfigMaxVerz.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblStrobo_KonfigMaxVerz.Location = New System.Drawing.Point(12, 132)
        Me.lblStrobo_KonfigMaxVerz.Name = "lblStrobo_KonfigMaxVerz"
        Me.lblStrobo_KonfigMaxVerz.Size = New System.Drawing.Size(128, 16)
        Me.lblStrobo_KonfigMaxVerz.TabIndex = 19
        Me.lblStrobo_KonfigMaxVerz.Text = "Max Verzögerung"
        '
        'txtStrobo_KonfigVerz
        '
        Me.txtStrobo_KonfigVerz.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtStrobo_KonfigVerz.Location = New System.Drawing.Point(15, 80)
        Me.txtStrobo_KonfigVerz.Name = "txtStrobo_KonfigVerz"
        Me.txtStrobo_KonfigVerz.Size = New System.Drawing.Size(64, 22)
        Me.txtStrobo_KonfigVerz.TabIndex = 18
        Me.txtStrobo_KonfigVerz.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblStrobo_KonfigVerz
        '
        Me.lblStrobo_KonfigVerz.AutoSize = true
        Me.lblStrobo_KonfigVerz.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblStrobo_KonfigVerz.Location = New System.Drawing.Point(12, 61)
        Me.lblStrobo_KonfigVerz.Name = "lblStrobo_KonfigVerz"
        Me.lblStrobo_KonfigVerz.Size = New System.Drawing.Size(96, 16)
        Me.lblStrobo_KonfigVerz.TabIndex = 17
        Me.lblStrobo_KonfigVerz.Text = "Verzögerung"
        '
        'txtStrobo_KonfigMinVerz
        '
        Me.txtStrobo_KonfigMinVerz.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtStrobo_KonfigMinVerz.Location = New System.Drawing.Point(15, 17)
        Me.txtStrobo_KonfigMinVerz.Name = "txtStrobo_KonfigMinVerz"
        Me.txtStrobo_KonfigMinVerz.Size = New System.Drawing.Size(64, 22)
        Me.txtStrobo_KonfigMinVerz.TabIndex = 16
        Me.txtStrobo_KonfigMinVerz.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblStrobo_KonfigMinVerz
        '
        Me.lblStrobo_KonfigMinVerz.AutoSize = true
        Me.lblStrobo_KonfigMinVerz.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblStrobo_KonfigMinVerz.Location = New System.Drawing.Point(12, 0)
        Me.lblStrobo_KonfigMinVerz.Name = "lblStrobo_KonfigMinVerz"
        Me.lblStrobo_KonfigMinVerz.Size = New System.Drawing.Size(124, 16)
        Me.lblStrobo_KonfigMinVerz.TabIndex = 15
        Me.lblStrobo_KonfigMinVerz.Text = "Min Verzögerung"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Transparent
        Me.Panel7.Controls.Add(Me.TrackBarKonfigSchaerfe)
        Me.Panel7.Controls.Add(Me.txtStrobo_KonfigSchaerfe)
        Me.Panel7.Controls.Add(Me.lblStrobo_KonfigSchaerfe)
        Me.Panel7.Location = New System.Drawing.Point(391, 142)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(354, 67)
        Me.Panel7.TabIndex = 5
        '
        'TrackBarKonfigSchaerfe
        '
        Me.TrackBarKonfigSchaerfe.Location = New System.Drawing.Point(69, 31)
        Me.TrackBarKonfigSchaerfe.Maximum = 100
        Me.TrackBarKonfigSchaerfe.Name = "TrackBarKonfigSchaerfe"
        Me.TrackBarKonfigSchaerfe.Size = New System.Drawing.Size(216, 45)
        Me.TrackBarKonfigSchaerfe.TabIndex = 22
        Me.TrackBarKonfigSchaerfe.TickFrequency = 0
        Me.TrackBarKonfigSchaerfe.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'txtStrobo_KonfigSchaerfe
        '
        Me.txtStrobo_KonfigSchaerfe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtStrobo_KonfigSchaerfe.Location = New System.Drawing.Point(287, 42)
        Me.txtStrobo_KonfigSchaerfe.Name = "txtStrobo_KonfigSchaerfe"
        Me.txtStrobo_KonfigSchaerfe.ReadOnly = true
        Me.txtStrobo_KonfigSchaerfe.Size = New System.Drawing.Size(64, 22)
        Me.txtStrobo_KonfigSchaerfe.TabIndex = 16
        Me.txtStrobo_KonfigSchaerfe.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblStrobo_KonfigSchaerfe
        '
        Me.lblStrobo_KonfigSchaerfe.AutoSize = true
        Me.lblStrobo_KonfigSchaerfe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblStrobo_KonfigSchaerfe.Location = New System.Drawing.Point(16, 12)
        Me.lblStrobo_KonfigSchaerfe.Name = "lblStrobo_KonfigSchaerfe"
        Me.lblStrobo_KonfigSchaerfe.Size = New System.Drawing.Size(163, 16)
        Me.lblStrobo_KonfigSchaerfe.TabIndex = 15
        Me.lblStrobo_KonfigSchaerfe.Text = "vorgegebener Schärfe"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Transparent
        Me.Panel6.Controls.Add(Me.lblStrobo_KonfigFreezePos)
        Me.Panel6.Controls.Add(Me.TrackBarFreezePos)
        Me.Panel6.Controls.Add(Me.txtStrobo_KonfigFreezePos)
        Me.Panel6.Location = New System.Drawing.Point(391, 69)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(354, 67)
        Me.Panel6.TabIndex = 4
        '
        'lblStrobo_KonfigFreezePos
        '
        Me.lblStrobo_KonfigFreezePos.AutoSize = true
        Me.lblStrobo_KonfigFreezePos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblStrobo_KonfigFreezePos.Location = New System.Drawing.Point(16, 9)
        Me.lblStrobo_KonfigFreezePos.Name = "lblStrobo_KonfigFreezePos"
        Me.lblStrobo_KonfigFreezePos.Size = New System.Drawing.Size(208, 16)
        Me.lblStrobo_KonfigFreezePos.TabIndex = 15
        Me.lblStrobo_KonfigFreezePos.Text = "vorgegebene Freezeposition"
        '
        'TrackBarFreezePos
        '
        Me.TrackBarFreezePos.Location = New System.Drawing.Point(69, 28)
        Me.TrackBarFreezePos.Maximum = 100
        Me.TrackBarFreezePos.Name = "TrackBarFreezePos"
        Me.TrackBarFreezePos.Size = New System.Drawing.Size(216, 45)
        Me.TrackBarFreezePos.TabIndex = 21
        Me.TrackBarFreezePos.TickFrequency = 0
        Me.TrackBarFreezePos.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'txtStrobo_KonfigFreezePos
        '
        Me.txtStrobo_KonfigFreezePos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtStrobo_KonfigFreezePos.Location = New System.Drawing.Point(287, 42)
        Me.txtStrobo_KonfigFreezePos.Name = "txtStrobo_KonfigFreezePos"
        Me.txtStrobo_KonfigFreezePos.ReadOnly = true
        Me.txtStrobo_KonfigFreezePos.Size = New System.Drawing.Size(64, 22)
        Me.txtStrobo_KonfigFreezePos.TabIndex = 16
        Me.txtStrobo_KonfigFreezePos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.Controls.Add(Me.PictSlomo)
        Me.Panel5.Controls.Add(Me.PictFreeze)
        Me.Panel5.Controls.Add(Me.radSlomo)
        Me.Panel5.Controls.Add(Me.radFreeze)
        Me.Panel5.Controls.Add(Me.lblStrobo_KonfigModus)
        Me.Panel5.Location = New System.Drawing.Point(391, 19)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(354, 44)
        Me.Panel5.TabIndex = 3
        '
        'PictSlomo
        '
        Me.PictSlomo.BackColor = System.Drawing.Color.Transparent
        Me.PictSlomo.Image = CType(resources.GetObject("PictSlomo.Image"),System.Drawing.Image)
        Me.PictSlomo.Location = New System.Drawing.Point(307, 7)
        Me.PictSlomo.Name = "PictSlomo"
        Me.PictSlomo.Size = New System.Drawing.Size(31, 34)
        Me.PictSlomo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictSlomo.TabIndex = 20
        Me.PictSlomo.TabStop = false
        '
        'PictFreeze
        '
        Me.PictFreeze.BackColor = System.Drawing.Color.Transparent
        Me.PictFreeze.Image = CType(resources.GetObject("PictFreeze.Image"),System.Drawing.Image)
        Me.PictFreeze.Location = New System.Drawing.Point(208, 7)
        Me.PictFreeze.Name = "PictFreeze"
        Me.PictFreeze.Size = New System.Drawing.Size(31, 34)
        Me.PictFreeze.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictFreeze.TabIndex = 19
        Me.PictFreeze.TabStop = false
        '
        'radSlomo
        '
        Me.radSlomo.AutoSize = true
        Me.radSlomo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.radSlomo.Location = New System.Drawing.Point(287, 19)
        Me.radSlomo.Name = "radSlomo"
        Me.radSlomo.Size = New System.Drawing.Size(14, 13)
        Me.radSlomo.TabIndex = 18
        Me.radSlomo.UseVisualStyleBackColor = true
        '
        'radFreeze
        '
        Me.radFreeze.AutoSize = true
        Me.radFreeze.Checked = true
        Me.radFreeze.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.radFreeze.Location = New System.Drawing.Point(245, 19)
        Me.radFreeze.Name = "radFreeze"
        Me.radFreeze.Size = New System.Drawing.Size(14, 13)
        Me.radFreeze.TabIndex = 17
        Me.radFreeze.TabStop = true
        Me.radFreeze.UseVisualStyleBackColor = true
        '
        'lblStrobo_KonfigModus
        '
        Me.lblStrobo_KonfigModus.AutoSize = true
        Me.lblStrobo_KonfigModus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblStrobo_KonfigModus.Location = New System.Drawing.Point(16, 17)
        Me.lblStrobo_KonfigModus.Name = "lblStrobo_KonfigModus"
        Me.lblStrobo_KonfigModus.Size = New System.Drawing.Size(156, 16)
        Me.lblStrobo_KonfigModus.TabIndex = 15
        Me.lblStrobo_KonfigModus.Text = "vorgegebener Modus"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.Controls.Add(Me.lblStrobo_KonfigManFrequenz_Info)
        Me.Panel4.Controls.Add(Me.lblStrobo_KonfigManFrequenz)
        Me.Panel4.Controls.Add(Me.txtStrobo_KonfigManFrequenz)
        Me.Panel4.Location = New System.Drawing.Point(3, 142)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(382, 67)
        Me.Panel4.TabIndex = 2
        '
        'lblStrobo_KonfigManFrequenz_Info
        '
        Me.lblStrobo_KonfigManFrequenz_Info.AutoSize = true
        Me.lblStrobo_KonfigManFrequenz_Info.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblStrobo_KonfigManFrequenz_Info.ForeColor = System.Drawing.Color.Gray
        Me.lblStrobo_KonfigManFrequenz_Info.Location = New System.Drawing.Point(295, 37)
        Me.lblStrobo_KonfigManFrequenz_Info.Name = "lblStrobo_KonfigManFrequenz_Info"
        Me.lblStrobo_KonfigManFrequenz_Info.Size = New System.Drawing.Size(53, 13)
        Me.lblStrobo_KonfigManFrequenz_Info.TabIndex = 24
        Me.lblStrobo_KonfigManFrequenz_Info.Text = "80-1100"
        Me.lblStrobo_KonfigManFrequenz_Info.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblStrobo_KonfigManFrequenz
        '
        Me.lblStrobo_KonfigManFrequenz.AutoSize = true
        Me.lblStrobo_KonfigManFrequenz.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblStrobo_KonfigManFrequenz.Location = New System.Drawing.Point(16, 12)
        Me.lblStrobo_KonfigManFrequenz.Name = "lblStrobo_KonfigManFrequenz"
        Me.lblStrobo_KonfigManFrequenz.Size = New System.Drawing.Size(241, 16)
        Me.lblStrobo_KonfigManFrequenz.TabIndex = 15
        Me.lblStrobo_KonfigManFrequenz.Text = "vorgegebener manuelle Frequenz"
        '
        'txtStrobo_KonfigManFrequenz
        '
        Me.txtStrobo_KonfigManFrequenz.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtStrobo_KonfigManFrequenz.Location = New System.Drawing.Point(293, 9)
        Me.txtStrobo_KonfigManFrequenz.Name = "txtStrobo_KonfigManFrequenz"
        Me.txtStrobo_KonfigManFrequenz.Size = New System.Drawing.Size(64, 22)
        Me.txtStrobo_KonfigManFrequenz.TabIndex = 16
        Me.txtStrobo_KonfigManFrequenz.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.Controls.Add(Me.PictBright)
        Me.Panel3.Controls.Add(Me.lblStrobo_KonfigStrom)
        Me.Panel3.Controls.Add(Me.TrackBarKonfigStrom)
        Me.Panel3.Controls.Add(Me.txtStrobo_KonfigStrom)
        Me.Panel3.Location = New System.Drawing.Point(3, 69)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(382, 67)
        Me.Panel3.TabIndex = 1
        '
        'PictBright
        '
        Me.PictBright.BackColor = System.Drawing.Color.Transparent
        Me.PictBright.Image = CType(resources.GetObject("PictBright.Image"),System.Drawing.Image)
        Me.PictBright.Location = New System.Drawing.Point(19, 30)
        Me.PictBright.Name = "PictBright"
        Me.PictBright.Size = New System.Drawing.Size(31, 34)
        Me.PictBright.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictBright.TabIndex = 20
        Me.PictBright.TabStop = false
        '
        'lblStrobo_KonfigStrom
        '
        Me.lblStrobo_KonfigStrom.AutoSize = true
        Me.lblStrobo_KonfigStrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblStrobo_KonfigStrom.Location = New System.Drawing.Point(16, 9)
        Me.lblStrobo_KonfigStrom.Name = "lblStrobo_KonfigStrom"
        Me.lblStrobo_KonfigStrom.Size = New System.Drawing.Size(178, 16)
        Me.lblStrobo_KonfigStrom.TabIndex = 15
        Me.lblStrobo_KonfigStrom.Text = "vorgegebener Stromwert"
        '
        'TrackBarKonfigStrom
        '
        Me.TrackBarKonfigStrom.Location = New System.Drawing.Point(71, 28)
        Me.TrackBarKonfigStrom.Name = "TrackBarKonfigStrom"
        Me.TrackBarKonfigStrom.Size = New System.Drawing.Size(216, 45)
        Me.TrackBarKonfigStrom.TabIndex = 19
        Me.TrackBarKonfigStrom.TickFrequency = 0
        Me.TrackBarKonfigStrom.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'txtStrobo_KonfigStrom
        '
        Me.txtStrobo_KonfigStrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.txtStrobo_KonfigStrom.Location = New System.Drawing.Point(293, 42)
        Me.txtStrobo_KonfigStrom.Name = "txtStrobo_KonfigStrom"
        Me.txtStrobo_KonfigStrom.ReadOnly = true
        Me.txtStrobo_KonfigStrom.Size = New System.Drawing.Size(64, 22)
        Me.txtStrobo_KonfigStrom.TabIndex = 16
        Me.txtStrobo_KonfigStrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.lblStrobo_KonfigAutoMan)
        Me.Panel2.Controls.Add(Me.lblMan)
        Me.Panel2.Controls.Add(Me.radManual)
        Me.Panel2.Controls.Add(Me.lblAuto)
        Me.Panel2.Controls.Add(Me.radAuto)
        Me.Panel2.Location = New System.Drawing.Point(3, 19)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(382, 44)
        Me.Panel2.TabIndex = 0
        '
        'lblStrobo_KonfigAutoMan
        '
        Me.lblStrobo_KonfigAutoMan.AutoSize = true
        Me.lblStrobo_KonfigAutoMan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblStrobo_KonfigAutoMan.Location = New System.Drawing.Point(16, 17)
        Me.lblStrobo_KonfigAutoMan.Name = "lblStrobo_KonfigAutoMan"
        Me.lblStrobo_KonfigAutoMan.Size = New System.Drawing.Size(156, 16)
        Me.lblStrobo_KonfigAutoMan.TabIndex = 15
        Me.lblStrobo_KonfigAutoMan.Text = "vorgegebener Modus"
        '
        'lblMan
        '
        Me.lblMan.AutoSize = true
        Me.lblMan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblMan.Location = New System.Drawing.Point(320, 17)
        Me.lblMan.Name = "lblMan"
        Me.lblMan.Size = New System.Drawing.Size(37, 16)
        Me.lblMan.TabIndex = 14
        Me.lblMan.Text = "Man"
        '
        'radManual
        '
        Me.radManual.AutoSize = true
        Me.radManual.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.radManual.Location = New System.Drawing.Point(293, 19)
        Me.radManual.Name = "radManual"
        Me.radManual.Size = New System.Drawing.Size(14, 13)
        Me.radManual.TabIndex = 1
        Me.radManual.UseVisualStyleBackColor = true
        '
        'lblAuto
        '
        Me.lblAuto.AutoSize = true
        Me.lblAuto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblAuto.Location = New System.Drawing.Point(189, 17)
        Me.lblAuto.Name = "lblAuto"
        Me.lblAuto.Size = New System.Drawing.Size(39, 16)
        Me.lblAuto.TabIndex = 13
        Me.lblAuto.Text = "Auto"
        '
        'radAuto
        '
        Me.radAuto.AutoSize = true
        Me.radAuto.Checked = true
        Me.radAuto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.radAuto.Location = New System.Drawing.Point(243, 19)
        Me.radAuto.Name = "radAuto"
        Me.radAuto.Size = New System.Drawing.Size(14, 13)
        Me.radAuto.TabIndex = 0
        Me.radAuto.TabStop = true
        Me.radAuto.UseVisualStyleBackColor = true
        '
        'UserStroboConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Name = "UserStroboConfig"
        Me.Size = New System.Drawing.Size(900, 307)
        Me.Panel1.ResumeLayout(false)
        Me.Panel9.ResumeLayout(false)
        Me.Panel9.PerformLayout
        Me.PnlAutoMan.ResumeLayout(false)
        Me.PnlAutoMan.PerformLayout
        Me.Panel8.ResumeLayout(false)
        Me.Panel8.PerformLayout
        Me.Panel7.ResumeLayout(false)
        Me.Panel7.PerformLayout
        CType(Me.TrackBarKonfigSchaerfe,System.ComponentModel.ISupportInitialize).EndInit
        Me.Panel6.ResumeLayout(false)
        Me.Panel6.PerformLayout
        CType(Me.TrackBarFreezePos,System.ComponentModel.ISupportInitialize).EndInit
        Me.Panel5.ResumeLayout(false)
        Me.Panel5.PerformLayout
        CType(Me.PictSlomo,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PictFreeze,System.ComponentModel.ISupportInitialize).EndInit
        Me.Panel4.ResumeLayout(false)
        Me.Panel4.PerformLayout
        Me.Panel3.ResumeLayout(false)
        Me.Panel3.PerformLayout
        CType(Me.PictBright,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.TrackBarKonfigStrom,System.ComponentModel.ISupportInitialize).EndInit
        Me.Panel2.ResumeLayout(false)
        Me.Panel2.PerformLayout
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblAuto As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents lblStrobo_KonfigModus As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents txtStrobo_KonfigManFrequenz As System.Windows.Forms.TextBox
    Friend WithEvents lblStrobo_KonfigManFrequenz As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtStrobo_KonfigStrom As System.Windows.Forms.TextBox
    Friend WithEvents lblStrobo_KonfigStrom As System.Windows.Forms.Label
    Friend WithEvents lblStrobo_KonfigAutoMan As System.Windows.Forms.Label
    Friend WithEvents lblMan As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents txtStrobo_KonfigFreezePos As System.Windows.Forms.TextBox
    Friend WithEvents lblStrobo_KonfigFreezePos As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents txtStrobo_KonfigSchaerfe As System.Windows.Forms.TextBox
    Friend WithEvents lblStrobo_KonfigSchaerfe As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents txtStrobo_KonfigMaxVerz As System.Windows.Forms.TextBox
    Friend WithEvents lblStrobo_KonfigMaxVerz As System.Windows.Forms.Label
    Friend WithEvents txtStrobo_KonfigVerz As System.Windows.Forms.TextBox
    Friend WithEvents lblStrobo_KonfigVerz As System.Windows.Forms.Label
    Friend WithEvents txtStrobo_KonfigMinVerz As System.Windows.Forms.TextBox
    Friend WithEvents lblStrobo_KonfigMinVerz As System.Windows.Forms.Label
    Public WithEvents btnStrobo_KonfigSave As System.Windows.Forms.Button
    Friend WithEvents btnStrobo_KonfigConfigCancel As System.Windows.Forms.Button
    Friend WithEvents TrackBarKonfigStrom As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBarFreezePos As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBarKonfigSchaerfe As System.Windows.Forms.TrackBar
    Friend WithEvents btnStrobo_KonfigWerkseinstellung As System.Windows.Forms.Button
    Friend WithEvents PnlAutoMan As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents radManual As System.Windows.Forms.RadioButton
    Friend WithEvents radAuto As System.Windows.Forms.RadioButton
    Friend WithEvents PictBright As System.Windows.Forms.PictureBox
    Friend WithEvents radFreeze As System.Windows.Forms.RadioButton
    Friend WithEvents radSlomo As System.Windows.Forms.RadioButton
    Friend WithEvents PictFreeze As System.Windows.Forms.PictureBox
    Friend WithEvents PictSlomo As System.Windows.Forms.PictureBox
    Friend WithEvents lblStrobo_KonfigVerz_Info As System.Windows.Forms.Label
    Friend WithEvents lblStrobo_KonfigMinVerz_Info As System.Windows.Forms.Label
    Friend WithEvents lblStrobo_KonfigMaxVerz_Info As System.Windows.Forms.Label
    Friend WithEvents lblStrobo_KonfigManFrequenz_Info As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Cmb_StartVideo As System.Windows.Forms.ComboBox
    Friend WithEvents lblStrobo_StartVideo As System.Windows.Forms.Label
    Friend WithEvents Cmb_StartLive As System.Windows.Forms.ComboBox
    Friend WithEvents lblStrobo_StartLivebild As System.Windows.Forms.Label

End Class
