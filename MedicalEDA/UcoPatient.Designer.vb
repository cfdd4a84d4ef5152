<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcoPatient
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UcoPatient))
        Me.tlsLeftMenu = New System.Windows.Forms.ToolStrip
        Me.btn_ViewEdit = New System.Windows.Forms.ToolStripButton
        Me.btn_Neu = New System.Windows.Forms.ToolStripButton
        Me.btn_edit = New System.Windows.Forms.ToolStripButton
        Me.btn_save = New System.Windows.Forms.ToolStripButton
        Me.btn_Delete = New System.Windows.Forms.ToolStripButton
        Me.btn_Cancel_Load = New System.Windows.Forms.ToolStripButton
        Me.btn_Close = New System.Windows.Forms.ToolStripButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.R_Geschl_W = New System.Windows.Forms.RadioButton
        Me.R_Geschl_M = New System.Windows.Forms.RadioButton
        Me.pic_Patient = New System.Windows.Forms.PictureBox
        Me.btn_nnummer = New System.Windows.Forms.Button
        Me.txt_svnr = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txt_email = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txt_mobil = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txt_fax = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txt_tel2 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txt_tel = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txt_staat = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txt_ort = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txt_plz = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txt_strasse = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txt_geschlecht = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txt_gebdatum = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txt_Titel = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txt_vorname = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txt_Nachname = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lbl_Patient = New System.Windows.Forms.Label
        Me.txt_Patient = New System.Windows.Forms.TextBox
        Me.M_ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.V_ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.tlsLeftMenu.SuspendLayout()
        CType(Me.pic_Patient, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tlsLeftMenu
        '
        Me.tlsLeftMenu.BackColor = System.Drawing.SystemColors.Control
        Me.tlsLeftMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tlsLeftMenu.Dock = System.Windows.Forms.DockStyle.Left
        Me.tlsLeftMenu.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tlsLeftMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tlsLeftMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tlsLeftMenu.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.tlsLeftMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ViewEdit, Me.btn_Neu, Me.btn_edit, Me.btn_save, Me.btn_Delete, Me.btn_Cancel_Load, Me.btn_Close})
        Me.tlsLeftMenu.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.tlsLeftMenu.Location = New System.Drawing.Point(0, 0)
        Me.tlsLeftMenu.Name = "tlsLeftMenu"
        Me.tlsLeftMenu.Size = New System.Drawing.Size(92, 561)
        Me.tlsLeftMenu.TabIndex = 17
        Me.tlsLeftMenu.TabStop = True
        Me.tlsLeftMenu.Text = "ToolStrip1"
        '
        'btn_ViewEdit
        '
        Me.btn_ViewEdit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_ViewEdit.Image = CType(resources.GetObject("btn_ViewEdit.Image"), System.Drawing.Image)
        Me.btn_ViewEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ViewEdit.Name = "btn_ViewEdit"
        Me.btn_ViewEdit.Size = New System.Drawing.Size(89, 45)
        Me.btn_ViewEdit.Text = "Viewer"
        Me.btn_ViewEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btn_ViewEdit.ToolTipText = "Viewer"
        '
        'btn_Neu
        '
        Me.btn_Neu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_Neu.Image = CType(resources.GetObject("btn_Neu.Image"), System.Drawing.Image)
        Me.btn_Neu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Neu.Name = "btn_Neu"
        Me.btn_Neu.Size = New System.Drawing.Size(89, 45)
        Me.btn_Neu.Text = "Neuer Patient"
        Me.btn_Neu.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btn_edit
        '
        Me.btn_edit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_edit.Image = CType(resources.GetObject("btn_edit.Image"), System.Drawing.Image)
        Me.btn_edit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_edit.Name = "btn_edit"
        Me.btn_edit.Size = New System.Drawing.Size(89, 45)
        Me.btn_edit.Text = "Bearbeiten"
        Me.btn_edit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_edit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btn_save
        '
        Me.btn_save.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_save.Image = CType(resources.GetObject("btn_save.Image"), System.Drawing.Image)
        Me.btn_save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_save.Name = "btn_save"
        Me.btn_save.Size = New System.Drawing.Size(89, 45)
        Me.btn_save.Text = "Speichern"
        Me.btn_save.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btn_Delete
        '
        Me.btn_Delete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_Delete.Image = CType(resources.GetObject("btn_Delete.Image"), System.Drawing.Image)
        Me.btn_Delete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Delete.Name = "btn_Delete"
        Me.btn_Delete.Size = New System.Drawing.Size(89, 45)
        Me.btn_Delete.Text = "Löschen"
        Me.btn_Delete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btn_Delete.ToolTipText = "Ausgewählte Bilder löschen"
        '
        'btn_Cancel_Load
        '
        Me.btn_Cancel_Load.ForeColor = System.Drawing.Color.Black
        Me.btn_Cancel_Load.Image = CType(resources.GetObject("btn_Cancel_Load.Image"), System.Drawing.Image)
        Me.btn_Cancel_Load.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_Cancel_Load.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Cancel_Load.Name = "btn_Cancel_Load"
        Me.btn_Cancel_Load.Size = New System.Drawing.Size(89, 53)
        Me.btn_Cancel_Load.Text = "Abbruch"
        Me.btn_Cancel_Load.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btn_Cancel_Load.ToolTipText = "Bilderladen abbrechen"
        Me.btn_Cancel_Load.Visible = False
        '
        'btn_Close
        '
        Me.btn_Close.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_Close.Image = CType(resources.GetObject("btn_Close.Image"), System.Drawing.Image)
        Me.btn_Close.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_Close.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(89, 53)
        Me.btn_Close.Text = "Beenden"
        Me.btn_Close.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'R_Geschl_W
        '
        Me.R_Geschl_W.Image = CType(resources.GetObject("R_Geschl_W.Image"), System.Drawing.Image)
        Me.R_Geschl_W.Location = New System.Drawing.Point(374, 26)
        Me.R_Geschl_W.Name = "R_Geschl_W"
        Me.R_Geschl_W.Size = New System.Drawing.Size(37, 30)
        Me.R_Geschl_W.TabIndex = 70
        Me.R_Geschl_W.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.R_Geschl_W.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.R_Geschl_W.UseVisualStyleBackColor = True
        '
        'R_Geschl_M
        '
        Me.R_Geschl_M.Checked = True
        Me.R_Geschl_M.Image = CType(resources.GetObject("R_Geschl_M.Image"), System.Drawing.Image)
        Me.R_Geschl_M.Location = New System.Drawing.Point(331, 26)
        Me.R_Geschl_M.Name = "R_Geschl_M"
        Me.R_Geschl_M.Size = New System.Drawing.Size(37, 30)
        Me.R_Geschl_M.TabIndex = 69
        Me.R_Geschl_M.TabStop = True
        Me.R_Geschl_M.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.R_Geschl_M.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.R_Geschl_M.UseVisualStyleBackColor = True
        '
        'pic_Patient
        '
        Me.pic_Patient.Location = New System.Drawing.Point(445, 12)
        Me.pic_Patient.Name = "pic_Patient"
        Me.pic_Patient.Size = New System.Drawing.Size(127, 103)
        Me.pic_Patient.TabIndex = 68
        Me.pic_Patient.TabStop = False
        '
        'btn_nnummer
        '
        Me.btn_nnummer.Location = New System.Drawing.Point(245, 35)
        Me.btn_nnummer.Name = "btn_nnummer"
        Me.btn_nnummer.Size = New System.Drawing.Size(28, 21)
        Me.btn_nnummer.TabIndex = 67
        Me.btn_nnummer.Text = "..."
        Me.btn_nnummer.UseVisualStyleBackColor = True
        Me.btn_nnummer.Visible = False
        '
        'txt_svnr
        '
        Me.txt_svnr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_svnr.Location = New System.Drawing.Point(445, 145)
        Me.txt_svnr.MaxLength = 15
        Me.txt_svnr.Name = "txt_svnr"
        Me.txt_svnr.Size = New System.Drawing.Size(125, 22)
        Me.txt_svnr.TabIndex = 44
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(442, 124)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(77, 16)
        Me.Label15.TabIndex = 66
        Me.Label15.Text = "SVNummer"
        '
        'txt_email
        '
        Me.txt_email.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_email.Location = New System.Drawing.Point(290, 404)
        Me.txt_email.MaxLength = 50
        Me.txt_email.Name = "txt_email"
        Me.txt_email.Size = New System.Drawing.Size(217, 22)
        Me.txt_email.TabIndex = 57
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(287, 385)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(46, 16)
        Me.Label14.TabIndex = 65
        Me.Label14.Text = "E-Mail"
        '
        'txt_mobil
        '
        Me.txt_mobil.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_mobil.Location = New System.Drawing.Point(128, 404)
        Me.txt_mobil.MaxLength = 31
        Me.txt_mobil.Name = "txt_mobil"
        Me.txt_mobil.Size = New System.Drawing.Size(156, 22)
        Me.txt_mobil.TabIndex = 56
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(125, 385)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(48, 16)
        Me.Label13.TabIndex = 64
        Me.Label13.Text = "Handy"
        '
        'txt_fax
        '
        Me.txt_fax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_fax.Location = New System.Drawing.Point(445, 339)
        Me.txt_fax.MaxLength = 31
        Me.txt_fax.Name = "txt_fax"
        Me.txt_fax.Size = New System.Drawing.Size(149, 22)
        Me.txt_fax.TabIndex = 54
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(442, 320)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(30, 16)
        Me.Label12.TabIndex = 63
        Me.Label12.Text = "Fax"
        '
        'txt_tel2
        '
        Me.txt_tel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_tel2.Location = New System.Drawing.Point(290, 339)
        Me.txt_tel2.MaxLength = 31
        Me.txt_tel2.Name = "txt_tel2"
        Me.txt_tel2.Size = New System.Drawing.Size(149, 22)
        Me.txt_tel2.TabIndex = 53
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(287, 320)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(61, 16)
        Me.Label11.TabIndex = 62
        Me.Label11.Text = "Telefon2"
        '
        'txt_tel
        '
        Me.txt_tel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_tel.Location = New System.Drawing.Point(128, 339)
        Me.txt_tel.MaxLength = 31
        Me.txt_tel.Name = "txt_tel"
        Me.txt_tel.Size = New System.Drawing.Size(156, 22)
        Me.txt_tel.TabIndex = 51
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(125, 320)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(54, 16)
        Me.Label10.TabIndex = 61
        Me.Label10.Text = "Telefon"
        '
        'txt_staat
        '
        Me.txt_staat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_staat.Location = New System.Drawing.Point(445, 276)
        Me.txt_staat.MaxLength = 4
        Me.txt_staat.Name = "txt_staat"
        Me.txt_staat.Size = New System.Drawing.Size(62, 22)
        Me.txt_staat.TabIndex = 50
        Me.txt_staat.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(440, 257)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 16)
        Me.Label9.TabIndex = 60
        Me.Label9.Text = "Staat"
        Me.Label9.Visible = False
        '
        'txt_ort
        '
        Me.txt_ort.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_ort.Location = New System.Drawing.Point(209, 276)
        Me.txt_ort.MaxLength = 33
        Me.txt_ort.Name = "txt_ort"
        Me.txt_ort.Size = New System.Drawing.Size(230, 22)
        Me.txt_ort.TabIndex = 49
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(206, 257)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(25, 16)
        Me.Label8.TabIndex = 59
        Me.Label8.Text = "Ort"
        '
        'txt_plz
        '
        Me.txt_plz.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_plz.Location = New System.Drawing.Point(128, 276)
        Me.txt_plz.MaxLength = 8
        Me.txt_plz.Name = "txt_plz"
        Me.txt_plz.Size = New System.Drawing.Size(75, 22)
        Me.txt_plz.TabIndex = 47
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(125, 257)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 16)
        Me.Label7.TabIndex = 58
        Me.Label7.Text = "Postleitzahl"
        '
        'txt_strasse
        '
        Me.txt_strasse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_strasse.Location = New System.Drawing.Point(128, 206)
        Me.txt_strasse.MaxLength = 31
        Me.txt_strasse.Name = "txt_strasse"
        Me.txt_strasse.Size = New System.Drawing.Size(311, 22)
        Me.txt_strasse.TabIndex = 46
        '
        'Label6
        '
        Me.Label6.AllowDrop = True
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(125, 187)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 16)
        Me.Label6.TabIndex = 55
        Me.Label6.Text = "Strasse"
        '
        'txt_geschlecht
        '
        Me.txt_geschlecht.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_geschlecht.FormattingEnabled = True
        Me.txt_geschlecht.Items.AddRange(New Object() {"W", "M"})
        Me.txt_geschlecht.Location = New System.Drawing.Point(417, 26)
        Me.txt_geschlecht.Name = "txt_geschlecht"
        Me.txt_geschlecht.Size = New System.Drawing.Size(27, 24)
        Me.txt_geschlecht.TabIndex = 37
        Me.txt_geschlecht.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(328, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(85, 16)
        Me.Label5.TabIndex = 52
        Me.Label5.Text = "Geschlecht"
        '
        'txt_gebdatum
        '
        Me.txt_gebdatum.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_gebdatum.Location = New System.Drawing.Point(333, 145)
        Me.txt_gebdatum.Name = "txt_gebdatum"
        Me.txt_gebdatum.Size = New System.Drawing.Size(103, 22)
        Me.txt_gebdatum.TabIndex = 43
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(330, 124)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 16)
        Me.Label4.TabIndex = 48
        Me.Label4.Text = "Geburtsdatum"
        '
        'txt_Titel
        '
        Me.txt_Titel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Titel.Location = New System.Drawing.Point(333, 87)
        Me.txt_Titel.MaxLength = 16
        Me.txt_Titel.Name = "txt_Titel"
        Me.txt_Titel.Size = New System.Drawing.Size(106, 22)
        Me.txt_Titel.TabIndex = 40
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(330, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 16)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "Titel"
        '
        'txt_vorname
        '
        Me.txt_vorname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_vorname.Location = New System.Drawing.Point(128, 145)
        Me.txt_vorname.MaxLength = 31
        Me.txt_vorname.Name = "txt_vorname"
        Me.txt_vorname.Size = New System.Drawing.Size(199, 22)
        Me.txt_vorname.TabIndex = 41
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(125, 124)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 16)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "Vorname"
        '
        'txt_Nachname
        '
        Me.txt_Nachname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Nachname.Location = New System.Drawing.Point(128, 87)
        Me.txt_Nachname.MaxLength = 31
        Me.txt_Nachname.Name = "txt_Nachname"
        Me.txt_Nachname.Size = New System.Drawing.Size(199, 22)
        Me.txt_Nachname.TabIndex = 38
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(125, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 16)
        Me.Label1.TabIndex = 39
        Me.Label1.Text = "Nachname"
        '
        'lbl_Patient
        '
        Me.lbl_Patient.AutoSize = True
        Me.lbl_Patient.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Patient.Location = New System.Drawing.Point(125, 19)
        Me.lbl_Patient.Name = "lbl_Patient"
        Me.lbl_Patient.Size = New System.Drawing.Size(92, 16)
        Me.lbl_Patient.TabIndex = 36
        Me.lbl_Patient.Text = "Pat.Nummer"
        '
        'txt_Patient
        '
        Me.txt_Patient.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Patient.Location = New System.Drawing.Point(128, 35)
        Me.txt_Patient.Name = "txt_Patient"
        Me.txt_Patient.Size = New System.Drawing.Size(114, 22)
        Me.txt_Patient.TabIndex = 35
        '
        'M_ImageList1
        '
        Me.M_ImageList1.ImageStream = CType(resources.GetObject("M_ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.M_ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.M_ImageList1.Images.SetKeyName(0, "magnifying_glass_32.png")
        Me.M_ImageList1.Images.SetKeyName(1, "patient_32.png")
        Me.M_ImageList1.Images.SetKeyName(2, "edit_32.png")
        Me.M_ImageList1.Images.SetKeyName(3, "floppy_disk_32.png")
        Me.M_ImageList1.Images.SetKeyName(4, "delete2_32.png")
        Me.M_ImageList1.Images.SetKeyName(5, "hand_stop_32.png")
        Me.M_ImageList1.Images.SetKeyName(6, "exit_32.png")
        '
        'V_ImageList1
        '
        Me.V_ImageList1.ImageStream = CType(resources.GetObject("V_ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.V_ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.V_ImageList1.Images.SetKeyName(0, "magnifying_glass_32.png")
        Me.V_ImageList1.Images.SetKeyName(1, "patient_32.png")
        Me.V_ImageList1.Images.SetKeyName(2, "edit_32.png")
        Me.V_ImageList1.Images.SetKeyName(3, "floppy_disk_32.png")
        Me.V_ImageList1.Images.SetKeyName(4, "delete2_32.png")
        Me.V_ImageList1.Images.SetKeyName(5, "hand_stop_32.png")
        Me.V_ImageList1.Images.SetKeyName(6, "exit_32.png")
        '
        'UcoPatient
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.R_Geschl_W)
        Me.Controls.Add(Me.R_Geschl_M)
        Me.Controls.Add(Me.pic_Patient)
        Me.Controls.Add(Me.btn_nnummer)
        Me.Controls.Add(Me.txt_svnr)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txt_email)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txt_mobil)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txt_fax)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txt_tel2)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txt_tel)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txt_staat)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txt_ort)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txt_plz)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txt_strasse)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txt_geschlecht)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txt_gebdatum)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txt_Titel)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txt_vorname)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt_Nachname)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbl_Patient)
        Me.Controls.Add(Me.txt_Patient)
        Me.Controls.Add(Me.tlsLeftMenu)
        Me.Name = "UcoPatient"
        Me.Size = New System.Drawing.Size(605, 561)
        Me.tlsLeftMenu.ResumeLayout(False)
        Me.tlsLeftMenu.PerformLayout()
        CType(Me.pic_Patient, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tlsLeftMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_ViewEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_Neu As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_edit As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_save As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_Delete As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_Cancel_Load As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_Close As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents R_Geschl_W As System.Windows.Forms.RadioButton
    Friend WithEvents R_Geschl_M As System.Windows.Forms.RadioButton
    Friend WithEvents pic_Patient As System.Windows.Forms.PictureBox
    Friend WithEvents btn_nnummer As System.Windows.Forms.Button
    Friend WithEvents txt_svnr As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txt_email As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txt_mobil As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txt_fax As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txt_tel2 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txt_tel As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txt_staat As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txt_ort As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txt_plz As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_strasse As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt_geschlecht As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_gebdatum As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_Titel As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_vorname As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_Nachname As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Patient As System.Windows.Forms.Label
    Friend WithEvents txt_Patient As System.Windows.Forms.TextBox
    Friend WithEvents M_ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents V_ImageList1 As System.Windows.Forms.ImageList

End Class
