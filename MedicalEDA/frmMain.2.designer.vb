<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.tlsTopMenu = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.btn_Tab_Patient = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_Menu_1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_Menu_2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_Menu_3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_Menu_4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_Menu_5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_Menu_6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_Menu_7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_Menu_8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_Menu_9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_Menu_10 = New System.Windows.Forms.ToolStripButton()
        Me.btn_Menu_11 = New System.Windows.Forms.ToolStripButton()
        Me.btn_Menu_12 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.splContainer = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DruckenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerschiebenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZuPatientToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZuBeispieleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BildsucheToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackupToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestoreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BeendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BearbeitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlsPatientenbildVerwendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PatientenbildEntfernenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PatientLoschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EinstellungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LizenzToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me._PatientData = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._StatusPath = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._Lizenz = New System.Windows.Forms.ToolStripStatusLabel()
        Me.M_ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.V_ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Tim_Signalcheck = New System.Windows.Forms.Timer(Me.components)
        Me.tlsTopMenu.SuspendLayout()
        CType(Me.splContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splContainer.Panel2.SuspendLayout()
        Me.splContainer.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlsTopMenu
        '
        Me.tlsTopMenu.AllowDrop = True
        Me.tlsTopMenu.BackColor = System.Drawing.SystemColors.Control
        Me.tlsTopMenu.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tlsTopMenu.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tlsTopMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.btn_Tab_Patient, Me.ToolStripSeparator11, Me.btn_Menu_1, Me.ToolStripSeparator2, Me.btn_Menu_2, Me.ToolStripSeparator3, Me.btn_Menu_3, Me.ToolStripSeparator4, Me.btn_Menu_4, Me.ToolStripSeparator5, Me.btn_Menu_5, Me.ToolStripSeparator6, Me.btn_Menu_6, Me.ToolStripSeparator7, Me.btn_Menu_7, Me.ToolStripSeparator8, Me.btn_Menu_8, Me.ToolStripSeparator9, Me.btn_Menu_9, Me.ToolStripSeparator10, Me.btn_Menu_10, Me.btn_Menu_11, Me.btn_Menu_12, Me.ToolStripButton1})
        Me.tlsTopMenu.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.tlsTopMenu.Location = New System.Drawing.Point(0, 25)
        Me.tlsTopMenu.Name = "tlsTopMenu"
        Me.tlsTopMenu.Size = New System.Drawing.Size(910, 34)
        Me.tlsTopMenu.TabIndex = 11
        Me.tlsTopMenu.Text = "ToolStrip2"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.AutoSize = False
        Me.ToolStripLabel1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(90, 19)
        Me.ToolStripLabel1.Text = " "
        '
        'btn_Tab_Patient
        '
        Me.btn_Tab_Patient.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Tab_Patient.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_Tab_Patient.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Tab_Patient.Margin = New System.Windows.Forms.Padding(0, 5, 0, 2)
        Me.btn_Tab_Patient.Name = "btn_Tab_Patient"
        Me.btn_Tab_Patient.Size = New System.Drawing.Size(81, 25)
        Me.btn_Tab_Patient.Text = "Patient   "
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Margin = New System.Windows.Forms.Padding(0, 7, 0, 0)
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 23)
        '
        'btn_Menu_1
        '
        Me.btn_Menu_1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btn_Menu_1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Menu_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_Menu_1.Image = CType(resources.GetObject("btn_Menu_1.Image"), System.Drawing.Image)
        Me.btn_Menu_1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Menu_1.Margin = New System.Windows.Forms.Padding(0, 7, 0, 2)
        Me.btn_Menu_1.Name = "btn_Menu_1"
        Me.btn_Menu_1.Size = New System.Drawing.Size(23, 25)
        Me.btn_Menu_1.Text = "1"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Margin = New System.Windows.Forms.Padding(0, 7, 0, 0)
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 23)
        '
        'btn_Menu_2
        '
        Me.btn_Menu_2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btn_Menu_2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Menu_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_Menu_2.Image = CType(resources.GetObject("btn_Menu_2.Image"), System.Drawing.Image)
        Me.btn_Menu_2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Menu_2.Margin = New System.Windows.Forms.Padding(0, 7, 0, 2)
        Me.btn_Menu_2.Name = "btn_Menu_2"
        Me.btn_Menu_2.Size = New System.Drawing.Size(23, 25)
        Me.btn_Menu_2.Text = "2"
        Me.btn_Menu_2.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Margin = New System.Windows.Forms.Padding(0, 7, 0, 0)
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 23)
        '
        'btn_Menu_3
        '
        Me.btn_Menu_3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btn_Menu_3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Menu_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_Menu_3.Image = CType(resources.GetObject("btn_Menu_3.Image"), System.Drawing.Image)
        Me.btn_Menu_3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Menu_3.Margin = New System.Windows.Forms.Padding(0, 7, 0, 2)
        Me.btn_Menu_3.Name = "btn_Menu_3"
        Me.btn_Menu_3.Size = New System.Drawing.Size(23, 25)
        Me.btn_Menu_3.Text = "3"
        Me.btn_Menu_3.Visible = False
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Margin = New System.Windows.Forms.Padding(0, 7, 0, 0)
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 23)
        '
        'btn_Menu_4
        '
        Me.btn_Menu_4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btn_Menu_4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Menu_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_Menu_4.Image = CType(resources.GetObject("btn_Menu_4.Image"), System.Drawing.Image)
        Me.btn_Menu_4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Menu_4.Margin = New System.Windows.Forms.Padding(0, 7, 0, 2)
        Me.btn_Menu_4.Name = "btn_Menu_4"
        Me.btn_Menu_4.Size = New System.Drawing.Size(23, 25)
        Me.btn_Menu_4.Text = "4"
        Me.btn_Menu_4.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Margin = New System.Windows.Forms.Padding(0, 7, 0, 0)
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 23)
        '
        'btn_Menu_5
        '
        Me.btn_Menu_5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btn_Menu_5.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Menu_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_Menu_5.Image = CType(resources.GetObject("btn_Menu_5.Image"), System.Drawing.Image)
        Me.btn_Menu_5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Menu_5.Margin = New System.Windows.Forms.Padding(0, 7, 0, 2)
        Me.btn_Menu_5.Name = "btn_Menu_5"
        Me.btn_Menu_5.Size = New System.Drawing.Size(23, 25)
        Me.btn_Menu_5.Text = "5"
        Me.btn_Menu_5.Visible = False
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Margin = New System.Windows.Forms.Padding(0, 7, 0, 0)
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 23)
        '
        'btn_Menu_6
        '
        Me.btn_Menu_6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btn_Menu_6.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Menu_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_Menu_6.Image = CType(resources.GetObject("btn_Menu_6.Image"), System.Drawing.Image)
        Me.btn_Menu_6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Menu_6.Margin = New System.Windows.Forms.Padding(0, 7, 0, 2)
        Me.btn_Menu_6.Name = "btn_Menu_6"
        Me.btn_Menu_6.Size = New System.Drawing.Size(23, 25)
        Me.btn_Menu_6.Text = "6"
        Me.btn_Menu_6.Visible = False
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Margin = New System.Windows.Forms.Padding(0, 7, 0, 0)
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 23)
        '
        'btn_Menu_7
        '
        Me.btn_Menu_7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btn_Menu_7.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Menu_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_Menu_7.Image = CType(resources.GetObject("btn_Menu_7.Image"), System.Drawing.Image)
        Me.btn_Menu_7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Menu_7.Margin = New System.Windows.Forms.Padding(0, 7, 0, 2)
        Me.btn_Menu_7.Name = "btn_Menu_7"
        Me.btn_Menu_7.Size = New System.Drawing.Size(23, 25)
        Me.btn_Menu_7.Text = "7"
        Me.btn_Menu_7.Visible = False
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Margin = New System.Windows.Forms.Padding(0, 7, 0, 0)
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 23)
        '
        'btn_Menu_8
        '
        Me.btn_Menu_8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btn_Menu_8.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Menu_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_Menu_8.Image = CType(resources.GetObject("btn_Menu_8.Image"), System.Drawing.Image)
        Me.btn_Menu_8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Menu_8.Margin = New System.Windows.Forms.Padding(0, 7, 0, 2)
        Me.btn_Menu_8.Name = "btn_Menu_8"
        Me.btn_Menu_8.Size = New System.Drawing.Size(23, 25)
        Me.btn_Menu_8.Text = "8"
        Me.btn_Menu_8.Visible = False
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Margin = New System.Windows.Forms.Padding(0, 7, 0, 0)
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 23)
        '
        'btn_Menu_9
        '
        Me.btn_Menu_9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btn_Menu_9.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Menu_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_Menu_9.Image = CType(resources.GetObject("btn_Menu_9.Image"), System.Drawing.Image)
        Me.btn_Menu_9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Menu_9.Margin = New System.Windows.Forms.Padding(0, 7, 0, 2)
        Me.btn_Menu_9.Name = "btn_Menu_9"
        Me.btn_Menu_9.Size = New System.Drawing.Size(23, 25)
        Me.btn_Menu_9.Text = "9"
        Me.btn_Menu_9.Visible = False
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Margin = New System.Windows.Forms.Padding(0, 7, 0, 0)
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 23)
        '
        'btn_Menu_10
        '
        Me.btn_Menu_10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btn_Menu_10.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Menu_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_Menu_10.Image = CType(resources.GetObject("btn_Menu_10.Image"), System.Drawing.Image)
        Me.btn_Menu_10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Menu_10.Margin = New System.Windows.Forms.Padding(0, 7, 0, 2)
        Me.btn_Menu_10.Name = "btn_Menu_10"
        Me.btn_Menu_10.Size = New System.Drawing.Size(32, 25)
        Me.btn_Menu_10.Text = "10"
        Me.btn_Menu_10.Visible = False
        '
        'btn_Menu_11
        '
        Me.btn_Menu_11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_Menu_11.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Menu_11.Image = CType(resources.GetObject("btn_Menu_11.Image"), System.Drawing.Image)
        Me.btn_Menu_11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Menu_11.Margin = New System.Windows.Forms.Padding(0, 5, 0, 2)
        Me.btn_Menu_11.Name = "btn_Menu_11"
        Me.btn_Menu_11.Size = New System.Drawing.Size(28, 28)
        Me.btn_Menu_11.Text = "DEMO"
        Me.btn_Menu_11.Visible = False
        '
        'btn_Menu_12
        '
        Me.btn_Menu_12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btn_Menu_12.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Menu_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_Menu_12.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Menu_12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Menu_12.Margin = New System.Windows.Forms.Padding(0, 7, 0, 2)
        Me.btn_Menu_12.Name = "btn_Menu_12"
        Me.btn_Menu_12.Size = New System.Drawing.Size(88, 25)
        Me.btn_Menu_12.Text = "Bildsuche"
        Me.btn_Menu_12.Visible = False
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(28, 28)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        Me.ToolStripButton1.Visible = False
        '
        'splContainer
        '
        Me.splContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splContainer.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.splContainer.Location = New System.Drawing.Point(0, 59)
        Me.splContainer.Name = "splContainer"
        '
        'splContainer.Panel1
        '
        Me.splContainer.Panel1.BackColor = System.Drawing.Color.Black
        '
        'splContainer.Panel2
        '
        Me.splContainer.Panel2.BackColor = System.Drawing.Color.Black
        Me.splContainer.Panel2.Controls.Add(Me.SplitContainer1)
        Me.splContainer.Size = New System.Drawing.Size(910, 508)
        Me.splContainer.SplitterDistance = 738
        Me.splContainer.TabIndex = 14
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(168, 508)
        Me.SplitContainer1.SplitterDistance = 158
        Me.SplitContainer1.TabIndex = 2
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer2.Size = New System.Drawing.Size(168, 346)
        Me.SplitContainer2.SplitterDistance = 145
        Me.SplitContainer2.TabIndex = 3
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DateiToolStripMenuItem, Me.BearbeitenToolStripMenuItem, Me.OptionenToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(910, 25)
        Me.MenuStrip1.TabIndex = 15
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'DateiToolStripMenuItem
        '
        Me.DateiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DruckenToolStripMenuItem, Me.ExportierenToolStripMenuItem, Me.VerschiebenToolStripMenuItem, Me.BildsucheToolStripMenuItem, Me.BackupToolStripMenuItem, Me.BeendenToolStripMenuItem})
        Me.DateiToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateiToolStripMenuItem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DateiToolStripMenuItem.Name = "DateiToolStripMenuItem"
        Me.DateiToolStripMenuItem.Size = New System.Drawing.Size(50, 21)
        Me.DateiToolStripMenuItem.Text = "&Datei"
        '
        'DruckenToolStripMenuItem
        '
        Me.DruckenToolStripMenuItem.Image = CType(resources.GetObject("DruckenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DruckenToolStripMenuItem.Name = "DruckenToolStripMenuItem"
        Me.DruckenToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.DruckenToolStripMenuItem.Text = "Drucken"
        Me.DruckenToolStripMenuItem.Visible = False
        '
        'ExportierenToolStripMenuItem
        '
        Me.ExportierenToolStripMenuItem.Image = CType(resources.GetObject("ExportierenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExportierenToolStripMenuItem.Name = "ExportierenToolStripMenuItem"
        Me.ExportierenToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.ExportierenToolStripMenuItem.Text = "Exportieren"
        '
        'VerschiebenToolStripMenuItem
        '
        Me.VerschiebenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem5, Me.ToolStripMenuItem6, Me.ToolStripMenuItem7, Me.ToolStripMenuItem8, Me.ToolStripMenuItem9, Me.ToolStripMenuItem10, Me.ToolStripMenuItem11, Me.ToolStripMenuItem12, Me.ToolStripMenuItem13, Me.ToolStripMenuItem14, Me.ZuPatientToolStripMenuItem, Me.ZuBeispieleToolStripMenuItem})
        Me.VerschiebenToolStripMenuItem.Name = "VerschiebenToolStripMenuItem"
        Me.VerschiebenToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.VerschiebenToolStripMenuItem.Text = "Verschieben"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(144, 22)
        Me.ToolStripMenuItem5.Text = " "
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(144, 22)
        Me.ToolStripMenuItem6.Text = " "
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(144, 22)
        Me.ToolStripMenuItem7.Text = " "
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(144, 22)
        Me.ToolStripMenuItem8.Text = " "
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(144, 22)
        Me.ToolStripMenuItem9.Text = " "
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(144, 22)
        Me.ToolStripMenuItem10.Text = " "
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(144, 22)
        Me.ToolStripMenuItem11.Text = " "
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(144, 22)
        Me.ToolStripMenuItem12.Text = " "
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(144, 22)
        Me.ToolStripMenuItem13.Text = " "
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(144, 22)
        Me.ToolStripMenuItem14.Text = " "
        '
        'ZuPatientToolStripMenuItem
        '
        Me.ZuPatientToolStripMenuItem.Name = "ZuPatientToolStripMenuItem"
        Me.ZuPatientToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.ZuPatientToolStripMenuItem.Text = "zu Patient"
        '
        'ZuBeispieleToolStripMenuItem
        '
        Me.ZuBeispieleToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem15, Me.ToolStripMenuItem16, Me.ToolStripMenuItem17, Me.ToolStripMenuItem18, Me.ToolStripMenuItem19, Me.ToolStripMenuItem20, Me.ToolStripMenuItem21, Me.ToolStripMenuItem22, Me.ToolStripMenuItem23, Me.ToolStripMenuItem24})
        Me.ZuBeispieleToolStripMenuItem.Name = "ZuBeispieleToolStripMenuItem"
        Me.ZuBeispieleToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.ZuBeispieleToolStripMenuItem.Text = "zu Beispiele"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(80, 22)
        Me.ToolStripMenuItem15.Text = " "
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(80, 22)
        Me.ToolStripMenuItem16.Text = " "
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(80, 22)
        Me.ToolStripMenuItem17.Text = " "
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(80, 22)
        Me.ToolStripMenuItem18.Text = " "
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(80, 22)
        Me.ToolStripMenuItem19.Text = " "
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(80, 22)
        Me.ToolStripMenuItem20.Text = " "
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(80, 22)
        Me.ToolStripMenuItem21.Text = " "
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(80, 22)
        Me.ToolStripMenuItem22.Text = " "
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(80, 22)
        Me.ToolStripMenuItem23.Text = " "
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(80, 22)
        Me.ToolStripMenuItem24.Text = " "
        '
        'BildsucheToolStripMenuItem
        '
        Me.BildsucheToolStripMenuItem.Name = "BildsucheToolStripMenuItem"
        Me.BildsucheToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.BildsucheToolStripMenuItem.Text = "Bildsuche"
        '
        'BackupToolStripMenuItem
        '
        Me.BackupToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BackupToolStripMenuItem1, Me.RestoreToolStripMenuItem})
        Me.BackupToolStripMenuItem.Name = "BackupToolStripMenuItem"
        Me.BackupToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.BackupToolStripMenuItem.Text = "Backup"
        '
        'BackupToolStripMenuItem1
        '
        Me.BackupToolStripMenuItem1.Name = "BackupToolStripMenuItem1"
        Me.BackupToolStripMenuItem1.Size = New System.Drawing.Size(121, 22)
        Me.BackupToolStripMenuItem1.Text = "Backup"
        '
        'RestoreToolStripMenuItem
        '
        Me.RestoreToolStripMenuItem.Name = "RestoreToolStripMenuItem"
        Me.RestoreToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.RestoreToolStripMenuItem.Text = "Restore"
        '
        'BeendenToolStripMenuItem
        '
        Me.BeendenToolStripMenuItem.Image = CType(resources.GetObject("BeendenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BeendenToolStripMenuItem.Name = "BeendenToolStripMenuItem"
        Me.BeendenToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.BeendenToolStripMenuItem.Text = "Beenden"
        '
        'BearbeitenToolStripMenuItem
        '
        Me.BearbeitenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlsPatientenbildVerwendenToolStripMenuItem, Me.PatientenbildEntfernenToolStripMenuItem, Me.PatientLoschenToolStripMenuItem})
        Me.BearbeitenToolStripMenuItem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BearbeitenToolStripMenuItem.Name = "BearbeitenToolStripMenuItem"
        Me.BearbeitenToolStripMenuItem.Size = New System.Drawing.Size(82, 21)
        Me.BearbeitenToolStripMenuItem.Text = "Bearbeiten"
        '
        'AlsPatientenbildVerwendenToolStripMenuItem
        '
        Me.AlsPatientenbildVerwendenToolStripMenuItem.Name = "AlsPatientenbildVerwendenToolStripMenuItem"
        Me.AlsPatientenbildVerwendenToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.AlsPatientenbildVerwendenToolStripMenuItem.Text = "Als Patientenbild verwenden"
        '
        'PatientenbildEntfernenToolStripMenuItem
        '
        Me.PatientenbildEntfernenToolStripMenuItem.Name = "PatientenbildEntfernenToolStripMenuItem"
        Me.PatientenbildEntfernenToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.PatientenbildEntfernenToolStripMenuItem.Text = "Patientenbild entfernen"
        '
        'PatientLoschenToolStripMenuItem
        '
        Me.PatientLoschenToolStripMenuItem.Name = "PatientLoschenToolStripMenuItem"
        Me.PatientLoschenToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.PatientLoschenToolStripMenuItem.Text = "Patient löschen"
        '
        'OptionenToolStripMenuItem
        '
        Me.OptionenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EinstellungToolStripMenuItem})
        Me.OptionenToolStripMenuItem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionenToolStripMenuItem.Name = "OptionenToolStripMenuItem"
        Me.OptionenToolStripMenuItem.Size = New System.Drawing.Size(74, 21)
        Me.OptionenToolStripMenuItem.Text = "&Optionen"
        '
        'EinstellungToolStripMenuItem
        '
        Me.EinstellungToolStripMenuItem.Image = CType(resources.GetObject("EinstellungToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EinstellungToolStripMenuItem.Name = "EinstellungToolStripMenuItem"
        Me.EinstellungToolStripMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.EinstellungToolStripMenuItem.Text = "Einstellung"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LizenzToolStripMenuItem, Me.InfoToolStripMenuItem})
        Me.ToolStripMenuItem1.ForeColor = System.Drawing.Color.Black
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(26, 21)
        Me.ToolStripMenuItem1.Text = "?"
        '
        'LizenzToolStripMenuItem
        '
        Me.LizenzToolStripMenuItem.Image = CType(resources.GetObject("LizenzToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LizenzToolStripMenuItem.Name = "LizenzToolStripMenuItem"
        Me.LizenzToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.LizenzToolStripMenuItem.Text = "Lizenz"
        '
        'InfoToolStripMenuItem
        '
        Me.InfoToolStripMenuItem.Name = "InfoToolStripMenuItem"
        Me.InfoToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.InfoToolStripMenuItem.Text = "Info"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._PatientData, Me.ToolStripStatusLabel1, Me._StatusPath, Me.ToolStripStatusLabel2, Me._Lizenz})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 567)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(910, 24)
        Me.StatusStrip1.TabIndex = 16
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        '_PatientData
        '
        Me._PatientData.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._PatientData.ForeColor = System.Drawing.SystemColors.ControlText
        Me._PatientData.Name = "_PatientData"
        Me._PatientData.Size = New System.Drawing.Size(24, 19)
        Me._PatientData.Text = "..."
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(22, 19)
        Me.ToolStripStatusLabel1.Text = "  |  "
        '
        '_StatusPath
        '
        Me._StatusPath.ForeColor = System.Drawing.SystemColors.ControlText
        Me._StatusPath.Name = "_StatusPath"
        Me._StatusPath.Size = New System.Drawing.Size(16, 19)
        Me._StatusPath.Text = "..."
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(22, 19)
        Me.ToolStripStatusLabel2.Text = "  |  "
        '
        '_Lizenz
        '
        Me._Lizenz.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Lizenz.Name = "_Lizenz"
        Me._Lizenz.Size = New System.Drawing.Size(16, 19)
        Me._Lizenz.Text = "..."
        '
        'M_ImageList1
        '
        Me.M_ImageList1.ImageStream = CType(resources.GetObject("M_ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.M_ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.M_ImageList1.Images.SetKeyName(0, "patient_32.png")
        Me.M_ImageList1.Images.SetKeyName(1, "exit_32.png")
        Me.M_ImageList1.Images.SetKeyName(2, "export_32.png")
        Me.M_ImageList1.Images.SetKeyName(3, "printer2_32.png")
        Me.M_ImageList1.Images.SetKeyName(4, "window_gear_32.png")
        Me.M_ImageList1.Images.SetKeyName(5, "keys_32.png")
        '
        'V_ImageList1
        '
        Me.V_ImageList1.ImageStream = CType(resources.GetObject("V_ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.V_ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.V_ImageList1.Images.SetKeyName(0, "patient_32.png")
        Me.V_ImageList1.Images.SetKeyName(1, "exit_32.png")
        Me.V_ImageList1.Images.SetKeyName(2, "export_32.png")
        Me.V_ImageList1.Images.SetKeyName(3, "printer2_32.png")
        Me.V_ImageList1.Images.SetKeyName(4, "window_gear_32.png")
        Me.V_ImageList1.Images.SetKeyName(5, "keys_32.png")
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(910, 591)
        Me.Controls.Add(Me.splContainer)
        Me.Controls.Add(Me.tlsTopMenu)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.Text = "Form1"
        Me.tlsTopMenu.ResumeLayout(False)
        Me.tlsTopMenu.PerformLayout()
        Me.splContainer.Panel2.ResumeLayout(False)
        CType(Me.splContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splContainer.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
