Partial Class frmConfig
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfig))
        Me.cmb_audiocodec = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.cmb_audiodevice = New System.Windows.Forms.ComboBox()
        Me.chk_audioaufnahme = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cmb_Videocompress = New System.Windows.Forms.ComboBox()
        Me.chk_Videogroessemaximieren_Video = New System.Windows.Forms.CheckBox()
        Me.btn_VidConfig_Video1 = New System.Windows.Forms.Button()
        Me.chk_Videoexternerplayer = New System.Windows.Forms.CheckBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.lblTwainInfo = New System.Windows.Forms.Label()
        Me.btn_TwainSource = New System.Windows.Forms.Button()
        Me.btn_VidConfig_Video = New System.Windows.Forms.Button()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.chk_VideoPostCompression = New System.Windows.Forms.CheckBox()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.TabVidV1 = New System.Windows.Forms.TabPage()
        Me.btn_VideoCompressor_Config = New System.Windows.Forms.Button()
        Me.chk_VideoaufnahmeInterfaceFPVideo = New System.Windows.Forms.CheckBox()
        Me.cmb_VideoaufnahmeInterfaceVideo = New System.Windows.Forms.ComboBox()
        Me.Label5Video = New System.Windows.Forms.Label()
        Me.cmb_Videodevice_Video = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TabVidV2 = New System.Windows.Forms.TabPage()
        Me.chk_VideoaufnahmeInterfaceFPVideo_2 = New System.Windows.Forms.CheckBox()
        Me.cmb_VideoaufnahmeInterfaceVideo_2 = New System.Windows.Forms.ComboBox()
        Me.Label5Video_2 = New System.Windows.Forms.Label()
        Me.cmb_Videodevice_Video_2 = New System.Windows.Forms.ComboBox()
        Me.Label19_2 = New System.Windows.Forms.Label()
        Me.Label34_2 = New System.Windows.Forms.Label()
        Me.cmb_audiocodec_2 = New System.Windows.Forms.ComboBox()
        Me.chk_Videogroessemaximieren_Video_2 = New System.Windows.Forms.CheckBox()
        Me.Label33_2 = New System.Windows.Forms.Label()
        Me.cmb_Videocompress_2 = New System.Windows.Forms.ComboBox()
        Me.cmb_audiodevice_2 = New System.Windows.Forms.ComboBox()
        Me.Label22_2 = New System.Windows.Forms.Label()
        Me.chk_audioaufnahme_2 = New System.Windows.Forms.CheckBox()
        Me.grpVideoConfigVideo = New System.Windows.Forms.GroupBox()
        Me.btn_VidConfig_Video2 = New System.Windows.Forms.Button()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.btn_edit_Group = New System.Windows.Forms.Button()
        Me.V_ImageList16 = New System.Windows.Forms.ImageList(Me.components)
        Me.btn_up_GroupW = New System.Windows.Forms.Button()
        Me.btn_down_Group = New System.Windows.Forms.Button()
        Me.btn_up_Group = New System.Windows.Forms.Button()
        Me.btn_delete_Group = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.stext = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nummer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sortierung = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sBeschreibung = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.btn_Menu_10 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btn_Menu_9 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btn_Menu_8 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btn_Menu_7 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btn_Menu_6 = New System.Windows.Forms.TextBox()
        Me.btn_Menu_5 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmd_Abbruch = New System.Windows.Forms.Button()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txt_Sample_10 = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txt_Sample_9 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txt_Sample_8 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txt_Sample_7 = New System.Windows.Forms.TextBox()
        Me.Chk_VideoWhiteB = New System.Windows.Forms.CheckBox()
        Me.Chk_VideoAntiMoirree = New System.Windows.Forms.CheckBox()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.grp_EMC = New System.Windows.Forms.GroupBox()
        Me.lbl_EMCDataPath = New System.Windows.Forms.Label()
        Me.btn_EMCDataPath = New System.Windows.Forms.Button()
        Me.txt_EMCDataPath = New System.Windows.Forms.TextBox()
        Me.btn_EMCAPP = New System.Windows.Forms.Button()
        Me.txt_EMCAPP = New System.Windows.Forms.TextBox()
        Me.lbl_EMCAPP = New System.Windows.Forms.Label()
        Me.Chk_EMC = New System.Windows.Forms.CheckBox()
        Me.cmd_StroboKonfig = New System.Windows.Forms.Button()
        Me.Chk_USBStroboLight = New System.Windows.Forms.CheckBox()
        Me.chk_PAD_export = New System.Windows.Forms.CheckBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txt_Sample_6 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmd_OK = New System.Windows.Forms.Button()
        Me.txt_Sample_5 = New System.Windows.Forms.TextBox()
        Me.cmd_PAD_exportbrowse = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txt_Sample_4 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txt_Sample_3 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txt_PAD_exportpfad = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.txt_Sample_2 = New System.Windows.Forms.TextBox()
        Me.chk_PAD_leerenFrage = New System.Windows.Forms.CheckBox()
        Me.chk_PAD_Bildordner = New System.Windows.Forms.CheckBox()
        Me.cmb_PAD_exportauswahl = New System.Windows.Forms.ComboBox()
        Me.lbl_PAD_export2 = New System.Windows.Forms.Label()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.lbl_PAD_export1 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txt_Sample_1 = New System.Windows.Forms.TextBox()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmd_browse_autoimport = New System.Windows.Forms.Button()
        Me.ch_BildanederungOrig = New System.Windows.Forms.CheckBox()
        Me.ch_SortBrowserDesc = New System.Windows.Forms.CheckBox()
        Me.chk_DEMOgroessemaximieren = New System.Windows.Forms.CheckBox()
        Me.chk_Viewergroessemaximieren = New System.Windows.Forms.CheckBox()
        Me.txt_Arztname = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txt_Diashow_Sekunden = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.btn_Sprache = New System.Windows.Forms.Button()
        Me.txt_AutoImportPfad = New System.Windows.Forms.TextBox()
        Me.chk_exportFrage = New System.Windows.Forms.CheckBox()
        Me.cmb_exportauswahl = New System.Windows.Forms.ComboBox()
        Me.btn_sel_ExtBildverwaltung = New System.Windows.Forms.Button()
        Me.txt_extbildbearb = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ch_pict_Info = New System.Windows.Forms.CheckBox()
        Me.lbl_export3 = New System.Windows.Forms.Label()
        Me.chk_ThumbNailText = New System.Windows.Forms.CheckBox()
        Me.btn_Menu_2 = New System.Windows.Forms.TextBox()
        Me.cmb_ThumbnailAnzeige = New System.Windows.Forms.ComboBox()
        Me.cmd_browse_autoimport3 = New System.Windows.Forms.Button()
        Me.cmd_browse_autoimport2 = New System.Windows.Forms.Button()
        Me.txt_AutoImportPfad3 = New System.Windows.Forms.TextBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.cmb_StartupWindow = New System.Windows.Forms.ComboBox()
        Me.lbl_StartupWindow = New System.Windows.Forms.Label()
        Me.chk_VDDSIgnorePRXNR = New System.Windows.Forms.CheckBox()
        Me.cmd_VDDSREG = New System.Windows.Forms.Button()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.TabControl4 = New System.Windows.Forms.TabControl()
        Me.TabPageAI1 = New System.Windows.Forms.TabPage()
        Me.TabPageAI2 = New System.Windows.Forms.TabPage()
        Me.txt_AutoImportPfad2 = New System.Windows.Forms.TextBox()
        Me.TabPageAI3 = New System.Windows.Forms.TabPage()
        Me.TabPageAI4 = New System.Windows.Forms.TabPage()
        Me.txt_AutoImportPfad4 = New System.Windows.Forms.TextBox()
        Me.cmd_browse_autoimport4 = New System.Windows.Forms.Button()
        Me.TabPageAI5 = New System.Windows.Forms.TabPage()
        Me.txt_AutoImportPfad5 = New System.Windows.Forms.TextBox()
        Me.cmd_browse_autoimport5 = New System.Windows.Forms.Button()
        Me.cmb_exportfunktion = New System.Windows.Forms.ComboBox()
        Me.lbl_export2 = New System.Windows.Forms.Label()
        Me.lbl_export1 = New System.Windows.Forms.Label()
        Me.cmd_exportbrowse = New System.Windows.Forms.Button()
        Me.txt_exportpfad = New System.Windows.Forms.TextBox()
        Me.chk_export = New System.Windows.Forms.CheckBox()
        Me.lbl_Patienteninterface = New System.Windows.Forms.Label()
        Me.cmb_PatientData = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmd_Browse = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_Datenpfad = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Info_FootPedal = New System.Windows.Forms.Label()
        Me.lblFootpedal = New System.Windows.Forms.Label()
        Me.chk_VideoViewergroessemaximieren = New System.Windows.Forms.CheckBox()
        Me.btn_Kennwort = New System.Windows.Forms.Button()
        Me.ch_WordDruckeSpeichern = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.grpVideoConfig = New System.Windows.Forms.GroupBox()
        Me.btn_vidconfig2 = New System.Windows.Forms.Button()
        Me.btn_vidconfig1 = New System.Windows.Forms.Button()
        Me.btn_vidconfig = New System.Windows.Forms.Button()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabVid1 = New System.Windows.Forms.TabPage()
        Me.chk_UVC_Device = New System.Windows.Forms.CheckBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txt_VideoButtonVerzoegerung = New System.Windows.Forms.TextBox()
        Me.chk_VideoaufnahmeInterfaceFP = New System.Windows.Forms.CheckBox()
        Me.cmb_Bildformat = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.chk_Videogroessemaximieren = New System.Windows.Forms.CheckBox()
        Me.cmb_VideoaufnahmeInterface_Verzoegerung = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmb_VideoaufnahmeInterface = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmb_Videodevice = New System.Windows.Forms.ComboBox()
        Me.TabVid2 = New System.Windows.Forms.TabPage()
        Me.chk_UVC_Device_2 = New System.Windows.Forms.CheckBox()
        Me.Label38_2 = New System.Windows.Forms.Label()
        Me.txt_VideoButtonVerzoegerung_2 = New System.Windows.Forms.TextBox()
        Me.chk_VideoaufnahmeInterfaceFP_2 = New System.Windows.Forms.CheckBox()
        Me.cmb_Bildformat_2 = New System.Windows.Forms.ComboBox()
        Me.Label18_2 = New System.Windows.Forms.Label()
        Me.chk_Videogroessemaximieren_2 = New System.Windows.Forms.CheckBox()
        Me.cmb_VideoaufnahmeInterface_Verzoegerung_2 = New System.Windows.Forms.ComboBox()
        Me.Label7_2 = New System.Windows.Forms.Label()
        Me.cmb_VideoaufnahmeInterface_2 = New System.Windows.Forms.ComboBox()
        Me.Label5_2 = New System.Windows.Forms.Label()
        Me.Label1_2 = New System.Windows.Forms.Label()
        Me.cmb_Videodevice_2 = New System.Windows.Forms.ComboBox()
        Me.TabVid3 = New System.Windows.Forms.TabPage()
        Me.chk_UVC_Device_3 = New System.Windows.Forms.CheckBox()
        Me.Label38_3 = New System.Windows.Forms.Label()
        Me.txt_VideoButtonVerzoegerung_3 = New System.Windows.Forms.TextBox()
        Me.chk_VideoaufnahmeInterfaceFP_3 = New System.Windows.Forms.CheckBox()
        Me.cmb_Bildformat_3 = New System.Windows.Forms.ComboBox()
        Me.Label18_3 = New System.Windows.Forms.Label()
        Me.chk_Videogroessemaximieren_3 = New System.Windows.Forms.CheckBox()
        Me.cmb_VideoaufnahmeInterface_Verzoegerung_3 = New System.Windows.Forms.ComboBox()
        Me.Label7_3 = New System.Windows.Forms.Label()
        Me.cmb_VideoaufnahmeInterface_3 = New System.Windows.Forms.ComboBox()
        Me.Label5_3 = New System.Windows.Forms.Label()
        Me.Label1_3 = New System.Windows.Forms.Label()
        Me.cmb_Videodevice_3 = New System.Windows.Forms.ComboBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.btn_Menu_4 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btn_Menu_3 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btn_Menu_1 = New System.Windows.Forms.TextBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.M_ImageList16 = New System.Windows.Forms.ImageList(Me.components)
        Me.TabPage6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabVidV1.SuspendLayout()
        Me.TabVidV2.SuspendLayout()
        Me.grpVideoConfigVideo.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage10.SuspendLayout()
        Me.grp_EMC.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabControl4.SuspendLayout()
        Me.TabPageAI1.SuspendLayout()
        Me.TabPageAI2.SuspendLayout()
        Me.TabPageAI3.SuspendLayout()
        Me.TabPageAI4.SuspendLayout()
        Me.TabPageAI5.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.grpVideoConfig.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabVid1.SuspendLayout()
        Me.TabVid2.SuspendLayout()
        Me.TabVid3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmb_audiocodec
        '
        Me.cmb_audiocodec.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_audiocodec.FormattingEnabled = True
        Me.cmb_audiocodec.Location = New System.Drawing.Point(190, 204)
        Me.cmb_audiocodec.Name = "cmb_audiocodec"
        Me.cmb_audiocodec.Size = New System.Drawing.Size(275, 23)
        Me.cmb_audiocodec.TabIndex = 20
        Me.cmb_audiocodec.Visible = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(108, 178)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(76, 15)
        Me.Label33.TabIndex = 19
        Me.Label33.Text = "Audiodevice:"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label33.Visible = False
        '
        'cmb_audiodevice
        '
        Me.cmb_audiodevice.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_audiodevice.FormattingEnabled = True
        Me.cmb_audiodevice.Location = New System.Drawing.Point(190, 175)
        Me.cmb_audiodevice.Name = "cmb_audiodevice"
        Me.cmb_audiodevice.Size = New System.Drawing.Size(275, 23)
        Me.cmb_audiodevice.TabIndex = 18
        Me.cmb_audiodevice.Visible = False
        '
        'chk_audioaufnahme
        '
        Me.chk_audioaufnahme.AutoSize = True
        Me.chk_audioaufnahme.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_audioaufnahme.Location = New System.Drawing.Point(190, 150)
        Me.chk_audioaufnahme.Name = "chk_audioaufnahme"
        Me.chk_audioaufnahme.Size = New System.Drawing.Size(166, 19)
        Me.chk_audioaufnahme.TabIndex = 17
        Me.chk_audioaufnahme.Text = "Audioaufnahme aktivieren"
        Me.chk_audioaufnahme.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(112, 124)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(72, 15)
        Me.Label22.TabIndex = 16
        Me.Label22.Text = "Videocodec:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmb_Videocompress
        '
        Me.cmb_Videocompress.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_Videocompress.FormattingEnabled = True
        Me.cmb_Videocompress.Location = New System.Drawing.Point(190, 121)
        Me.cmb_Videocompress.Name = "cmb_Videocompress"
        Me.cmb_Videocompress.Size = New System.Drawing.Size(275, 23)
        Me.cmb_Videocompress.TabIndex = 15
        '
        'chk_Videogroessemaximieren_Video
        '
        Me.chk_Videogroessemaximieren_Video.AutoSize = True
        Me.chk_Videogroessemaximieren_Video.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Videogroessemaximieren_Video.Location = New System.Drawing.Point(190, 66)
        Me.chk_Videogroessemaximieren_Video.Name = "chk_Videogroessemaximieren_Video"
        Me.chk_Videogroessemaximieren_Video.Size = New System.Drawing.Size(244, 19)
        Me.chk_Videogroessemaximieren_Video.TabIndex = 14
        Me.chk_Videogroessemaximieren_Video.Text = "Videovorschau an Fenstergröße anpassen"
        Me.chk_Videogroessemaximieren_Video.UseVisualStyleBackColor = True
        '
        'btn_VidConfig_Video1
        '
        Me.btn_VidConfig_Video1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_VidConfig_Video1.Location = New System.Drawing.Point(1, 46)
        Me.btn_VidConfig_Video1.Name = "btn_VidConfig_Video1"
        Me.btn_VidConfig_Video1.Size = New System.Drawing.Size(143, 24)
        Me.btn_VidConfig_Video1.TabIndex = 13
        Me.btn_VidConfig_Video1.Text = "Video Capture Filter"
        Me.btn_VidConfig_Video1.UseVisualStyleBackColor = True
        '
        'chk_Videoexternerplayer
        '
        Me.chk_Videoexternerplayer.AutoSize = True
        Me.chk_Videoexternerplayer.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Videoexternerplayer.Location = New System.Drawing.Point(567, 134)
        Me.chk_Videoexternerplayer.Name = "chk_Videoexternerplayer"
        Me.chk_Videoexternerplayer.Size = New System.Drawing.Size(132, 19)
        Me.chk_Videoexternerplayer.TabIndex = 22
        Me.chk_Videoexternerplayer.Text = "Use Windows Player"
        Me.chk_Videoexternerplayer.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(105, 207)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(80, 15)
        Me.Label34.TabIndex = 21
        Me.Label34.Text = "Audiocodecx:"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label34.Visible = False
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.lblTwainInfo)
        Me.TabPage6.Controls.Add(Me.btn_TwainSource)
        Me.TabPage6.Location = New System.Drawing.Point(4, 24)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(713, 361)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Twain"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'lblTwainInfo
        '
        Me.lblTwainInfo.AutoSize = True
        Me.lblTwainInfo.Location = New System.Drawing.Point(169, 34)
        Me.lblTwainInfo.Name = "lblTwainInfo"
        Me.lblTwainInfo.Size = New System.Drawing.Size(52, 15)
        Me.lblTwainInfo.TabIndex = 9
        Me.lblTwainInfo.Text = "Label35"
        '
        'btn_TwainSource
        '
        Me.btn_TwainSource.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_TwainSource.Location = New System.Drawing.Point(30, 30)
        Me.btn_TwainSource.Name = "btn_TwainSource"
        Me.btn_TwainSource.Size = New System.Drawing.Size(118, 29)
        Me.btn_TwainSource.TabIndex = 8
        Me.btn_TwainSource.Text = "Quelle wählen"
        Me.btn_TwainSource.UseVisualStyleBackColor = True
        '
        'btn_VidConfig_Video
        '
        Me.btn_VidConfig_Video.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_VidConfig_Video.Location = New System.Drawing.Point(1, 16)
        Me.btn_VidConfig_Video.Name = "btn_VidConfig_Video"
        Me.btn_VidConfig_Video.Size = New System.Drawing.Size(143, 24)
        Me.btn_VidConfig_Video.TabIndex = 12
        Me.btn_VidConfig_Video.Text = "Video Capture Pin"
        Me.btn_VidConfig_Video.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.chk_VideoPostCompression)
        Me.TabPage7.Controls.Add(Me.TabControl3)
        Me.TabPage7.Controls.Add(Me.grpVideoConfigVideo)
        Me.TabPage7.Controls.Add(Me.chk_Videoexternerplayer)
        Me.TabPage7.Location = New System.Drawing.Point(4, 24)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(713, 361)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Videoaufnahme"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'chk_VideoPostCompression
        '
        Me.chk_VideoPostCompression.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_VideoPostCompression.Location = New System.Drawing.Point(567, 169)
        Me.chk_VideoPostCompression.Name = "chk_VideoPostCompression"
        Me.chk_VideoPostCompression.Size = New System.Drawing.Size(132, 59)
        Me.chk_VideoPostCompression.TabIndex = 26
        Me.chk_VideoPostCompression.Text = "Video Post Compression"
        Me.chk_VideoPostCompression.UseVisualStyleBackColor = True
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.TabVidV1)
        Me.TabControl3.Controls.Add(Me.TabVidV2)
        Me.TabControl3.Location = New System.Drawing.Point(8, 6)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(553, 286)
        Me.TabControl3.TabIndex = 25
        '
        'TabVidV1
        '
        Me.TabVidV1.Controls.Add(Me.btn_VideoCompressor_Config)
        Me.TabVidV1.Controls.Add(Me.chk_VideoaufnahmeInterfaceFPVideo)
        Me.TabVidV1.Controls.Add(Me.cmb_VideoaufnahmeInterfaceVideo)
        Me.TabVidV1.Controls.Add(Me.Label5Video)
        Me.TabVidV1.Controls.Add(Me.cmb_Videodevice_Video)
        Me.TabVidV1.Controls.Add(Me.Label19)
        Me.TabVidV1.Controls.Add(Me.Label34)
        Me.TabVidV1.Controls.Add(Me.cmb_audiocodec)
        Me.TabVidV1.Controls.Add(Me.chk_Videogroessemaximieren_Video)
        Me.TabVidV1.Controls.Add(Me.Label33)
        Me.TabVidV1.Controls.Add(Me.cmb_Videocompress)
        Me.TabVidV1.Controls.Add(Me.cmb_audiodevice)
        Me.TabVidV1.Controls.Add(Me.Label22)
        Me.TabVidV1.Controls.Add(Me.chk_audioaufnahme)
        Me.TabVidV1.Location = New System.Drawing.Point(4, 24)
        Me.TabVidV1.Name = "TabVidV1"
        Me.TabVidV1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabVidV1.Size = New System.Drawing.Size(545, 258)
        Me.TabVidV1.TabIndex = 0
        Me.TabVidV1.Text = "1"
        Me.TabVidV1.UseVisualStyleBackColor = True
        '
        'btn_VideoCompressor_Config
        '
        Me.btn_VideoCompressor_Config.Image = CType(resources.GetObject("btn_VideoCompressor_Config.Image"), System.Drawing.Image)
        Me.btn_VideoCompressor_Config.Location = New System.Drawing.Point(471, 116)
        Me.btn_VideoCompressor_Config.Name = "btn_VideoCompressor_Config"
        Me.btn_VideoCompressor_Config.Size = New System.Drawing.Size(33, 28)
        Me.btn_VideoCompressor_Config.TabIndex = 29
        Me.btn_VideoCompressor_Config.UseVisualStyleBackColor = True
        '
        'chk_VideoaufnahmeInterfaceFPVideo
        '
        Me.chk_VideoaufnahmeInterfaceFPVideo.AutoSize = True
        Me.chk_VideoaufnahmeInterfaceFPVideo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_VideoaufnahmeInterfaceFPVideo.Location = New System.Drawing.Point(345, 93)
        Me.chk_VideoaufnahmeInterfaceFPVideo.Name = "chk_VideoaufnahmeInterfaceFPVideo"
        Me.chk_VideoaufnahmeInterfaceFPVideo.Size = New System.Drawing.Size(75, 19)
        Me.chk_VideoaufnahmeInterfaceFPVideo.TabIndex = 28
        Me.chk_VideoaufnahmeInterfaceFPVideo.Text = "Fußtaster"
        Me.chk_VideoaufnahmeInterfaceFPVideo.UseVisualStyleBackColor = True
        Me.chk_VideoaufnahmeInterfaceFPVideo.Visible = False
        '
        'cmb_VideoaufnahmeInterfaceVideo
        '
        Me.cmb_VideoaufnahmeInterfaceVideo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_VideoaufnahmeInterfaceVideo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_VideoaufnahmeInterfaceVideo.FormattingEnabled = True
        Me.cmb_VideoaufnahmeInterfaceVideo.Location = New System.Drawing.Point(190, 91)
        Me.cmb_VideoaufnahmeInterfaceVideo.Name = "cmb_VideoaufnahmeInterfaceVideo"
        Me.cmb_VideoaufnahmeInterfaceVideo.Size = New System.Drawing.Size(140, 23)
        Me.cmb_VideoaufnahmeInterfaceVideo.TabIndex = 27
        '
        'Label5Video
        '
        Me.Label5Video.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5Video.Location = New System.Drawing.Point(5, 94)
        Me.Label5Video.Name = "Label5Video"
        Me.Label5Video.Size = New System.Drawing.Size(174, 20)
        Me.Label5Video.TabIndex = 26
        Me.Label5Video.Text = "Bildaufnahmesteuerung"
        Me.Label5Video.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmb_Videodevice_Video
        '
        Me.cmb_Videodevice_Video.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_Videodevice_Video.FormattingEnabled = True
        Me.cmb_Videodevice_Video.Location = New System.Drawing.Point(190, 32)
        Me.cmb_Videodevice_Video.Name = "cmb_Videodevice_Video"
        Me.cmb_Videodevice_Video.Size = New System.Drawing.Size(275, 23)
        Me.cmb_Videodevice_Video.TabIndex = 10
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(80, 35)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(104, 15)
        Me.Label19.TabIndex = 11
        Me.Label19.Text = "Videoquelle/Video"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TabVidV2
        '
        Me.TabVidV2.Controls.Add(Me.chk_VideoaufnahmeInterfaceFPVideo_2)
        Me.TabVidV2.Controls.Add(Me.cmb_VideoaufnahmeInterfaceVideo_2)
        Me.TabVidV2.Controls.Add(Me.Label5Video_2)
        Me.TabVidV2.Controls.Add(Me.cmb_Videodevice_Video_2)
        Me.TabVidV2.Controls.Add(Me.Label19_2)
        Me.TabVidV2.Controls.Add(Me.Label34_2)
        Me.TabVidV2.Controls.Add(Me.cmb_audiocodec_2)
        Me.TabVidV2.Controls.Add(Me.chk_Videogroessemaximieren_Video_2)
        Me.TabVidV2.Controls.Add(Me.Label33_2)
        Me.TabVidV2.Controls.Add(Me.cmb_Videocompress_2)
        Me.TabVidV2.Controls.Add(Me.cmb_audiodevice_2)
        Me.TabVidV2.Controls.Add(Me.Label22_2)
        Me.TabVidV2.Controls.Add(Me.chk_audioaufnahme_2)
        Me.TabVidV2.Location = New System.Drawing.Point(4, 24)
        Me.TabVidV2.Name = "TabVidV2"
        Me.TabVidV2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabVidV2.Size = New System.Drawing.Size(545, 258)
        Me.TabVidV2.TabIndex = 1
        Me.TabVidV2.Text = "2"
        Me.TabVidV2.UseVisualStyleBackColor = True
        '
        'chk_VideoaufnahmeInterfaceFPVideo_2
        '
        Me.chk_VideoaufnahmeInterfaceFPVideo_2.AutoSize = True
        Me.chk_VideoaufnahmeInterfaceFPVideo_2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_VideoaufnahmeInterfaceFPVideo_2.Location = New System.Drawing.Point(345, 93)
        Me.chk_VideoaufnahmeInterfaceFPVideo_2.Name = "chk_VideoaufnahmeInterfaceFPVideo_2"
        Me.chk_VideoaufnahmeInterfaceFPVideo_2.Size = New System.Drawing.Size(75, 19)
        Me.chk_VideoaufnahmeInterfaceFPVideo_2.TabIndex = 35
        Me.chk_VideoaufnahmeInterfaceFPVideo_2.Text = "Fußtaster"
        Me.chk_VideoaufnahmeInterfaceFPVideo_2.UseVisualStyleBackColor = True
        Me.chk_VideoaufnahmeInterfaceFPVideo_2.Visible = False
        '
        'cmb_VideoaufnahmeInterfaceVideo_2
        '
        Me.cmb_VideoaufnahmeInterfaceVideo_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_VideoaufnahmeInterfaceVideo_2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_VideoaufnahmeInterfaceVideo_2.FormattingEnabled = True
        Me.cmb_VideoaufnahmeInterfaceVideo_2.Location = New System.Drawing.Point(190, 91)
        Me.cmb_VideoaufnahmeInterfaceVideo_2.Name = "cmb_VideoaufnahmeInterfaceVideo_2"
        Me.cmb_VideoaufnahmeInterfaceVideo_2.Size = New System.Drawing.Size(140, 23)
        Me.cmb_VideoaufnahmeInterfaceVideo_2.TabIndex = 34
        '
        'Label5Video_2
        '
        Me.Label5Video_2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5Video_2.Location = New System.Drawing.Point(5, 94)
        Me.Label5Video_2.Name = "Label5Video_2"
        Me.Label5Video_2.Size = New System.Drawing.Size(174, 20)
        Me.Label5Video_2.TabIndex = 33
        Me.Label5Video_2.Text = "Bildaufnahmesteuerung"
        Me.Label5Video_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmb_Videodevice_Video_2
        '
        Me.cmb_Videodevice_Video_2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_Videodevice_Video_2.FormattingEnabled = True
        Me.cmb_Videodevice_Video_2.Location = New System.Drawing.Point(190, 32)
        Me.cmb_Videodevice_Video_2.Name = "cmb_Videodevice_Video_2"
        Me.cmb_Videodevice_Video_2.Size = New System.Drawing.Size(275, 23)
        Me.cmb_Videodevice_Video_2.TabIndex = 23
        '
        'Label19_2
        '
        Me.Label19_2.AutoSize = True
        Me.Label19_2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19_2.Location = New System.Drawing.Point(80, 35)
        Me.Label19_2.Name = "Label19_2"
        Me.Label19_2.Size = New System.Drawing.Size(104, 15)
        Me.Label19_2.TabIndex = 24
        Me.Label19_2.Text = "Videoquelle/Video"
        Me.Label19_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label34_2
        '
        Me.Label34_2.AutoSize = True
        Me.Label34_2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34_2.Location = New System.Drawing.Point(105, 207)
        Me.Label34_2.Name = "Label34_2"
        Me.Label34_2.Size = New System.Drawing.Size(80, 15)
        Me.Label34_2.TabIndex = 32
        Me.Label34_2.Text = "Audiocodecx:"
        Me.Label34_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label34_2.Visible = False
        '
        'cmb_audiocodec_2
        '
        Me.cmb_audiocodec_2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_audiocodec_2.FormattingEnabled = True
        Me.cmb_audiocodec_2.Location = New System.Drawing.Point(190, 204)
        Me.cmb_audiocodec_2.Name = "cmb_audiocodec_2"
        Me.cmb_audiocodec_2.Size = New System.Drawing.Size(275, 23)
        Me.cmb_audiocodec_2.TabIndex = 31
        Me.cmb_audiocodec_2.Visible = False
        '
        'chk_Videogroessemaximieren_Video_2
        '
        Me.chk_Videogroessemaximieren_Video_2.AutoSize = True
        Me.chk_Videogroessemaximieren_Video_2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Videogroessemaximieren_Video_2.Location = New System.Drawing.Point(190, 66)
        Me.chk_Videogroessemaximieren_Video_2.Name = "chk_Videogroessemaximieren_Video_2"
        Me.chk_Videogroessemaximieren_Video_2.Size = New System.Drawing.Size(244, 19)
        Me.chk_Videogroessemaximieren_Video_2.TabIndex = 25
        Me.chk_Videogroessemaximieren_Video_2.Text = "Videovorschau an Fenstergröße anpassen"
        Me.chk_Videogroessemaximieren_Video_2.UseVisualStyleBackColor = True
        '
        'Label33_2
        '
        Me.Label33_2.AutoSize = True
        Me.Label33_2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33_2.Location = New System.Drawing.Point(108, 178)
        Me.Label33_2.Name = "Label33_2"
        Me.Label33_2.Size = New System.Drawing.Size(76, 15)
        Me.Label33_2.TabIndex = 30
        Me.Label33_2.Text = "Audiodevice:"
        Me.Label33_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label33_2.Visible = False
        '
        'cmb_Videocompress_2
        '
        Me.cmb_Videocompress_2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_Videocompress_2.FormattingEnabled = True
        Me.cmb_Videocompress_2.Location = New System.Drawing.Point(190, 121)
        Me.cmb_Videocompress_2.Name = "cmb_Videocompress_2"
        Me.cmb_Videocompress_2.Size = New System.Drawing.Size(275, 23)
        Me.cmb_Videocompress_2.TabIndex = 26
        '
        'cmb_audiodevice_2
        '
        Me.cmb_audiodevice_2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_audiodevice_2.FormattingEnabled = True
        Me.cmb_audiodevice_2.Location = New System.Drawing.Point(190, 175)
        Me.cmb_audiodevice_2.Name = "cmb_audiodevice_2"
        Me.cmb_audiodevice_2.Size = New System.Drawing.Size(275, 23)
        Me.cmb_audiodevice_2.TabIndex = 29
        Me.cmb_audiodevice_2.Visible = False
        '
        'Label22_2
        '
        Me.Label22_2.AutoSize = True
        Me.Label22_2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22_2.Location = New System.Drawing.Point(112, 124)
        Me.Label22_2.Name = "Label22_2"
        Me.Label22_2.Size = New System.Drawing.Size(72, 15)
        Me.Label22_2.TabIndex = 27
        Me.Label22_2.Text = "Videocodec:"
        Me.Label22_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chk_audioaufnahme_2
        '
        Me.chk_audioaufnahme_2.AutoSize = True
        Me.chk_audioaufnahme_2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_audioaufnahme_2.Location = New System.Drawing.Point(190, 150)
        Me.chk_audioaufnahme_2.Name = "chk_audioaufnahme_2"
        Me.chk_audioaufnahme_2.Size = New System.Drawing.Size(166, 19)
        Me.chk_audioaufnahme_2.TabIndex = 28
        Me.chk_audioaufnahme_2.Text = "Audioaufnahme aktivieren"
        Me.chk_audioaufnahme_2.UseVisualStyleBackColor = True
        '
        'grpVideoConfigVideo
        '
        Me.grpVideoConfigVideo.Controls.Add(Me.btn_VidConfig_Video)
        Me.grpVideoConfigVideo.Controls.Add(Me.btn_VidConfig_Video2)
        Me.grpVideoConfigVideo.Controls.Add(Me.btn_VidConfig_Video1)
        Me.grpVideoConfigVideo.Location = New System.Drawing.Point(563, 14)
        Me.grpVideoConfigVideo.Name = "grpVideoConfigVideo"
        Me.grpVideoConfigVideo.Size = New System.Drawing.Size(144, 114)
        Me.grpVideoConfigVideo.TabIndex = 24
        Me.grpVideoConfigVideo.TabStop = False
        '
        'btn_VidConfig_Video2
        '
        Me.btn_VidConfig_Video2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_VidConfig_Video2.Location = New System.Drawing.Point(1, 84)
        Me.btn_VidConfig_Video2.Name = "btn_VidConfig_Video2"
        Me.btn_VidConfig_Video2.Size = New System.Drawing.Size(143, 24)
        Me.btn_VidConfig_Video2.TabIndex = 23
        Me.btn_VidConfig_Video2.Text = "Delete .Set File"
        Me.btn_VidConfig_Video2.UseVisualStyleBackColor = True
        Me.btn_VidConfig_Video2.Visible = False
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.btn_edit_Group)
        Me.TabPage5.Controls.Add(Me.btn_up_GroupW)
        Me.TabPage5.Controls.Add(Me.btn_down_Group)
        Me.TabPage5.Controls.Add(Me.btn_up_Group)
        Me.TabPage5.Controls.Add(Me.btn_delete_Group)
        Me.TabPage5.Controls.Add(Me.DataGridView1)
        Me.TabPage5.Location = New System.Drawing.Point(4, 24)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(713, 361)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Gruppen"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'btn_edit_Group
        '
        Me.btn_edit_Group.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_edit_Group.ImageKey = "document_edit_16.png"
        Me.btn_edit_Group.ImageList = Me.V_ImageList16
        Me.btn_edit_Group.Location = New System.Drawing.Point(465, 55)
        Me.btn_edit_Group.Name = "btn_edit_Group"
        Me.btn_edit_Group.Size = New System.Drawing.Size(37, 27)
        Me.btn_edit_Group.TabIndex = 7
        Me.btn_edit_Group.UseVisualStyleBackColor = True
        '
        'V_ImageList16
        '
        Me.V_ImageList16.ImageStream = CType(resources.GetObject("V_ImageList16.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.V_ImageList16.TransparentColor = System.Drawing.Color.Transparent
        Me.V_ImageList16.Images.SetKeyName(0, "checks_16.png")
        Me.V_ImageList16.Images.SetKeyName(1, "exit_16.png")
        Me.V_ImageList16.Images.SetKeyName(2, "find_text_16.png")
        Me.V_ImageList16.Images.SetKeyName(3, "hand_stop_16.png")
        Me.V_ImageList16.Images.SetKeyName(4, "window_view_16.png")
        Me.V_ImageList16.Images.SetKeyName(5, "documents_exchange_16.png")
        Me.V_ImageList16.Images.SetKeyName(6, "add_16.png")
        Me.V_ImageList16.Images.SetKeyName(7, "document_edit_16.png")
        Me.V_ImageList16.Images.SetKeyName(8, "delete_16.png")
        Me.V_ImageList16.Images.SetKeyName(9, "arrow2_down_blue_2.png")
        Me.V_ImageList16.Images.SetKeyName(10, "arrow2_up_blue_16.png")
        Me.V_ImageList16.Images.SetKeyName(11, "keys_16.png")
        '
        'btn_up_GroupW
        '
        Me.btn_up_GroupW.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_up_GroupW.ImageKey = "add_16.png"
        Me.btn_up_GroupW.ImageList = Me.V_ImageList16
        Me.btn_up_GroupW.Location = New System.Drawing.Point(465, 22)
        Me.btn_up_GroupW.Name = "btn_up_GroupW"
        Me.btn_up_GroupW.Size = New System.Drawing.Size(37, 27)
        Me.btn_up_GroupW.TabIndex = 6
        Me.btn_up_GroupW.UseVisualStyleBackColor = True
        '
        'btn_down_Group
        '
        Me.btn_down_Group.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_down_Group.ImageKey = "arrow2_down_blue_2.png"
        Me.btn_down_Group.ImageList = Me.V_ImageList16
        Me.btn_down_Group.Location = New System.Drawing.Point(465, 194)
        Me.btn_down_Group.Name = "btn_down_Group"
        Me.btn_down_Group.Size = New System.Drawing.Size(37, 27)
        Me.btn_down_Group.TabIndex = 5
        Me.btn_down_Group.UseVisualStyleBackColor = True
        '
        'btn_up_Group
        '
        Me.btn_up_Group.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_up_Group.ImageKey = "arrow2_up_blue_16.png"
        Me.btn_up_Group.ImageList = Me.V_ImageList16
        Me.btn_up_Group.Location = New System.Drawing.Point(465, 161)
        Me.btn_up_Group.Name = "btn_up_Group"
        Me.btn_up_Group.Size = New System.Drawing.Size(37, 27)
        Me.btn_up_Group.TabIndex = 4
        Me.btn_up_Group.UseVisualStyleBackColor = True
        '
        'btn_delete_Group
        '
        Me.btn_delete_Group.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_delete_Group.ImageKey = "delete_16.png"
        Me.btn_delete_Group.ImageList = Me.V_ImageList16
        Me.btn_delete_Group.Location = New System.Drawing.Point(465, 88)
        Me.btn_delete_Group.Name = "btn_delete_Group"
        Me.btn_delete_Group.Size = New System.Drawing.Size(37, 27)
        Me.btn_delete_Group.TabIndex = 3
        Me.btn_delete_Group.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.stext, Me.nummer, Me.Sortierung, Me.sBeschreibung})
        Me.DataGridView1.Location = New System.Drawing.Point(4, 3)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(438, 275)
        Me.DataGridView1.TabIndex = 0
        '
        'stext
        '
        Me.stext.DataPropertyName = "stext"
        Me.stext.HeaderText = "Text"
        Me.stext.Name = "stext"
        Me.stext.ReadOnly = True
        '
        'nummer
        '
        Me.nummer.DataPropertyName = "nummer"
        Me.nummer.HeaderText = "nummer"
        Me.nummer.Name = "nummer"
        Me.nummer.Visible = False
        '
        'Sortierung
        '
        Me.Sortierung.DataPropertyName = "Sortierung"
        Me.Sortierung.HeaderText = "Sortierung"
        Me.Sortierung.Name = "Sortierung"
        Me.Sortierung.Visible = False
        '
        'sBeschreibung
        '
        Me.sBeschreibung.DataPropertyName = "sBeschreibung"
        Me.sBeschreibung.HeaderText = "Info"
        Me.sBeschreibung.Name = "sBeschreibung"
        Me.sBeschreibung.ReadOnly = True
        Me.sBeschreibung.Width = 250
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(324, 155)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(60, 15)
        Me.Label16.TabIndex = 19
        Me.Label16.Text = "(Video) 10"
        '
        'btn_Menu_10
        '
        Me.btn_Menu_10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Menu_10.Location = New System.Drawing.Point(395, 151)
        Me.btn_Menu_10.Name = "btn_Menu_10"
        Me.btn_Menu_10.Size = New System.Drawing.Size(219, 23)
        Me.btn_Menu_10.TabIndex = 18
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(373, 125)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(13, 15)
        Me.Label15.TabIndex = 17
        Me.Label15.Text = "9"
        '
        'btn_Menu_9
        '
        Me.btn_Menu_9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Menu_9.Location = New System.Drawing.Point(395, 121)
        Me.btn_Menu_9.Name = "btn_Menu_9"
        Me.btn_Menu_9.Size = New System.Drawing.Size(219, 23)
        Me.btn_Menu_9.TabIndex = 16
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(373, 95)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(13, 15)
        Me.Label14.TabIndex = 15
        Me.Label14.Text = "8"
        '
        'btn_Menu_8
        '
        Me.btn_Menu_8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Menu_8.Location = New System.Drawing.Point(395, 91)
        Me.btn_Menu_8.Name = "btn_Menu_8"
        Me.btn_Menu_8.Size = New System.Drawing.Size(219, 23)
        Me.btn_Menu_8.TabIndex = 14
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(373, 65)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(13, 15)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "7"
        '
        'btn_Menu_7
        '
        Me.btn_Menu_7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Menu_7.Location = New System.Drawing.Point(395, 61)
        Me.btn_Menu_7.Name = "btn_Menu_7"
        Me.btn_Menu_7.Size = New System.Drawing.Size(219, 23)
        Me.btn_Menu_7.TabIndex = 12
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(373, 35)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(13, 15)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "6"
        '
        'btn_Menu_6
        '
        Me.btn_Menu_6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Menu_6.Location = New System.Drawing.Point(395, 31)
        Me.btn_Menu_6.Name = "btn_Menu_6"
        Me.btn_Menu_6.Size = New System.Drawing.Size(219, 23)
        Me.btn_Menu_6.TabIndex = 10
        '
        'btn_Menu_5
        '
        Me.btn_Menu_5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Menu_5.Location = New System.Drawing.Point(52, 151)
        Me.btn_Menu_5.Name = "btn_Menu_5"
        Me.btn_Menu_5.Size = New System.Drawing.Size(219, 23)
        Me.btn_Menu_5.TabIndex = 8
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(30, 155)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(13, 15)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "5"
        '
        'cmd_Abbruch
        '
        Me.cmd_Abbruch.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_Abbruch.ImageIndex = 3
        Me.cmd_Abbruch.ImageList = Me.V_ImageList16
        Me.cmd_Abbruch.Location = New System.Drawing.Point(24, 3)
        Me.cmd_Abbruch.Name = "cmd_Abbruch"
        Me.cmd_Abbruch.Size = New System.Drawing.Size(113, 37)
        Me.cmd_Abbruch.TabIndex = 1
        Me.cmd_Abbruch.Text = "Abbruch"
        Me.cmd_Abbruch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmd_Abbruch.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(366, 155)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(19, 15)
        Me.Label28.TabIndex = 29
        Me.Label28.Text = "10"
        '
        'txt_Sample_10
        '
        Me.txt_Sample_10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Sample_10.Location = New System.Drawing.Point(395, 151)
        Me.txt_Sample_10.Name = "txt_Sample_10"
        Me.txt_Sample_10.Size = New System.Drawing.Size(219, 23)
        Me.txt_Sample_10.TabIndex = 28
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(373, 125)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(13, 15)
        Me.Label29.TabIndex = 27
        Me.Label29.Text = "9"
        '
        'txt_Sample_9
        '
        Me.txt_Sample_9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Sample_9.Location = New System.Drawing.Point(395, 121)
        Me.txt_Sample_9.Name = "txt_Sample_9"
        Me.txt_Sample_9.Size = New System.Drawing.Size(219, 23)
        Me.txt_Sample_9.TabIndex = 26
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(373, 95)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(13, 15)
        Me.Label30.TabIndex = 25
        Me.Label30.Text = "8"
        '
        'txt_Sample_8
        '
        Me.txt_Sample_8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Sample_8.Location = New System.Drawing.Point(395, 91)
        Me.txt_Sample_8.Name = "txt_Sample_8"
        Me.txt_Sample_8.Size = New System.Drawing.Size(219, 23)
        Me.txt_Sample_8.TabIndex = 24
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(373, 65)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(13, 15)
        Me.Label31.TabIndex = 23
        Me.Label31.Text = "7"
        '
        'txt_Sample_7
        '
        Me.txt_Sample_7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Sample_7.Location = New System.Drawing.Point(395, 61)
        Me.txt_Sample_7.Name = "txt_Sample_7"
        Me.txt_Sample_7.Size = New System.Drawing.Size(219, 23)
        Me.txt_Sample_7.TabIndex = 22
        '
        'Chk_VideoWhiteB
        '
        Me.Chk_VideoWhiteB.AutoSize = True
        Me.Chk_VideoWhiteB.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_VideoWhiteB.Location = New System.Drawing.Point(38, 60)
        Me.Chk_VideoWhiteB.Name = "Chk_VideoWhiteB"
        Me.Chk_VideoWhiteB.Size = New System.Drawing.Size(98, 19)
        Me.Chk_VideoWhiteB.TabIndex = 18
        Me.Chk_VideoWhiteB.Text = "Weißabgleich"
        Me.Chk_VideoWhiteB.UseVisualStyleBackColor = True
        '
        'Chk_VideoAntiMoirree
        '
        Me.Chk_VideoAntiMoirree.AutoSize = True
        Me.Chk_VideoAntiMoirree.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_VideoAntiMoirree.Location = New System.Drawing.Point(38, 25)
        Me.Chk_VideoAntiMoirree.Name = "Chk_VideoAntiMoirree"
        Me.Chk_VideoAntiMoirree.Size = New System.Drawing.Size(92, 19)
        Me.Chk_VideoAntiMoirree.TabIndex = 17
        Me.Chk_VideoAntiMoirree.Text = "Anti Moirree"
        Me.Chk_VideoAntiMoirree.UseVisualStyleBackColor = True
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.grp_EMC)
        Me.TabPage10.Controls.Add(Me.Chk_EMC)
        Me.TabPage10.Controls.Add(Me.cmd_StroboKonfig)
        Me.TabPage10.Controls.Add(Me.Chk_USBStroboLight)
        Me.TabPage10.Controls.Add(Me.Chk_VideoWhiteB)
        Me.TabPage10.Controls.Add(Me.Chk_VideoAntiMoirree)
        Me.TabPage10.Location = New System.Drawing.Point(4, 24)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(713, 361)
        Me.TabPage10.TabIndex = 9
        Me.TabPage10.Text = "Medical Tools"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'grp_EMC
        '
        Me.grp_EMC.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.grp_EMC.Controls.Add(Me.lbl_EMCDataPath)
        Me.grp_EMC.Controls.Add(Me.btn_EMCDataPath)
        Me.grp_EMC.Controls.Add(Me.txt_EMCDataPath)
        Me.grp_EMC.Controls.Add(Me.btn_EMCAPP)
        Me.grp_EMC.Controls.Add(Me.txt_EMCAPP)
        Me.grp_EMC.Controls.Add(Me.lbl_EMCAPP)
        Me.grp_EMC.Location = New System.Drawing.Point(236, 127)
        Me.grp_EMC.Name = "grp_EMC"
        Me.grp_EMC.Size = New System.Drawing.Size(469, 71)
        Me.grp_EMC.TabIndex = 22
        Me.grp_EMC.TabStop = False
        Me.grp_EMC.Visible = False
        '
        'lbl_EMCDataPath
        '
        Me.lbl_EMCDataPath.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lbl_EMCDataPath.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_EMCDataPath.Location = New System.Drawing.Point(-68, 47)
        Me.lbl_EMCDataPath.Name = "lbl_EMCDataPath"
        Me.lbl_EMCDataPath.Size = New System.Drawing.Size(169, 20)
        Me.lbl_EMCDataPath.TabIndex = 14
        Me.lbl_EMCDataPath.Text = "EMC Data Path"
        Me.lbl_EMCDataPath.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btn_EMCDataPath
        '
        Me.btn_EMCDataPath.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_EMCDataPath.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_EMCDataPath.ImageKey = "window_view_16.png"
        Me.btn_EMCDataPath.ImageList = Me.V_ImageList16
        Me.btn_EMCDataPath.Location = New System.Drawing.Point(413, 44)
        Me.btn_EMCDataPath.Name = "btn_EMCDataPath"
        Me.btn_EMCDataPath.Size = New System.Drawing.Size(38, 23)
        Me.btn_EMCDataPath.TabIndex = 16
        Me.btn_EMCDataPath.UseVisualStyleBackColor = True
        '
        'txt_EMCDataPath
        '
        Me.txt_EMCDataPath.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txt_EMCDataPath.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_EMCDataPath.Location = New System.Drawing.Point(107, 44)
        Me.txt_EMCDataPath.Name = "txt_EMCDataPath"
        Me.txt_EMCDataPath.Size = New System.Drawing.Size(300, 23)
        Me.txt_EMCDataPath.TabIndex = 15
        '
        'btn_EMCAPP
        '
        Me.btn_EMCAPP.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_EMCAPP.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_EMCAPP.ImageIndex = 4
        Me.btn_EMCAPP.ImageList = Me.V_ImageList16
        Me.btn_EMCAPP.Location = New System.Drawing.Point(413, 14)
        Me.btn_EMCAPP.Name = "btn_EMCAPP"
        Me.btn_EMCAPP.Size = New System.Drawing.Size(38, 23)
        Me.btn_EMCAPP.TabIndex = 9
        Me.btn_EMCAPP.UseVisualStyleBackColor = True
        '
        'txt_EMCAPP
        '
        Me.txt_EMCAPP.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txt_EMCAPP.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_EMCAPP.Location = New System.Drawing.Point(107, 15)
        Me.txt_EMCAPP.Name = "txt_EMCAPP"
        Me.txt_EMCAPP.Size = New System.Drawing.Size(300, 23)
        Me.txt_EMCAPP.TabIndex = 8
        '
        'lbl_EMCAPP
        '
        Me.lbl_EMCAPP.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lbl_EMCAPP.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_EMCAPP.Location = New System.Drawing.Point(-81, 17)
        Me.lbl_EMCAPP.Name = "lbl_EMCAPP"
        Me.lbl_EMCAPP.Size = New System.Drawing.Size(182, 19)
        Me.lbl_EMCAPP.TabIndex = 7
        Me.lbl_EMCAPP.Text = "EMC APP"
        Me.lbl_EMCAPP.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Chk_EMC
        '
        Me.Chk_EMC.AutoSize = True
        Me.Chk_EMC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_EMC.Location = New System.Drawing.Point(38, 130)
        Me.Chk_EMC.Name = "Chk_EMC"
        Me.Chk_EMC.Size = New System.Drawing.Size(193, 19)
        Me.Chk_EMC.TabIndex = 21
        Me.Chk_EMC.Text = "External Medical Camera (EMC)"
        Me.Chk_EMC.UseVisualStyleBackColor = True
        '
        'cmd_StroboKonfig
        '
        Me.cmd_StroboKonfig.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmd_StroboKonfig.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_StroboKonfig.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmd_StroboKonfig.ImageKey = "window_view_16.png"
        Me.cmd_StroboKonfig.ImageList = Me.V_ImageList16
        Me.cmd_StroboKonfig.Location = New System.Drawing.Point(236, 98)
        Me.cmd_StroboKonfig.Name = "cmd_StroboKonfig"
        Me.cmd_StroboKonfig.Size = New System.Drawing.Size(171, 29)
        Me.cmd_StroboKonfig.TabIndex = 20
        Me.cmd_StroboKonfig.Text = "Strobo Einstellung"
        Me.cmd_StroboKonfig.UseVisualStyleBackColor = True
        Me.cmd_StroboKonfig.Visible = False
        '
        'Chk_USBStroboLight
        '
        Me.Chk_USBStroboLight.AutoSize = True
        Me.Chk_USBStroboLight.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_USBStroboLight.Location = New System.Drawing.Point(38, 95)
        Me.Chk_USBStroboLight.Name = "Chk_USBStroboLight"
        Me.Chk_USBStroboLight.Size = New System.Drawing.Size(114, 19)
        Me.Chk_USBStroboLight.TabIndex = 19
        Me.Chk_USBStroboLight.Text = "USB Strobo Licht"
        Me.Chk_USBStroboLight.UseVisualStyleBackColor = True
        '
        'chk_PAD_export
        '
        Me.chk_PAD_export.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chk_PAD_export.AutoSize = True
        Me.chk_PAD_export.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_PAD_export.Location = New System.Drawing.Point(148, 34)
        Me.chk_PAD_export.Name = "chk_PAD_export"
        Me.chk_PAD_export.Size = New System.Drawing.Size(111, 19)
        Me.chk_PAD_export.TabIndex = 12
        Me.chk_PAD_export.Text = "PAD aktivieren   "
        Me.chk_PAD_export.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_PAD_export.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(373, 35)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(13, 15)
        Me.Label32.TabIndex = 21
        Me.Label32.Text = "6"
        '
        'txt_Sample_6
        '
        Me.txt_Sample_6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Sample_6.Location = New System.Drawing.Point(395, 31)
        Me.txt_Sample_6.Name = "txt_Sample_6"
        Me.txt_Sample_6.Size = New System.Drawing.Size(219, 23)
        Me.txt_Sample_6.TabIndex = 20
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(30, 155)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(13, 15)
        Me.Label23.TabIndex = 19
        Me.Label23.Text = "5"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmd_Abbruch)
        Me.Panel1.Controls.Add(Me.cmd_OK)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 345)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(721, 44)
        Me.Panel1.TabIndex = 7
        '
        'cmd_OK
        '
        Me.cmd_OK.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_OK.ImageKey = "exit_16.png"
        Me.cmd_OK.ImageList = Me.V_ImageList16
        Me.cmd_OK.Location = New System.Drawing.Point(583, 4)
        Me.cmd_OK.Name = "cmd_OK"
        Me.cmd_OK.Size = New System.Drawing.Size(115, 37)
        Me.cmd_OK.TabIndex = 0
        Me.cmd_OK.Text = "Übernehmen"
        Me.cmd_OK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmd_OK.UseVisualStyleBackColor = True
        '
        'txt_Sample_5
        '
        Me.txt_Sample_5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Sample_5.Location = New System.Drawing.Point(52, 151)
        Me.txt_Sample_5.Name = "txt_Sample_5"
        Me.txt_Sample_5.Size = New System.Drawing.Size(219, 23)
        Me.txt_Sample_5.TabIndex = 18
        '
        'cmd_PAD_exportbrowse
        '
        Me.cmd_PAD_exportbrowse.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_PAD_exportbrowse.ImageKey = "window_view_16.png"
        Me.cmd_PAD_exportbrowse.ImageList = Me.V_ImageList16
        Me.cmd_PAD_exportbrowse.Location = New System.Drawing.Point(547, 59)
        Me.cmd_PAD_exportbrowse.Name = "cmd_PAD_exportbrowse"
        Me.cmd_PAD_exportbrowse.Size = New System.Drawing.Size(30, 23)
        Me.cmd_PAD_exportbrowse.TabIndex = 16
        Me.cmd_PAD_exportbrowse.UseVisualStyleBackColor = True
        Me.cmd_PAD_exportbrowse.Visible = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(30, 125)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(13, 15)
        Me.Label24.TabIndex = 17
        Me.Label24.Text = "4"
        '
        'txt_Sample_4
        '
        Me.txt_Sample_4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Sample_4.Location = New System.Drawing.Point(52, 121)
        Me.txt_Sample_4.Name = "txt_Sample_4"
        Me.txt_Sample_4.Size = New System.Drawing.Size(219, 23)
        Me.txt_Sample_4.TabIndex = 16
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(30, 95)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(13, 15)
        Me.Label25.TabIndex = 15
        Me.Label25.Text = "3"
        '
        'txt_Sample_3
        '
        Me.txt_Sample_3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Sample_3.Location = New System.Drawing.Point(52, 91)
        Me.txt_Sample_3.Name = "txt_Sample_3"
        Me.txt_Sample_3.Size = New System.Drawing.Size(219, 23)
        Me.txt_Sample_3.TabIndex = 14
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(30, 65)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(13, 15)
        Me.Label26.TabIndex = 13
        Me.Label26.Text = "2"
        '
        'txt_PAD_exportpfad
        '
        Me.txt_PAD_exportpfad.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_PAD_exportpfad.Location = New System.Drawing.Point(148, 59)
        Me.txt_PAD_exportpfad.Name = "txt_PAD_exportpfad"
        Me.txt_PAD_exportpfad.Size = New System.Drawing.Size(391, 23)
        Me.txt_PAD_exportpfad.TabIndex = 15
        Me.txt_PAD_exportpfad.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'txt_Sample_2
        '
        Me.txt_Sample_2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Sample_2.Location = New System.Drawing.Point(52, 61)
        Me.txt_Sample_2.Name = "txt_Sample_2"
        Me.txt_Sample_2.Size = New System.Drawing.Size(219, 23)
        Me.txt_Sample_2.TabIndex = 12
        '
        'chk_PAD_leerenFrage
        '
        Me.chk_PAD_leerenFrage.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chk_PAD_leerenFrage.AutoSize = True
        Me.chk_PAD_leerenFrage.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_PAD_leerenFrage.Location = New System.Drawing.Point(148, 157)
        Me.chk_PAD_leerenFrage.Name = "chk_PAD_leerenFrage"
        Me.chk_PAD_leerenFrage.Size = New System.Drawing.Size(289, 19)
        Me.chk_PAD_leerenFrage.TabIndex = 20
        Me.chk_PAD_leerenFrage.Text = "Bestätigung zum leeren des Bildordners anfordern"
        Me.chk_PAD_leerenFrage.UseVisualStyleBackColor = True
        Me.chk_PAD_leerenFrage.Visible = False
        '
        'chk_PAD_Bildordner
        '
        Me.chk_PAD_Bildordner.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chk_PAD_Bildordner.AutoSize = True
        Me.chk_PAD_Bildordner.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_PAD_Bildordner.Location = New System.Drawing.Point(148, 130)
        Me.chk_PAD_Bildordner.Name = "chk_PAD_Bildordner"
        Me.chk_PAD_Bildordner.Size = New System.Drawing.Size(189, 19)
        Me.chk_PAD_Bildordner.TabIndex = 19
        Me.chk_PAD_Bildordner.Text = "Bildordner pro Patient erstellen"
        Me.chk_PAD_Bildordner.UseVisualStyleBackColor = True
        Me.chk_PAD_Bildordner.Visible = False
        '
        'cmb_PAD_exportauswahl
        '
        Me.cmb_PAD_exportauswahl.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_PAD_exportauswahl.FormattingEnabled = True
        Me.cmb_PAD_exportauswahl.Location = New System.Drawing.Point(148, 89)
        Me.cmb_PAD_exportauswahl.Name = "cmb_PAD_exportauswahl"
        Me.cmb_PAD_exportauswahl.Size = New System.Drawing.Size(145, 23)
        Me.cmb_PAD_exportauswahl.TabIndex = 18
        Me.cmb_PAD_exportauswahl.Visible = False
        '
        'lbl_PAD_export2
        '
        Me.lbl_PAD_export2.AutoSize = True
        Me.lbl_PAD_export2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PAD_export2.Location = New System.Drawing.Point(72, 92)
        Me.lbl_PAD_export2.Name = "lbl_PAD_export2"
        Me.lbl_PAD_export2.Size = New System.Drawing.Size(70, 15)
        Me.lbl_PAD_export2.TabIndex = 17
        Me.lbl_PAD_export2.Text = "Bildauswahl"
        Me.lbl_PAD_export2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_PAD_export2.Visible = False
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.chk_PAD_leerenFrage)
        Me.TabPage9.Controls.Add(Me.chk_PAD_Bildordner)
        Me.TabPage9.Controls.Add(Me.cmb_PAD_exportauswahl)
        Me.TabPage9.Controls.Add(Me.lbl_PAD_export2)
        Me.TabPage9.Controls.Add(Me.lbl_PAD_export1)
        Me.TabPage9.Controls.Add(Me.cmd_PAD_exportbrowse)
        Me.TabPage9.Controls.Add(Me.txt_PAD_exportpfad)
        Me.TabPage9.Controls.Add(Me.chk_PAD_export)
        Me.TabPage9.Location = New System.Drawing.Point(4, 24)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(713, 361)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "PAD"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'lbl_PAD_export1
        '
        Me.lbl_PAD_export1.AutoSize = True
        Me.lbl_PAD_export1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PAD_export1.Location = New System.Drawing.Point(80, 63)
        Me.lbl_PAD_export1.Name = "lbl_PAD_export1"
        Me.lbl_PAD_export1.Size = New System.Drawing.Size(62, 15)
        Me.lbl_PAD_export1.TabIndex = 14
        Me.lbl_PAD_export1.Text = "Datenpfad"
        Me.lbl_PAD_export1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_PAD_export1.Visible = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(30, 35)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(13, 15)
        Me.Label27.TabIndex = 11
        Me.Label27.Text = "1"
        '
        'txt_Sample_1
        '
        Me.txt_Sample_1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Sample_1.Location = New System.Drawing.Point(52, 31)
        Me.txt_Sample_1.Name = "txt_Sample_1"
        Me.txt_Sample_1.Size = New System.Drawing.Size(219, 23)
        Me.txt_Sample_1.TabIndex = 10
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.Label28)
        Me.TabPage8.Controls.Add(Me.txt_Sample_10)
        Me.TabPage8.Controls.Add(Me.Label29)
        Me.TabPage8.Controls.Add(Me.txt_Sample_9)
        Me.TabPage8.Controls.Add(Me.Label30)
        Me.TabPage8.Controls.Add(Me.txt_Sample_8)
        Me.TabPage8.Controls.Add(Me.Label31)
        Me.TabPage8.Controls.Add(Me.txt_Sample_7)
        Me.TabPage8.Controls.Add(Me.Label32)
        Me.TabPage8.Controls.Add(Me.txt_Sample_6)
        Me.TabPage8.Controls.Add(Me.Label23)
        Me.TabPage8.Controls.Add(Me.txt_Sample_5)
        Me.TabPage8.Controls.Add(Me.Label24)
        Me.TabPage8.Controls.Add(Me.txt_Sample_4)
        Me.TabPage8.Controls.Add(Me.Label25)
        Me.TabPage8.Controls.Add(Me.txt_Sample_3)
        Me.TabPage8.Controls.Add(Me.Label26)
        Me.TabPage8.Controls.Add(Me.txt_Sample_2)
        Me.TabPage8.Controls.Add(Me.Label27)
        Me.TabPage8.Controls.Add(Me.txt_Sample_1)
        Me.TabPage8.Location = New System.Drawing.Point(4, 24)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(713, 361)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "Beispiele"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(30, 125)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(13, 15)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "4"
        '
        'cmd_browse_autoimport
        '
        Me.cmd_browse_autoimport.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmd_browse_autoimport.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_browse_autoimport.ImageKey = "window_view_16.png"
        Me.cmd_browse_autoimport.ImageList = Me.V_ImageList16
        Me.cmd_browse_autoimport.Location = New System.Drawing.Point(402, 32)
        Me.cmd_browse_autoimport.Name = "cmd_browse_autoimport"
        Me.cmd_browse_autoimport.Size = New System.Drawing.Size(30, 23)
        Me.cmd_browse_autoimport.TabIndex = 6
        Me.cmd_browse_autoimport.UseVisualStyleBackColor = True
        '
        'ch_BildanederungOrig
        '
        Me.ch_BildanederungOrig.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ch_BildanederungOrig.AutoSize = True
        Me.ch_BildanederungOrig.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ch_BildanederungOrig.Location = New System.Drawing.Point(402, 164)
        Me.ch_BildanederungOrig.Name = "ch_BildanederungOrig"
        Me.ch_BildanederungOrig.Size = New System.Drawing.Size(207, 19)
        Me.ch_BildanederungOrig.TabIndex = 13
        Me.ch_BildanederungOrig.Text = "Bildänderung Original beibehalten"
        Me.ch_BildanederungOrig.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ch_BildanederungOrig.UseVisualStyleBackColor = True
        '
        'ch_SortBrowserDesc
        '
        Me.ch_SortBrowserDesc.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ch_SortBrowserDesc.AutoSize = True
        Me.ch_SortBrowserDesc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ch_SortBrowserDesc.Location = New System.Drawing.Point(194, 139)
        Me.ch_SortBrowserDesc.Name = "ch_SortBrowserDesc"
        Me.ch_SortBrowserDesc.Size = New System.Drawing.Size(155, 19)
        Me.ch_SortBrowserDesc.TabIndex = 12
        Me.ch_SortBrowserDesc.Text = "Bildvorschau absteigend"
        Me.ch_SortBrowserDesc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ch_SortBrowserDesc.UseVisualStyleBackColor = True
        '
        'chk_DEMOgroessemaximieren
        '
        Me.chk_DEMOgroessemaximieren.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chk_DEMOgroessemaximieren.AutoSize = True
        Me.chk_DEMOgroessemaximieren.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_DEMOgroessemaximieren.Location = New System.Drawing.Point(402, 114)
        Me.chk_DEMOgroessemaximieren.Name = "chk_DEMOgroessemaximieren"
        Me.chk_DEMOgroessemaximieren.Size = New System.Drawing.Size(184, 19)
        Me.chk_DEMOgroessemaximieren.TabIndex = 11
        Me.chk_DEMOgroessemaximieren.Text = "Bildgröße im Viewer anpassen"
        Me.chk_DEMOgroessemaximieren.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_DEMOgroessemaximieren.UseVisualStyleBackColor = True
        '
        'chk_Viewergroessemaximieren
        '
        Me.chk_Viewergroessemaximieren.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chk_Viewergroessemaximieren.AutoSize = True
        Me.chk_Viewergroessemaximieren.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Viewergroessemaximieren.Location = New System.Drawing.Point(402, 89)
        Me.chk_Viewergroessemaximieren.Name = "chk_Viewergroessemaximieren"
        Me.chk_Viewergroessemaximieren.Size = New System.Drawing.Size(184, 19)
        Me.chk_Viewergroessemaximieren.TabIndex = 10
        Me.chk_Viewergroessemaximieren.Text = "Bildgröße im Viewer anpassen"
        Me.chk_Viewergroessemaximieren.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_Viewergroessemaximieren.UseVisualStyleBackColor = True
        '
        'txt_Arztname
        '
        Me.txt_Arztname.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txt_Arztname.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Arztname.Location = New System.Drawing.Point(194, 21)
        Me.txt_Arztname.MaxLength = 60
        Me.txt_Arztname.Name = "txt_Arztname"
        Me.txt_Arztname.Size = New System.Drawing.Size(450, 23)
        Me.txt_Arztname.TabIndex = 1
        '
        'Label21
        '
        Me.Label21.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(122, 24)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(67, 15)
        Me.Label21.TabIndex = 9
        Me.Label21.Text = "Arzt/Praxis:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txt_Diashow_Sekunden
        '
        Me.txt_Diashow_Sekunden.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txt_Diashow_Sekunden.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Diashow_Sekunden.Location = New System.Drawing.Point(194, 188)
        Me.txt_Diashow_Sekunden.Name = "txt_Diashow_Sekunden"
        Me.txt_Diashow_Sekunden.Size = New System.Drawing.Size(39, 23)
        Me.txt_Diashow_Sekunden.TabIndex = 5
        '
        'Label20
        '
        Me.Label20.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(63, 191)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(125, 17)
        Me.Label20.TabIndex = 8
        Me.Label20.Text = "Diashow Sekunden"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btn_Sprache
        '
        Me.btn_Sprache.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_Sprache.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Sprache.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Sprache.ImageKey = "documents_exchange_16.png"
        Me.btn_Sprache.ImageList = Me.V_ImageList16
        Me.btn_Sprache.Location = New System.Drawing.Point(194, 277)
        Me.btn_Sprache.Name = "btn_Sprache"
        Me.btn_Sprache.Size = New System.Drawing.Size(171, 29)
        Me.btn_Sprache.TabIndex = 7
        Me.btn_Sprache.Text = "Sprache / Language"
        Me.btn_Sprache.UseVisualStyleBackColor = True
        '
        'txt_AutoImportPfad
        '
        Me.txt_AutoImportPfad.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txt_AutoImportPfad.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_AutoImportPfad.Location = New System.Drawing.Point(3, 33)
        Me.txt_AutoImportPfad.Name = "txt_AutoImportPfad"
        Me.txt_AutoImportPfad.Size = New System.Drawing.Size(391, 23)
        Me.txt_AutoImportPfad.TabIndex = 5
        '
        'chk_exportFrage
        '
        Me.chk_exportFrage.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chk_exportFrage.AutoSize = True
        Me.chk_exportFrage.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_exportFrage.Location = New System.Drawing.Point(345, 287)
        Me.chk_exportFrage.Name = "chk_exportFrage"
        Me.chk_exportFrage.Size = New System.Drawing.Size(228, 19)
        Me.chk_exportFrage.TabIndex = 16
        Me.chk_exportFrage.Text = "Bestätigung vor dem Export anfordern"
        Me.chk_exportFrage.UseVisualStyleBackColor = True
        Me.chk_exportFrage.Visible = False
        '
        'cmb_exportauswahl
        '
        Me.cmb_exportauswahl.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmb_exportauswahl.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_exportauswahl.FormattingEnabled = True
        Me.cmb_exportauswahl.Location = New System.Drawing.Point(181, 285)
        Me.cmb_exportauswahl.Name = "cmb_exportauswahl"
        Me.cmb_exportauswahl.Size = New System.Drawing.Size(145, 23)
        Me.cmb_exportauswahl.TabIndex = 15
        Me.cmb_exportauswahl.Visible = False
        '
        'btn_sel_ExtBildverwaltung
        '
        Me.btn_sel_ExtBildverwaltung.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_sel_ExtBildverwaltung.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_sel_ExtBildverwaltung.ImageIndex = 4
        Me.btn_sel_ExtBildverwaltung.ImageList = Me.V_ImageList16
        Me.btn_sel_ExtBildverwaltung.Location = New System.Drawing.Point(636, 216)
        Me.btn_sel_ExtBildverwaltung.Name = "btn_sel_ExtBildverwaltung"
        Me.btn_sel_ExtBildverwaltung.Size = New System.Drawing.Size(38, 23)
        Me.btn_sel_ExtBildverwaltung.TabIndex = 6
        Me.btn_sel_ExtBildverwaltung.UseVisualStyleBackColor = True
        '
        'txt_extbildbearb
        '
        Me.txt_extbildbearb.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txt_extbildbearb.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_extbildbearb.Location = New System.Drawing.Point(194, 217)
        Me.txt_extbildbearb.Name = "txt_extbildbearb"
        Me.txt_extbildbearb.Size = New System.Drawing.Size(436, 23)
        Me.txt_extbildbearb.TabIndex = 6
        '
        'Label17
        '
        Me.Label17.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(53, 220)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(136, 15)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = "Externe Bildbearbeitung:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ch_pict_Info
        '
        Me.ch_pict_Info.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ch_pict_Info.AutoSize = True
        Me.ch_pict_Info.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ch_pict_Info.Location = New System.Drawing.Point(194, 114)
        Me.ch_pict_Info.Name = "ch_pict_Info"
        Me.ch_pict_Info.Size = New System.Drawing.Size(172, 19)
        Me.ch_pict_Info.TabIndex = 4
        Me.ch_pict_Info.Text = "Bildinformationen anzeigen"
        Me.ch_pict_Info.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ch_pict_Info.UseVisualStyleBackColor = True
        '
        'lbl_export3
        '
        Me.lbl_export3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lbl_export3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_export3.Location = New System.Drawing.Point(0, 288)
        Me.lbl_export3.Name = "lbl_export3"
        Me.lbl_export3.Size = New System.Drawing.Size(175, 25)
        Me.lbl_export3.TabIndex = 12
        Me.lbl_export3.Text = "Bildauswahl"
        Me.lbl_export3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbl_export3.Visible = False
        '
        'chk_ThumbNailText
        '
        Me.chk_ThumbNailText.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chk_ThumbNailText.AutoSize = True
        Me.chk_ThumbNailText.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_ThumbNailText.Location = New System.Drawing.Point(194, 89)
        Me.chk_ThumbNailText.Name = "chk_ThumbNailText"
        Me.chk_ThumbNailText.Size = New System.Drawing.Size(164, 19)
        Me.chk_ThumbNailText.TabIndex = 3
        Me.chk_ThumbNailText.Text = "Bildvorschautext anzeigen"
        Me.chk_ThumbNailText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_ThumbNailText.UseVisualStyleBackColor = True
        '
        'btn_Menu_2
        '
        Me.btn_Menu_2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Menu_2.Location = New System.Drawing.Point(52, 61)
        Me.btn_Menu_2.Name = "btn_Menu_2"
        Me.btn_Menu_2.Size = New System.Drawing.Size(219, 23)
        Me.btn_Menu_2.TabIndex = 2
        '
        'cmb_ThumbnailAnzeige
        '
        Me.cmb_ThumbnailAnzeige.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmb_ThumbnailAnzeige.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_ThumbnailAnzeige.FormattingEnabled = True
        Me.cmb_ThumbnailAnzeige.Location = New System.Drawing.Point(194, 54)
        Me.cmb_ThumbnailAnzeige.Name = "cmb_ThumbnailAnzeige"
        Me.cmb_ThumbnailAnzeige.Size = New System.Drawing.Size(243, 23)
        Me.cmb_ThumbnailAnzeige.TabIndex = 2
        '
        'cmd_browse_autoimport3
        '
        Me.cmd_browse_autoimport3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmd_browse_autoimport3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_browse_autoimport3.ImageKey = "window_view_16.png"
        Me.cmd_browse_autoimport3.ImageList = Me.V_ImageList16
        Me.cmd_browse_autoimport3.Location = New System.Drawing.Point(402, 32)
        Me.cmd_browse_autoimport3.Name = "cmd_browse_autoimport3"
        Me.cmd_browse_autoimport3.Size = New System.Drawing.Size(30, 23)
        Me.cmd_browse_autoimport3.TabIndex = 10
        Me.cmd_browse_autoimport3.UseVisualStyleBackColor = True
        '
        'cmd_browse_autoimport2
        '
        Me.cmd_browse_autoimport2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmd_browse_autoimport2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_browse_autoimport2.ImageKey = "window_view_16.png"
        Me.cmd_browse_autoimport2.ImageList = Me.V_ImageList16
        Me.cmd_browse_autoimport2.Location = New System.Drawing.Point(402, 32)
        Me.cmd_browse_autoimport2.Name = "cmd_browse_autoimport2"
        Me.cmd_browse_autoimport2.Size = New System.Drawing.Size(30, 23)
        Me.cmd_browse_autoimport2.TabIndex = 8
        Me.cmd_browse_autoimport2.UseVisualStyleBackColor = True
        '
        'txt_AutoImportPfad3
        '
        Me.txt_AutoImportPfad3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txt_AutoImportPfad3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_AutoImportPfad3.Location = New System.Drawing.Point(3, 33)
        Me.txt_AutoImportPfad3.Name = "txt_AutoImportPfad3"
        Me.txt_AutoImportPfad3.Size = New System.Drawing.Size(391, 23)
        Me.txt_AutoImportPfad3.TabIndex = 9
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.cmb_StartupWindow)
        Me.TabPage1.Controls.Add(Me.lbl_StartupWindow)
        Me.TabPage1.Controls.Add(Me.chk_VDDSIgnorePRXNR)
        Me.TabPage1.Controls.Add(Me.cmd_VDDSREG)
        Me.TabPage1.Controls.Add(Me.Label41)
        Me.TabPage1.Controls.Add(Me.TabControl4)
        Me.TabPage1.Controls.Add(Me.chk_exportFrage)
        Me.TabPage1.Controls.Add(Me.cmb_exportauswahl)
        Me.TabPage1.Controls.Add(Me.lbl_export3)
        Me.TabPage1.Controls.Add(Me.cmb_exportfunktion)
        Me.TabPage1.Controls.Add(Me.lbl_export2)
        Me.TabPage1.Controls.Add(Me.lbl_export1)
        Me.TabPage1.Controls.Add(Me.cmd_exportbrowse)
        Me.TabPage1.Controls.Add(Me.txt_exportpfad)
        Me.TabPage1.Controls.Add(Me.chk_export)
        Me.TabPage1.Controls.Add(Me.lbl_Patienteninterface)
        Me.TabPage1.Controls.Add(Me.cmb_PatientData)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.cmd_Browse)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.txt_Datenpfad)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(713, 361)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Daten"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'cmb_StartupWindow
        '
        Me.cmb_StartupWindow.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmb_StartupWindow.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_StartupWindow.FormattingEnabled = True
        Me.cmb_StartupWindow.Location = New System.Drawing.Point(181, 90)
        Me.cmb_StartupWindow.Name = "cmb_StartupWindow"
        Me.cmb_StartupWindow.Size = New System.Drawing.Size(181, 23)
        Me.cmb_StartupWindow.TabIndex = 25
        Me.cmb_StartupWindow.Visible = False
        '
        'lbl_StartupWindow
        '
        Me.lbl_StartupWindow.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lbl_StartupWindow.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_StartupWindow.Location = New System.Drawing.Point(3, 91)
        Me.lbl_StartupWindow.Name = "lbl_StartupWindow"
        Me.lbl_StartupWindow.Size = New System.Drawing.Size(172, 20)
        Me.lbl_StartupWindow.TabIndex = 24
        Me.lbl_StartupWindow.Text = "Startfenster bei Aufruf"
        Me.lbl_StartupWindow.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbl_StartupWindow.Visible = False
        '
        'chk_VDDSIgnorePRXNR
        '
        Me.chk_VDDSIgnorePRXNR.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chk_VDDSIgnorePRXNR.AutoSize = True
        Me.chk_VDDSIgnorePRXNR.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_VDDSIgnorePRXNR.Location = New System.Drawing.Point(381, 92)
        Me.chk_VDDSIgnorePRXNR.Name = "chk_VDDSIgnorePRXNR"
        Me.chk_VDDSIgnorePRXNR.Size = New System.Drawing.Size(192, 19)
        Me.chk_VDDSIgnorePRXNR.TabIndex = 23
        Me.chk_VDDSIgnorePRXNR.Text = "VDDS Praxisnummer ignorieren"
        Me.chk_VDDSIgnorePRXNR.UseVisualStyleBackColor = True
        '
        'cmd_VDDSREG
        '
        Me.cmd_VDDSREG.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmd_VDDSREG.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_VDDSREG.ImageKey = "window_view_16.png"
        Me.cmd_VDDSREG.ImageList = Me.V_ImageList16
        Me.cmd_VDDSREG.Location = New System.Drawing.Point(581, 61)
        Me.cmd_VDDSREG.Name = "cmd_VDDSREG"
        Me.cmd_VDDSREG.Size = New System.Drawing.Size(30, 23)
        Me.cmd_VDDSREG.TabIndex = 22
        Me.cmd_VDDSREG.UseVisualStyleBackColor = True
        Me.cmd_VDDSREG.Visible = False
        '
        'Label41
        '
        Me.Label41.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label41.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(28, 145)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(143, 20)
        Me.Label41.TabIndex = 21
        Me.Label41.Text = "AutoImport Pfad 1"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TabControl4
        '
        Me.TabControl4.Controls.Add(Me.TabPageAI1)
        Me.TabControl4.Controls.Add(Me.TabPageAI2)
        Me.TabControl4.Controls.Add(Me.TabPageAI3)
        Me.TabControl4.Controls.Add(Me.TabPageAI4)
        Me.TabControl4.Controls.Add(Me.TabPageAI5)
        Me.TabControl4.Location = New System.Drawing.Point(177, 116)
        Me.TabControl4.Name = "TabControl4"
        Me.TabControl4.SelectedIndex = 0
        Me.TabControl4.Size = New System.Drawing.Size(448, 87)
        Me.TabControl4.TabIndex = 20
        '
        'TabPageAI1
        '
        Me.TabPageAI1.Controls.Add(Me.txt_AutoImportPfad)
        Me.TabPageAI1.Controls.Add(Me.cmd_browse_autoimport)
        Me.TabPageAI1.Location = New System.Drawing.Point(4, 24)
        Me.TabPageAI1.Name = "TabPageAI1"
        Me.TabPageAI1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAI1.Size = New System.Drawing.Size(440, 59)
        Me.TabPageAI1.TabIndex = 0
        Me.TabPageAI1.Text = "1"
        Me.TabPageAI1.UseVisualStyleBackColor = True
        '
        'TabPageAI2
        '
        Me.TabPageAI2.Controls.Add(Me.txt_AutoImportPfad2)
        Me.TabPageAI2.Controls.Add(Me.cmd_browse_autoimport2)
        Me.TabPageAI2.Location = New System.Drawing.Point(4, 24)
        Me.TabPageAI2.Name = "TabPageAI2"
        Me.TabPageAI2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAI2.Size = New System.Drawing.Size(440, 59)
        Me.TabPageAI2.TabIndex = 1
        Me.TabPageAI2.Text = "2"
        Me.TabPageAI2.UseVisualStyleBackColor = True
        '
        'txt_AutoImportPfad2
        '
        Me.txt_AutoImportPfad2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txt_AutoImportPfad2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_AutoImportPfad2.Location = New System.Drawing.Point(3, 33)
        Me.txt_AutoImportPfad2.Name = "txt_AutoImportPfad2"
        Me.txt_AutoImportPfad2.Size = New System.Drawing.Size(391, 23)
        Me.txt_AutoImportPfad2.TabIndex = 7
        '
        'TabPageAI3
        '
        Me.TabPageAI3.Controls.Add(Me.txt_AutoImportPfad3)
        Me.TabPageAI3.Controls.Add(Me.cmd_browse_autoimport3)
        Me.TabPageAI3.Location = New System.Drawing.Point(4, 24)
        Me.TabPageAI3.Name = "TabPageAI3"
        Me.TabPageAI3.Size = New System.Drawing.Size(440, 59)
        Me.TabPageAI3.TabIndex = 2
        Me.TabPageAI3.Text = "3"
        Me.TabPageAI3.UseVisualStyleBackColor = True
        '
        'TabPageAI4
        '
        Me.TabPageAI4.Controls.Add(Me.txt_AutoImportPfad4)
        Me.TabPageAI4.Controls.Add(Me.cmd_browse_autoimport4)
        Me.TabPageAI4.Location = New System.Drawing.Point(4, 24)
        Me.TabPageAI4.Name = "TabPageAI4"
        Me.TabPageAI4.Size = New System.Drawing.Size(440, 59)
        Me.TabPageAI4.TabIndex = 3
        Me.TabPageAI4.Text = "4"
        Me.TabPageAI4.UseVisualStyleBackColor = True
        '
        'txt_AutoImportPfad4
        '
        Me.txt_AutoImportPfad4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txt_AutoImportPfad4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_AutoImportPfad4.Location = New System.Drawing.Point(3, 33)
        Me.txt_AutoImportPfad4.Name = "txt_AutoImportPfad4"
        Me.txt_AutoImportPfad4.Size = New System.Drawing.Size(391, 23)
        Me.txt_AutoImportPfad4.TabIndex = 20
        '
        'cmd_browse_autoimport4
        '
        Me.cmd_browse_autoimport4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmd_browse_autoimport4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_browse_autoimport4.ImageKey = "window_view_16.png"
        Me.cmd_browse_autoimport4.ImageList = Me.V_ImageList16
        Me.cmd_browse_autoimport4.Location = New System.Drawing.Point(402, 32)
        Me.cmd_browse_autoimport4.Name = "cmd_browse_autoimport4"
        Me.cmd_browse_autoimport4.Size = New System.Drawing.Size(30, 23)
        Me.cmd_browse_autoimport4.TabIndex = 21
        Me.cmd_browse_autoimport4.UseVisualStyleBackColor = True
        '
        'TabPageAI5
        '
        Me.TabPageAI5.Controls.Add(Me.txt_AutoImportPfad5)
        Me.TabPageAI5.Controls.Add(Me.cmd_browse_autoimport5)
        Me.TabPageAI5.Location = New System.Drawing.Point(4, 24)
        Me.TabPageAI5.Name = "TabPageAI5"
        Me.TabPageAI5.Size = New System.Drawing.Size(440, 59)
        Me.TabPageAI5.TabIndex = 4
        Me.TabPageAI5.Text = "5"
        Me.TabPageAI5.UseVisualStyleBackColor = True
        '
        'txt_AutoImportPfad5
        '
        Me.txt_AutoImportPfad5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txt_AutoImportPfad5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_AutoImportPfad5.Location = New System.Drawing.Point(3, 33)
        Me.txt_AutoImportPfad5.Name = "txt_AutoImportPfad5"
        Me.txt_AutoImportPfad5.Size = New System.Drawing.Size(391, 23)
        Me.txt_AutoImportPfad5.TabIndex = 20
        '
        'cmd_browse_autoimport5
        '
        Me.cmd_browse_autoimport5.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmd_browse_autoimport5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_browse_autoimport5.ImageKey = "window_view_16.png"
        Me.cmd_browse_autoimport5.ImageList = Me.V_ImageList16
        Me.cmd_browse_autoimport5.Location = New System.Drawing.Point(402, 32)
        Me.cmd_browse_autoimport5.Name = "cmd_browse_autoimport5"
        Me.cmd_browse_autoimport5.Size = New System.Drawing.Size(30, 23)
        Me.cmd_browse_autoimport5.TabIndex = 21
        Me.cmd_browse_autoimport5.UseVisualStyleBackColor = True
        '
        'cmb_exportfunktion
        '
        Me.cmb_exportfunktion.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmb_exportfunktion.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_exportfunktion.FormattingEnabled = True
        Me.cmb_exportfunktion.Location = New System.Drawing.Point(181, 256)
        Me.cmb_exportfunktion.Name = "cmb_exportfunktion"
        Me.cmb_exportfunktion.Size = New System.Drawing.Size(145, 23)
        Me.cmb_exportfunktion.TabIndex = 14
        Me.cmb_exportfunktion.Visible = False
        '
        'lbl_export2
        '
        Me.lbl_export2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lbl_export2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_export2.Location = New System.Drawing.Point(3, 259)
        Me.lbl_export2.Name = "lbl_export2"
        Me.lbl_export2.Size = New System.Drawing.Size(172, 20)
        Me.lbl_export2.TabIndex = 10
        Me.lbl_export2.Text = "Exportfunktion"
        Me.lbl_export2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbl_export2.Visible = False
        '
        'lbl_export1
        '
        Me.lbl_export1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lbl_export1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_export1.Location = New System.Drawing.Point(6, 230)
        Me.lbl_export1.Name = "lbl_export1"
        Me.lbl_export1.Size = New System.Drawing.Size(169, 20)
        Me.lbl_export1.TabIndex = 9
        Me.lbl_export1.Text = "Datenpfad"
        Me.lbl_export1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbl_export1.Visible = False
        '
        'cmd_exportbrowse
        '
        Me.cmd_exportbrowse.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmd_exportbrowse.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_exportbrowse.ImageKey = "window_view_16.png"
        Me.cmd_exportbrowse.ImageList = Me.V_ImageList16
        Me.cmd_exportbrowse.Location = New System.Drawing.Point(580, 227)
        Me.cmd_exportbrowse.Name = "cmd_exportbrowse"
        Me.cmd_exportbrowse.Size = New System.Drawing.Size(30, 23)
        Me.cmd_exportbrowse.TabIndex = 13
        Me.cmd_exportbrowse.UseVisualStyleBackColor = True
        Me.cmd_exportbrowse.Visible = False
        '
        'txt_exportpfad
        '
        Me.txt_exportpfad.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txt_exportpfad.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_exportpfad.Location = New System.Drawing.Point(181, 227)
        Me.txt_exportpfad.Name = "txt_exportpfad"
        Me.txt_exportpfad.Size = New System.Drawing.Size(391, 23)
        Me.txt_exportpfad.TabIndex = 12
        Me.txt_exportpfad.Visible = False
        '
        'chk_export
        '
        Me.chk_export.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chk_export.AutoSize = True
        Me.chk_export.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_export.Location = New System.Drawing.Point(181, 206)
        Me.chk_export.Name = "chk_export"
        Me.chk_export.Size = New System.Drawing.Size(154, 19)
        Me.chk_export.TabIndex = 11
        Me.chk_export.Text = "Datenexport aktivieren   "
        Me.chk_export.UseVisualStyleBackColor = True
        '
        'lbl_Patienteninterface
        '
        Me.lbl_Patienteninterface.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lbl_Patienteninterface.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Patienteninterface.Location = New System.Drawing.Point(368, 91)
        Me.lbl_Patienteninterface.Name = "lbl_Patienteninterface"
        Me.lbl_Patienteninterface.Size = New System.Drawing.Size(326, 22)
        Me.lbl_Patienteninterface.TabIndex = 5
        Me.lbl_Patienteninterface.Text = "..."
        Me.lbl_Patienteninterface.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmb_PatientData
        '
        Me.cmb_PatientData.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmb_PatientData.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_PatientData.FormattingEnabled = True
        Me.cmb_PatientData.Location = New System.Drawing.Point(181, 61)
        Me.cmb_PatientData.Name = "cmb_PatientData"
        Me.cmb_PatientData.Size = New System.Drawing.Size(391, 23)
        Me.cmb_PatientData.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(0, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(175, 20)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Patientendatenübergabe"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmd_Browse
        '
        Me.cmd_Browse.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.cmd_Browse.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_Browse.ImageKey = "window_view_16.png"
        Me.cmd_Browse.ImageList = Me.V_ImageList16
        Me.cmd_Browse.Location = New System.Drawing.Point(580, 30)
        Me.cmd_Browse.Name = "cmd_Browse"
        Me.cmd_Browse.Size = New System.Drawing.Size(30, 23)
        Me.cmd_Browse.TabIndex = 2
        Me.cmd_Browse.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(171, 20)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Datenpfad"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txt_Datenpfad
        '
        Me.txt_Datenpfad.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.txt_Datenpfad.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Datenpfad.Location = New System.Drawing.Point(181, 31)
        Me.txt_Datenpfad.Name = "txt_Datenpfad"
        Me.txt_Datenpfad.Size = New System.Drawing.Size(391, 23)
        Me.txt_Datenpfad.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(42, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(146, 15)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Bildvorschau - Darstellung"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Info_FootPedal)
        Me.TabPage3.Controls.Add(Me.lblFootpedal)
        Me.TabPage3.Controls.Add(Me.chk_VideoViewergroessemaximieren)
        Me.TabPage3.Controls.Add(Me.btn_Kennwort)
        Me.TabPage3.Controls.Add(Me.ch_WordDruckeSpeichern)
        Me.TabPage3.Controls.Add(Me.ch_BildanederungOrig)
        Me.TabPage3.Controls.Add(Me.ch_SortBrowserDesc)
        Me.TabPage3.Controls.Add(Me.chk_DEMOgroessemaximieren)
        Me.TabPage3.Controls.Add(Me.chk_Viewergroessemaximieren)
        Me.TabPage3.Controls.Add(Me.txt_Arztname)
        Me.TabPage3.Controls.Add(Me.Label21)
        Me.TabPage3.Controls.Add(Me.txt_Diashow_Sekunden)
        Me.TabPage3.Controls.Add(Me.Label20)
        Me.TabPage3.Controls.Add(Me.btn_Sprache)
        Me.TabPage3.Controls.Add(Me.btn_sel_ExtBildverwaltung)
        Me.TabPage3.Controls.Add(Me.txt_extbildbearb)
        Me.TabPage3.Controls.Add(Me.Label17)
        Me.TabPage3.Controls.Add(Me.ch_pict_Info)
        Me.TabPage3.Controls.Add(Me.chk_ThumbNailText)
        Me.TabPage3.Controls.Add(Me.cmb_ThumbnailAnzeige)
        Me.TabPage3.Controls.Add(Me.Label3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(713, 361)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Allgemein"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Info_FootPedal
        '
        Me.Info_FootPedal.AutoSize = True
        Me.Info_FootPedal.Location = New System.Drawing.Point(195, 253)
        Me.Info_FootPedal.Name = "Info_FootPedal"
        Me.Info_FootPedal.Size = New System.Drawing.Size(37, 15)
        Me.Info_FootPedal.TabIndex = 18
        Me.Info_FootPedal.Text = "None"
        '
        'lblFootpedal
        '
        Me.lblFootpedal.AutoSize = True
        Me.lblFootpedal.Location = New System.Drawing.Point(119, 253)
        Me.lblFootpedal.Name = "lblFootpedal"
        Me.lblFootpedal.Size = New System.Drawing.Size(69, 15)
        Me.lblFootpedal.TabIndex = 17
        Me.lblFootpedal.Text = "Foot Pedal:"
        '
        'chk_VideoViewergroessemaximieren
        '
        Me.chk_VideoViewergroessemaximieren.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.chk_VideoViewergroessemaximieren.AutoSize = True
        Me.chk_VideoViewergroessemaximieren.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_VideoViewergroessemaximieren.Location = New System.Drawing.Point(402, 139)
        Me.chk_VideoViewergroessemaximieren.Name = "chk_VideoViewergroessemaximieren"
        Me.chk_VideoViewergroessemaximieren.Size = New System.Drawing.Size(217, 19)
        Me.chk_VideoViewergroessemaximieren.TabIndex = 16
        Me.chk_VideoViewergroessemaximieren.Text = "Bildgröße im Video Viewer anpassen"
        Me.chk_VideoViewergroessemaximieren.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chk_VideoViewergroessemaximieren.UseVisualStyleBackColor = True
        '
        'btn_Kennwort
        '
        Me.btn_Kennwort.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_Kennwort.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Kennwort.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Kennwort.ImageKey = "keys_16.png"
        Me.btn_Kennwort.ImageList = Me.V_ImageList16
        Me.btn_Kennwort.Location = New System.Drawing.Point(523, 277)
        Me.btn_Kennwort.Name = "btn_Kennwort"
        Me.btn_Kennwort.Size = New System.Drawing.Size(107, 29)
        Me.btn_Kennwort.TabIndex = 15
        Me.btn_Kennwort.Text = "Kennwort"
        Me.btn_Kennwort.UseVisualStyleBackColor = True
        '
        'ch_WordDruckeSpeichern
        '
        Me.ch_WordDruckeSpeichern.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ch_WordDruckeSpeichern.AutoSize = True
        Me.ch_WordDruckeSpeichern.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ch_WordDruckeSpeichern.Location = New System.Drawing.Point(194, 164)
        Me.ch_WordDruckeSpeichern.Name = "ch_WordDruckeSpeichern"
        Me.ch_WordDruckeSpeichern.Size = New System.Drawing.Size(149, 19)
        Me.ch_WordDruckeSpeichern.TabIndex = 14
        Me.ch_WordDruckeSpeichern.Text = "Word Drucke speichern"
        Me.ch_WordDruckeSpeichern.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ch_WordDruckeSpeichern.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(721, 389)
        Me.TabControl1.TabIndex = 6
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.grpVideoConfig)
        Me.TabPage2.Controls.Add(Me.TabControl2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(713, 361)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Videoquelle"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'grpVideoConfig
        '
        Me.grpVideoConfig.Controls.Add(Me.btn_vidconfig2)
        Me.grpVideoConfig.Controls.Add(Me.btn_vidconfig1)
        Me.grpVideoConfig.Controls.Add(Me.btn_vidconfig)
        Me.grpVideoConfig.Location = New System.Drawing.Point(563, 14)
        Me.grpVideoConfig.Name = "grpVideoConfig"
        Me.grpVideoConfig.Size = New System.Drawing.Size(144, 114)
        Me.grpVideoConfig.TabIndex = 17
        Me.grpVideoConfig.TabStop = False
        '
        'btn_vidconfig2
        '
        Me.btn_vidconfig2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_vidconfig2.Location = New System.Drawing.Point(1, 84)
        Me.btn_vidconfig2.Name = "btn_vidconfig2"
        Me.btn_vidconfig2.Size = New System.Drawing.Size(143, 24)
        Me.btn_vidconfig2.TabIndex = 10
        Me.btn_vidconfig2.Text = "Delete .Set File"
        Me.btn_vidconfig2.UseVisualStyleBackColor = True
        Me.btn_vidconfig2.Visible = False
        '
        'btn_vidconfig1
        '
        Me.btn_vidconfig1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_vidconfig1.Location = New System.Drawing.Point(1, 46)
        Me.btn_vidconfig1.Name = "btn_vidconfig1"
        Me.btn_vidconfig1.Size = New System.Drawing.Size(143, 24)
        Me.btn_vidconfig1.TabIndex = 9
        Me.btn_vidconfig1.Text = "Video Capture Filter"
        Me.btn_vidconfig1.UseVisualStyleBackColor = True
        '
        'btn_vidconfig
        '
        Me.btn_vidconfig.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_vidconfig.Location = New System.Drawing.Point(1, 16)
        Me.btn_vidconfig.Name = "btn_vidconfig"
        Me.btn_vidconfig.Size = New System.Drawing.Size(143, 24)
        Me.btn_vidconfig.TabIndex = 8
        Me.btn_vidconfig.Text = "Video Capture Pin"
        Me.btn_vidconfig.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabVid1)
        Me.TabControl2.Controls.Add(Me.TabVid2)
        Me.TabControl2.Controls.Add(Me.TabVid3)
        Me.TabControl2.Location = New System.Drawing.Point(8, 6)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(553, 286)
        Me.TabControl2.TabIndex = 16
        '
        'TabVid1
        '
        Me.TabVid1.Controls.Add(Me.chk_UVC_Device)
        Me.TabVid1.Controls.Add(Me.Label38)
        Me.TabVid1.Controls.Add(Me.txt_VideoButtonVerzoegerung)
        Me.TabVid1.Controls.Add(Me.chk_VideoaufnahmeInterfaceFP)
        Me.TabVid1.Controls.Add(Me.cmb_Bildformat)
        Me.TabVid1.Controls.Add(Me.Label18)
        Me.TabVid1.Controls.Add(Me.chk_Videogroessemaximieren)
        Me.TabVid1.Controls.Add(Me.cmb_VideoaufnahmeInterface_Verzoegerung)
        Me.TabVid1.Controls.Add(Me.Label7)
        Me.TabVid1.Controls.Add(Me.cmb_VideoaufnahmeInterface)
        Me.TabVid1.Controls.Add(Me.Label5)
        Me.TabVid1.Controls.Add(Me.Label1)
        Me.TabVid1.Controls.Add(Me.cmb_Videodevice)
        Me.TabVid1.Location = New System.Drawing.Point(4, 24)
        Me.TabVid1.Name = "TabVid1"
        Me.TabVid1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabVid1.Size = New System.Drawing.Size(545, 258)
        Me.TabVid1.TabIndex = 0
        Me.TabVid1.Text = "1"
        Me.TabVid1.UseVisualStyleBackColor = True
        '
        'chk_UVC_Device
        '
        Me.chk_UVC_Device.AutoSize = True
        Me.chk_UVC_Device.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_UVC_Device.Location = New System.Drawing.Point(428, 51)
        Me.chk_UVC_Device.Name = "chk_UVC_Device"
        Me.chk_UVC_Device.Size = New System.Drawing.Size(49, 19)
        Me.chk_UVC_Device.TabIndex = 29
        Me.chk_UVC_Device.Text = "UVC"
        Me.chk_UVC_Device.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(17, 52)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(174, 20)
        Me.Label38.TabIndex = 27
        Me.Label38.Text = "Bildstablilisator"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txt_VideoButtonVerzoegerung
        '
        Me.txt_VideoButtonVerzoegerung.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_VideoButtonVerzoegerung.Location = New System.Drawing.Point(202, 49)
        Me.txt_VideoButtonVerzoegerung.Name = "txt_VideoButtonVerzoegerung"
        Me.txt_VideoButtonVerzoegerung.Size = New System.Drawing.Size(25, 23)
        Me.txt_VideoButtonVerzoegerung.TabIndex = 26
        '
        'chk_VideoaufnahmeInterfaceFP
        '
        Me.chk_VideoaufnahmeInterfaceFP.AutoSize = True
        Me.chk_VideoaufnahmeInterfaceFP.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_VideoaufnahmeInterfaceFP.Location = New System.Drawing.Point(345, 118)
        Me.chk_VideoaufnahmeInterfaceFP.Name = "chk_VideoaufnahmeInterfaceFP"
        Me.chk_VideoaufnahmeInterfaceFP.Size = New System.Drawing.Size(75, 19)
        Me.chk_VideoaufnahmeInterfaceFP.TabIndex = 25
        Me.chk_VideoaufnahmeInterfaceFP.Text = "Fußtaster"
        Me.chk_VideoaufnahmeInterfaceFP.UseVisualStyleBackColor = True
        Me.chk_VideoaufnahmeInterfaceFP.Visible = False
        '
        'cmb_Bildformat
        '
        Me.cmb_Bildformat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Bildformat.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_Bildformat.FormattingEnabled = True
        Me.cmb_Bildformat.Location = New System.Drawing.Point(202, 178)
        Me.cmb_Bildformat.Name = "cmb_Bildformat"
        Me.cmb_Bildformat.Size = New System.Drawing.Size(140, 23)
        Me.cmb_Bildformat.TabIndex = 24
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(15, 181)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(176, 20)
        Me.Label18.TabIndex = 23
        Me.Label18.Text = "Bildformat"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chk_Videogroessemaximieren
        '
        Me.chk_Videogroessemaximieren.AutoSize = True
        Me.chk_Videogroessemaximieren.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Videogroessemaximieren.Location = New System.Drawing.Point(202, 79)
        Me.chk_Videogroessemaximieren.Name = "chk_Videogroessemaximieren"
        Me.chk_Videogroessemaximieren.Size = New System.Drawing.Size(244, 19)
        Me.chk_Videogroessemaximieren.TabIndex = 22
        Me.chk_Videogroessemaximieren.Text = "Videovorschau an Fenstergröße anpassen"
        Me.chk_Videogroessemaximieren.UseVisualStyleBackColor = True
        '
        'cmb_VideoaufnahmeInterface_Verzoegerung
        '
        Me.cmb_VideoaufnahmeInterface_Verzoegerung.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_VideoaufnahmeInterface_Verzoegerung.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_VideoaufnahmeInterface_Verzoegerung.FormattingEnabled = True
        Me.cmb_VideoaufnahmeInterface_Verzoegerung.Location = New System.Drawing.Point(202, 147)
        Me.cmb_VideoaufnahmeInterface_Verzoegerung.Name = "cmb_VideoaufnahmeInterface_Verzoegerung"
        Me.cmb_VideoaufnahmeInterface_Verzoegerung.Size = New System.Drawing.Size(140, 23)
        Me.cmb_VideoaufnahmeInterface_Verzoegerung.TabIndex = 21
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(11, 150)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(180, 20)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Verzögerung / Bildpause"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmb_VideoaufnahmeInterface
        '
        Me.cmb_VideoaufnahmeInterface.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_VideoaufnahmeInterface.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_VideoaufnahmeInterface.FormattingEnabled = True
        Me.cmb_VideoaufnahmeInterface.Location = New System.Drawing.Point(202, 116)
        Me.cmb_VideoaufnahmeInterface.Name = "cmb_VideoaufnahmeInterface"
        Me.cmb_VideoaufnahmeInterface.Size = New System.Drawing.Size(140, 23)
        Me.cmb_VideoaufnahmeInterface.TabIndex = 19
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(17, 119)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(174, 20)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Bildaufnahmesteuerung"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(185, 20)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Videoquelle     Bildaufnahme"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmb_Videodevice
        '
        Me.cmb_Videodevice.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_Videodevice.FormattingEnabled = True
        Me.cmb_Videodevice.Location = New System.Drawing.Point(202, 18)
        Me.cmb_Videodevice.Name = "cmb_Videodevice"
        Me.cmb_Videodevice.Size = New System.Drawing.Size(275, 23)
        Me.cmb_Videodevice.TabIndex = 16
        '
        'TabVid2
        '
        Me.TabVid2.Controls.Add(Me.chk_UVC_Device_2)
        Me.TabVid2.Controls.Add(Me.Label38_2)
        Me.TabVid2.Controls.Add(Me.txt_VideoButtonVerzoegerung_2)
        Me.TabVid2.Controls.Add(Me.chk_VideoaufnahmeInterfaceFP_2)
        Me.TabVid2.Controls.Add(Me.cmb_Bildformat_2)
        Me.TabVid2.Controls.Add(Me.Label18_2)
        Me.TabVid2.Controls.Add(Me.chk_Videogroessemaximieren_2)
        Me.TabVid2.Controls.Add(Me.cmb_VideoaufnahmeInterface_Verzoegerung_2)
        Me.TabVid2.Controls.Add(Me.Label7_2)
        Me.TabVid2.Controls.Add(Me.cmb_VideoaufnahmeInterface_2)
        Me.TabVid2.Controls.Add(Me.Label5_2)
        Me.TabVid2.Controls.Add(Me.Label1_2)
        Me.TabVid2.Controls.Add(Me.cmb_Videodevice_2)
        Me.TabVid2.Location = New System.Drawing.Point(4, 24)
        Me.TabVid2.Name = "TabVid2"
        Me.TabVid2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabVid2.Size = New System.Drawing.Size(545, 258)
        Me.TabVid2.TabIndex = 1
        Me.TabVid2.Text = "2"
        Me.TabVid2.UseVisualStyleBackColor = True
        '
        'chk_UVC_Device_2
        '
        Me.chk_UVC_Device_2.AutoSize = True
        Me.chk_UVC_Device_2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_UVC_Device_2.Location = New System.Drawing.Point(428, 51)
        Me.chk_UVC_Device_2.Name = "chk_UVC_Device_2"
        Me.chk_UVC_Device_2.Size = New System.Drawing.Size(49, 19)
        Me.chk_UVC_Device_2.TabIndex = 40
        Me.chk_UVC_Device_2.Text = "UVC"
        Me.chk_UVC_Device_2.UseVisualStyleBackColor = True
        '
        'Label38_2
        '
        Me.Label38_2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38_2.Location = New System.Drawing.Point(17, 52)
        Me.Label38_2.Name = "Label38_2"
        Me.Label38_2.Size = New System.Drawing.Size(174, 20)
        Me.Label38_2.TabIndex = 39
        Me.Label38_2.Text = "Bildstablilisator"
        Me.Label38_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txt_VideoButtonVerzoegerung_2
        '
        Me.txt_VideoButtonVerzoegerung_2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_VideoButtonVerzoegerung_2.Location = New System.Drawing.Point(202, 49)
        Me.txt_VideoButtonVerzoegerung_2.Name = "txt_VideoButtonVerzoegerung_2"
        Me.txt_VideoButtonVerzoegerung_2.Size = New System.Drawing.Size(25, 23)
        Me.txt_VideoButtonVerzoegerung_2.TabIndex = 38
        '
        'chk_VideoaufnahmeInterfaceFP_2
        '
        Me.chk_VideoaufnahmeInterfaceFP_2.AutoSize = True
        Me.chk_VideoaufnahmeInterfaceFP_2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_VideoaufnahmeInterfaceFP_2.Location = New System.Drawing.Point(345, 118)
        Me.chk_VideoaufnahmeInterfaceFP_2.Name = "chk_VideoaufnahmeInterfaceFP_2"
        Me.chk_VideoaufnahmeInterfaceFP_2.Size = New System.Drawing.Size(75, 19)
        Me.chk_VideoaufnahmeInterfaceFP_2.TabIndex = 37
        Me.chk_VideoaufnahmeInterfaceFP_2.Text = "Fußtaster"
        Me.chk_VideoaufnahmeInterfaceFP_2.UseVisualStyleBackColor = True
        Me.chk_VideoaufnahmeInterfaceFP_2.Visible = False
        '
        'cmb_Bildformat_2
        '
        Me.cmb_Bildformat_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Bildformat_2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_Bildformat_2.FormattingEnabled = True
        Me.cmb_Bildformat_2.Location = New System.Drawing.Point(202, 178)
        Me.cmb_Bildformat_2.Name = "cmb_Bildformat_2"
        Me.cmb_Bildformat_2.Size = New System.Drawing.Size(140, 23)
        Me.cmb_Bildformat_2.TabIndex = 36
        '
        'Label18_2
        '
        Me.Label18_2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18_2.Location = New System.Drawing.Point(15, 181)
        Me.Label18_2.Name = "Label18_2"
        Me.Label18_2.Size = New System.Drawing.Size(176, 20)
        Me.Label18_2.TabIndex = 35
        Me.Label18_2.Text = "Bildformat"
        Me.Label18_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chk_Videogroessemaximieren_2
        '
        Me.chk_Videogroessemaximieren_2.AutoSize = True
        Me.chk_Videogroessemaximieren_2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Videogroessemaximieren_2.Location = New System.Drawing.Point(202, 79)
        Me.chk_Videogroessemaximieren_2.Name = "chk_Videogroessemaximieren_2"
        Me.chk_Videogroessemaximieren_2.Size = New System.Drawing.Size(244, 19)
        Me.chk_Videogroessemaximieren_2.TabIndex = 34
        Me.chk_Videogroessemaximieren_2.Text = "Videovorschau an Fenstergröße anpassen"
        Me.chk_Videogroessemaximieren_2.UseVisualStyleBackColor = True
        '
        'cmb_VideoaufnahmeInterface_Verzoegerung_2
        '
        Me.cmb_VideoaufnahmeInterface_Verzoegerung_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_VideoaufnahmeInterface_Verzoegerung_2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_VideoaufnahmeInterface_Verzoegerung_2.FormattingEnabled = True
        Me.cmb_VideoaufnahmeInterface_Verzoegerung_2.Location = New System.Drawing.Point(202, 147)
        Me.cmb_VideoaufnahmeInterface_Verzoegerung_2.Name = "cmb_VideoaufnahmeInterface_Verzoegerung_2"
        Me.cmb_VideoaufnahmeInterface_Verzoegerung_2.Size = New System.Drawing.Size(140, 23)
        Me.cmb_VideoaufnahmeInterface_Verzoegerung_2.TabIndex = 33
        '
        'Label7_2
        '
        Me.Label7_2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7_2.Location = New System.Drawing.Point(11, 150)
        Me.Label7_2.Name = "Label7_2"
        Me.Label7_2.Size = New System.Drawing.Size(180, 20)
        Me.Label7_2.TabIndex = 32
        Me.Label7_2.Text = "Verzögerung / Bildpause"
        Me.Label7_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmb_VideoaufnahmeInterface_2
        '
        Me.cmb_VideoaufnahmeInterface_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_VideoaufnahmeInterface_2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_VideoaufnahmeInterface_2.FormattingEnabled = True
        Me.cmb_VideoaufnahmeInterface_2.Location = New System.Drawing.Point(202, 116)
        Me.cmb_VideoaufnahmeInterface_2.Name = "cmb_VideoaufnahmeInterface_2"
        Me.cmb_VideoaufnahmeInterface_2.Size = New System.Drawing.Size(140, 23)
        Me.cmb_VideoaufnahmeInterface_2.TabIndex = 31
        '
        'Label5_2
        '
        Me.Label5_2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_2.Location = New System.Drawing.Point(17, 119)
        Me.Label5_2.Name = "Label5_2"
        Me.Label5_2.Size = New System.Drawing.Size(174, 20)
        Me.Label5_2.TabIndex = 30
        Me.Label5_2.Text = "Bildaufnahmesteuerung"
        Me.Label5_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1_2
        '
        Me.Label1_2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1_2.Location = New System.Drawing.Point(15, 21)
        Me.Label1_2.Name = "Label1_2"
        Me.Label1_2.Size = New System.Drawing.Size(176, 20)
        Me.Label1_2.TabIndex = 29
        Me.Label1_2.Text = "Videoquelle     Bildaufnahme"
        Me.Label1_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmb_Videodevice_2
        '
        Me.cmb_Videodevice_2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_Videodevice_2.FormattingEnabled = True
        Me.cmb_Videodevice_2.Location = New System.Drawing.Point(202, 18)
        Me.cmb_Videodevice_2.Name = "cmb_Videodevice_2"
        Me.cmb_Videodevice_2.Size = New System.Drawing.Size(275, 23)
        Me.cmb_Videodevice_2.TabIndex = 28
        '
        'TabVid3
        '
        Me.TabVid3.Controls.Add(Me.chk_UVC_Device_3)
        Me.TabVid3.Controls.Add(Me.Label38_3)
        Me.TabVid3.Controls.Add(Me.txt_VideoButtonVerzoegerung_3)
        Me.TabVid3.Controls.Add(Me.chk_VideoaufnahmeInterfaceFP_3)
        Me.TabVid3.Controls.Add(Me.cmb_Bildformat_3)
        Me.TabVid3.Controls.Add(Me.Label18_3)
        Me.TabVid3.Controls.Add(Me.chk_Videogroessemaximieren_3)
        Me.TabVid3.Controls.Add(Me.cmb_VideoaufnahmeInterface_Verzoegerung_3)
        Me.TabVid3.Controls.Add(Me.Label7_3)
        Me.TabVid3.Controls.Add(Me.cmb_VideoaufnahmeInterface_3)
        Me.TabVid3.Controls.Add(Me.Label5_3)
        Me.TabVid3.Controls.Add(Me.Label1_3)
        Me.TabVid3.Controls.Add(Me.cmb_Videodevice_3)
        Me.TabVid3.Location = New System.Drawing.Point(4, 24)
        Me.TabVid3.Name = "TabVid3"
        Me.TabVid3.Size = New System.Drawing.Size(545, 258)
        Me.TabVid3.TabIndex = 2
        Me.TabVid3.Text = "3"
        Me.TabVid3.UseVisualStyleBackColor = True
        '
        'chk_UVC_Device_3
        '
        Me.chk_UVC_Device_3.AutoSize = True
        Me.chk_UVC_Device_3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_UVC_Device_3.Location = New System.Drawing.Point(428, 51)
        Me.chk_UVC_Device_3.Name = "chk_UVC_Device_3"
        Me.chk_UVC_Device_3.Size = New System.Drawing.Size(49, 19)
        Me.chk_UVC_Device_3.TabIndex = 52
        Me.chk_UVC_Device_3.Text = "UVC"
        Me.chk_UVC_Device_3.UseVisualStyleBackColor = True
        '
        'Label38_3
        '
        Me.Label38_3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38_3.Location = New System.Drawing.Point(17, 52)
        Me.Label38_3.Name = "Label38_3"
        Me.Label38_3.Size = New System.Drawing.Size(174, 20)
        Me.Label38_3.TabIndex = 51
        Me.Label38_3.Text = "Bildstablilisator"
        Me.Label38_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txt_VideoButtonVerzoegerung_3
        '
        Me.txt_VideoButtonVerzoegerung_3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_VideoButtonVerzoegerung_3.Location = New System.Drawing.Point(202, 49)
        Me.txt_VideoButtonVerzoegerung_3.Name = "txt_VideoButtonVerzoegerung_3"
        Me.txt_VideoButtonVerzoegerung_3.Size = New System.Drawing.Size(25, 23)
        Me.txt_VideoButtonVerzoegerung_3.TabIndex = 50
        '
        'chk_VideoaufnahmeInterfaceFP_3
        '
        Me.chk_VideoaufnahmeInterfaceFP_3.AutoSize = True
        Me.chk_VideoaufnahmeInterfaceFP_3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_VideoaufnahmeInterfaceFP_3.Location = New System.Drawing.Point(345, 118)
        Me.chk_VideoaufnahmeInterfaceFP_3.Name = "chk_VideoaufnahmeInterfaceFP_3"
        Me.chk_VideoaufnahmeInterfaceFP_3.Size = New System.Drawing.Size(75, 19)
        Me.chk_VideoaufnahmeInterfaceFP_3.TabIndex = 49
        Me.chk_VideoaufnahmeInterfaceFP_3.Text = "Fußtaster"
        Me.chk_VideoaufnahmeInterfaceFP_3.UseVisualStyleBackColor = True
        Me.chk_VideoaufnahmeInterfaceFP_3.Visible = False
        '
        'cmb_Bildformat_3
        '
        Me.cmb_Bildformat_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_Bildformat_3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_Bildformat_3.FormattingEnabled = True
        Me.cmb_Bildformat_3.Location = New System.Drawing.Point(202, 178)
        Me.cmb_Bildformat_3.Name = "cmb_Bildformat_3"
        Me.cmb_Bildformat_3.Size = New System.Drawing.Size(140, 23)
        Me.cmb_Bildformat_3.TabIndex = 48
        '
        'Label18_3
        '
        Me.Label18_3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18_3.Location = New System.Drawing.Point(15, 181)
        Me.Label18_3.Name = "Label18_3"
        Me.Label18_3.Size = New System.Drawing.Size(176, 20)
        Me.Label18_3.TabIndex = 47
        Me.Label18_3.Text = "Bildformat"
        Me.Label18_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chk_Videogroessemaximieren_3
        '
        Me.chk_Videogroessemaximieren_3.AutoSize = True
        Me.chk_Videogroessemaximieren_3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Videogroessemaximieren_3.Location = New System.Drawing.Point(202, 79)
        Me.chk_Videogroessemaximieren_3.Name = "chk_Videogroessemaximieren_3"
        Me.chk_Videogroessemaximieren_3.Size = New System.Drawing.Size(244, 19)
        Me.chk_Videogroessemaximieren_3.TabIndex = 46
        Me.chk_Videogroessemaximieren_3.Text = "Videovorschau an Fenstergröße anpassen"
        Me.chk_Videogroessemaximieren_3.UseVisualStyleBackColor = True
        '
        'cmb_VideoaufnahmeInterface_Verzoegerung_3
        '
        Me.cmb_VideoaufnahmeInterface_Verzoegerung_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_VideoaufnahmeInterface_Verzoegerung_3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_VideoaufnahmeInterface_Verzoegerung_3.FormattingEnabled = True
        Me.cmb_VideoaufnahmeInterface_Verzoegerung_3.Location = New System.Drawing.Point(202, 147)
        Me.cmb_VideoaufnahmeInterface_Verzoegerung_3.Name = "cmb_VideoaufnahmeInterface_Verzoegerung_3"
        Me.cmb_VideoaufnahmeInterface_Verzoegerung_3.Size = New System.Drawing.Size(140, 23)
        Me.cmb_VideoaufnahmeInterface_Verzoegerung_3.TabIndex = 45
        '
        'Label7_3
        '
        Me.Label7_3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7_3.Location = New System.Drawing.Point(11, 150)
        Me.Label7_3.Name = "Label7_3"
        Me.Label7_3.Size = New System.Drawing.Size(180, 20)
        Me.Label7_3.TabIndex = 44
        Me.Label7_3.Text = "Verzögerung / Bildpause"
        Me.Label7_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmb_VideoaufnahmeInterface_3
        '
        Me.cmb_VideoaufnahmeInterface_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_VideoaufnahmeInterface_3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_VideoaufnahmeInterface_3.FormattingEnabled = True
        Me.cmb_VideoaufnahmeInterface_3.Location = New System.Drawing.Point(202, 116)
        Me.cmb_VideoaufnahmeInterface_3.Name = "cmb_VideoaufnahmeInterface_3"
        Me.cmb_VideoaufnahmeInterface_3.Size = New System.Drawing.Size(140, 23)
        Me.cmb_VideoaufnahmeInterface_3.TabIndex = 43
        '
        'Label5_3
        '
        Me.Label5_3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5_3.Location = New System.Drawing.Point(17, 119)
        Me.Label5_3.Name = "Label5_3"
        Me.Label5_3.Size = New System.Drawing.Size(174, 20)
        Me.Label5_3.TabIndex = 42
        Me.Label5_3.Text = "Bildaufnahmesteuerung"
        Me.Label5_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1_3
        '
        Me.Label1_3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1_3.Location = New System.Drawing.Point(15, 21)
        Me.Label1_3.Name = "Label1_3"
        Me.Label1_3.Size = New System.Drawing.Size(176, 20)
        Me.Label1_3.TabIndex = 41
        Me.Label1_3.Text = "Videoquelle     Bildaufnahme"
        Me.Label1_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmb_Videodevice_3
        '
        Me.cmb_Videodevice_3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_Videodevice_3.FormattingEnabled = True
        Me.cmb_Videodevice_3.Location = New System.Drawing.Point(202, 18)
        Me.cmb_Videodevice_3.Name = "cmb_Videodevice_3"
        Me.cmb_Videodevice_3.Size = New System.Drawing.Size(275, 23)
        Me.cmb_Videodevice_3.TabIndex = 40
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label16)
        Me.TabPage4.Controls.Add(Me.btn_Menu_10)
        Me.TabPage4.Controls.Add(Me.Label15)
        Me.TabPage4.Controls.Add(Me.btn_Menu_9)
        Me.TabPage4.Controls.Add(Me.Label14)
        Me.TabPage4.Controls.Add(Me.btn_Menu_8)
        Me.TabPage4.Controls.Add(Me.Label13)
        Me.TabPage4.Controls.Add(Me.btn_Menu_7)
        Me.TabPage4.Controls.Add(Me.Label12)
        Me.TabPage4.Controls.Add(Me.btn_Menu_6)
        Me.TabPage4.Controls.Add(Me.Label11)
        Me.TabPage4.Controls.Add(Me.btn_Menu_5)
        Me.TabPage4.Controls.Add(Me.Label10)
        Me.TabPage4.Controls.Add(Me.btn_Menu_4)
        Me.TabPage4.Controls.Add(Me.Label9)
        Me.TabPage4.Controls.Add(Me.btn_Menu_3)
        Me.TabPage4.Controls.Add(Me.Label8)
        Me.TabPage4.Controls.Add(Me.btn_Menu_2)
        Me.TabPage4.Controls.Add(Me.Label6)
        Me.TabPage4.Controls.Add(Me.btn_Menu_1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(713, 361)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Ordner"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'btn_Menu_4
        '
        Me.btn_Menu_4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Menu_4.Location = New System.Drawing.Point(52, 121)
        Me.btn_Menu_4.Name = "btn_Menu_4"
        Me.btn_Menu_4.Size = New System.Drawing.Size(219, 23)
        Me.btn_Menu_4.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(30, 95)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(13, 15)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "3"
        '
        'btn_Menu_3
        '
        Me.btn_Menu_3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Menu_3.Location = New System.Drawing.Point(52, 91)
        Me.btn_Menu_3.Name = "btn_Menu_3"
        Me.btn_Menu_3.Size = New System.Drawing.Size(219, 23)
        Me.btn_Menu_3.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(30, 65)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(13, 15)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "2"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(30, 35)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 15)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "1"
        '
        'btn_Menu_1
        '
        Me.btn_Menu_1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Menu_1.Location = New System.Drawing.Point(52, 31)
        Me.btn_Menu_1.Name = "btn_Menu_1"
        Me.btn_Menu_1.Size = New System.Drawing.Size(219, 23)
        Me.btn_Menu_1.TabIndex = 0
        '
        'M_ImageList16
        '
        Me.M_ImageList16.ImageStream = CType(resources.GetObject("M_ImageList16.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.M_ImageList16.TransparentColor = System.Drawing.Color.Transparent
        Me.M_ImageList16.Images.SetKeyName(0, "checks_16.png")
        Me.M_ImageList16.Images.SetKeyName(1, "exit_16.png")
        Me.M_ImageList16.Images.SetKeyName(2, "find_text_16.png")
        Me.M_ImageList16.Images.SetKeyName(3, "hand_stop_16.png")
        '
        'frmConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(721, 389)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Konfiguration"
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.TabControl3.ResumeLayout(False)
        Me.TabVidV1.ResumeLayout(False)
        Me.TabVidV1.PerformLayout()
        Me.TabVidV2.ResumeLayout(False)
        Me.TabVidV2.PerformLayout()
        Me.grpVideoConfigVideo.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage10.PerformLayout()
        Me.grp_EMC.ResumeLayout(False)
        Me.grp_EMC.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControl4.ResumeLayout(False)
        Me.TabPageAI1.ResumeLayout(False)
        Me.TabPageAI1.PerformLayout()
        Me.TabPageAI2.ResumeLayout(False)
        Me.TabPageAI2.PerformLayout()
        Me.TabPageAI3.ResumeLayout(False)
        Me.TabPageAI3.PerformLayout()
        Me.TabPageAI4.ResumeLayout(False)
        Me.TabPageAI4.PerformLayout()
        Me.TabPageAI5.ResumeLayout(False)
        Me.TabPageAI5.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.grpVideoConfig.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabVid1.ResumeLayout(False)
        Me.TabVid1.PerformLayout()
        Me.TabVid2.ResumeLayout(False)
        Me.TabVid2.PerformLayout()
        Me.TabVid3.ResumeLayout(False)
        Me.TabVid3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
