<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcoStrobo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UcoStrobo))
        Me.txtDebug = New System.Windows.Forms.TextBox()
        Me.btn_Strobosave = New System.Windows.Forms.Button()
        Me.PictNoStrobo = New System.Windows.Forms.PictureBox()
        Me.PictNoLED = New System.Windows.Forms.PictureBox()
        Me.PictStrobo = New System.Windows.Forms.PictureBox()
        Me.PictLED = New System.Windows.Forms.PictureBox()
        Me.lblTrackbar2 = New System.Windows.Forms.Label()
        Me.TrackBar2 = New System.Windows.Forms.TrackBar()
        Me.btnSetStrobo = New System.Windows.Forms.Button()
        Me.lblDuty = New System.Windows.Forms.Label()
        Me.Trkduty = New System.Windows.Forms.TrackBar()
        Me.radManual = New System.Windows.Forms.RadioButton()
        Me.radAuto = New System.Windows.Forms.RadioButton()
        Me.lbldetectedFrequency = New System.Windows.Forms.Label()
        Me.btnConfig = New System.Windows.Forms.Button()
        Me.PictFreeze = New System.Windows.Forms.PictureBox()
        Me.lblTrackbar1 = New System.Windows.Forms.Label()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.radSlomo = New System.Windows.Forms.RadioButton()
        Me.radFreeze = New System.Windows.Forms.RadioButton()
        Me.btnFrequencySetParam = New System.Windows.Forms.Button()
        Me.lblLED = New System.Windows.Forms.Label()
        Me.trkLED = New System.Windows.Forms.TrackBar()
        Me.PnlStroboAuto = New System.Windows.Forms.Panel()
        Me.PictSlomo = New System.Windows.Forms.PictureBox()
        Me.PnlLight = New System.Windows.Forms.Panel()
        Me.PictBright = New System.Windows.Forms.PictureBox()
        Me.PnlStroboMan = New System.Windows.Forms.Panel()
        Me.lbl_KonfigManFrequenz_bis = New System.Windows.Forms.Label()
        Me.lbl_KonfigManFrequenz_von = New System.Windows.Forms.Label()
        Me.PnlAutoMan = New System.Windows.Forms.Panel()
        Me.lblAuto = New System.Windows.Forms.Label()
        Me.lblMan = New System.Windows.Forms.Label()
        Me.pnlDuty = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lbldetectedFrequencyInfo = New System.Windows.Forms.Label()
        CType(Me.PictNoStrobo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictNoLED, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictStrobo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictLED, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Trkduty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictFreeze, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkLED, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlStroboAuto.SuspendLayout()
        CType(Me.PictSlomo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlLight.SuspendLayout()
        CType(Me.PictBright, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlStroboMan.SuspendLayout()
        Me.PnlAutoMan.SuspendLayout()
        Me.pnlDuty.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtDebug
        '
        Me.txtDebug.BackColor = System.Drawing.SystemColors.Window
        Me.txtDebug.Location = New System.Drawing.Point(0, 203)
        Me.txtDebug.Multiline = True
        Me.txtDebug.Name = "txtDebug"
        Me.txtDebug.ReadOnly = True
        Me.txtDebug.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDebug.Size = New System.Drawing.Size(778, 300)
        Me.txtDebug.TabIndex = 2
        '
        'btn_Strobosave
        '
        Me.btn_Strobosave.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Strobosave.Image = CType(resources.GetObject("btn_Strobosave.Image"), System.Drawing.Image)
        Me.btn_Strobosave.Location = New System.Drawing.Point(177, 558)
        Me.btn_Strobosave.Name = "btn_Strobosave"
        Me.btn_Strobosave.Size = New System.Drawing.Size(67, 67)
        Me.btn_Strobosave.TabIndex = 15
        Me.btn_Strobosave.UseVisualStyleBackColor = True
        Me.btn_Strobosave.Visible = False
        '
        'PictNoStrobo
        '
        Me.PictNoStrobo.BackColor = System.Drawing.Color.Transparent
        Me.PictNoStrobo.Image = CType(resources.GetObject("PictNoStrobo.Image"), System.Drawing.Image)
        Me.PictNoStrobo.Location = New System.Drawing.Point(117, 584)
        Me.PictNoStrobo.Name = "PictNoStrobo"
        Me.PictNoStrobo.Size = New System.Drawing.Size(34, 41)
        Me.PictNoStrobo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictNoStrobo.TabIndex = 3
        Me.PictNoStrobo.TabStop = False
        Me.PictNoStrobo.Visible = False
        '
        'PictNoLED
        '
        Me.PictNoLED.BackColor = System.Drawing.Color.Transparent
        Me.PictNoLED.Image = CType(resources.GetObject("PictNoLED.Image"), System.Drawing.Image)
        Me.PictNoLED.Location = New System.Drawing.Point(33, 584)
        Me.PictNoLED.Name = "PictNoLED"
        Me.PictNoLED.Size = New System.Drawing.Size(34, 41)
        Me.PictNoLED.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictNoLED.TabIndex = 2
        Me.PictNoLED.TabStop = False
        Me.PictNoLED.Visible = False
        '
        'PictStrobo
        '
        Me.PictStrobo.BackColor = System.Drawing.Color.Transparent
        Me.PictStrobo.Image = CType(resources.GetObject("PictStrobo.Image"), System.Drawing.Image)
        Me.PictStrobo.Location = New System.Drawing.Point(84, 536)
        Me.PictStrobo.Name = "PictStrobo"
        Me.PictStrobo.Size = New System.Drawing.Size(67, 89)
        Me.PictStrobo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictStrobo.TabIndex = 1
        Me.PictStrobo.TabStop = False
        Me.PictStrobo.Visible = False
        '
        'PictLED
        '
        Me.PictLED.BackColor = System.Drawing.Color.Transparent
        Me.PictLED.Image = CType(resources.GetObject("PictLED.Image"), System.Drawing.Image)
        Me.PictLED.Location = New System.Drawing.Point(0, 536)
        Me.PictLED.Name = "PictLED"
        Me.PictLED.Size = New System.Drawing.Size(67, 89)
        Me.PictLED.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictLED.TabIndex = 0
        Me.PictLED.TabStop = False
        Me.PictLED.Visible = False
        '
        'lblTrackbar2
        '
        Me.lblTrackbar2.AutoSize = True
        Me.lblTrackbar2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrackbar2.Location = New System.Drawing.Point(80, 24)
        Me.lblTrackbar2.Name = "lblTrackbar2"
        Me.lblTrackbar2.Size = New System.Drawing.Size(25, 16)
        Me.lblTrackbar2.TabIndex = 10
        Me.lblTrackbar2.Text = "lbl"
        Me.lblTrackbar2.Visible = False
        '
        'TrackBar2
        '
        Me.TrackBar2.Location = New System.Drawing.Point(141, 0)
        Me.TrackBar2.Name = "TrackBar2"
        Me.TrackBar2.Size = New System.Drawing.Size(200, 45)
        Me.TrackBar2.TabIndex = 9
        Me.TrackBar2.TickFrequency = 0
        Me.TrackBar2.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.TrackBar2.Value = 1
        '
        'btnSetStrobo
        '
        Me.btnSetStrobo.Location = New System.Drawing.Point(374, 4)
        Me.btnSetStrobo.Name = "btnSetStrobo"
        Me.btnSetStrobo.Size = New System.Drawing.Size(34, 33)
        Me.btnSetStrobo.TabIndex = 2
        Me.btnSetStrobo.Text = "setStrobo"
        Me.btnSetStrobo.UseVisualStyleBackColor = True
        Me.btnSetStrobo.Visible = False
        '
        'lblDuty
        '
        Me.lblDuty.AutoSize = True
        Me.lblDuty.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDuty.Location = New System.Drawing.Point(338, 17)
        Me.lblDuty.Name = "lblDuty"
        Me.lblDuty.Size = New System.Drawing.Size(21, 16)
        Me.lblDuty.TabIndex = 14
        Me.lblDuty.Text = "lb"
        '
        'Trkduty
        '
        Me.Trkduty.Location = New System.Drawing.Point(141, 5)
        Me.Trkduty.Minimum = 1
        Me.Trkduty.Name = "Trkduty"
        Me.Trkduty.Size = New System.Drawing.Size(200, 45)
        Me.Trkduty.TabIndex = 13
        Me.Trkduty.TickFrequency = 0
        Me.Trkduty.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.Trkduty.Value = 1
        '
        'radManual
        '
        Me.radManual.AutoSize = True
        Me.radManual.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radManual.Location = New System.Drawing.Point(68, 11)
        Me.radManual.Name = "radManual"
        Me.radManual.Size = New System.Drawing.Size(14, 13)
        Me.radManual.TabIndex = 1
        Me.radManual.UseVisualStyleBackColor = True
        '
        'radAuto
        '
        Me.radAuto.AutoSize = True
        Me.radAuto.Checked = True
        Me.radAuto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radAuto.Location = New System.Drawing.Point(40, 11)
        Me.radAuto.Name = "radAuto"
        Me.radAuto.Size = New System.Drawing.Size(14, 13)
        Me.radAuto.TabIndex = 0
        Me.radAuto.TabStop = True
        Me.radAuto.UseVisualStyleBackColor = True
        '
        'lbldetectedFrequency
        '
        Me.lbldetectedFrequency.AutoSize = True
        Me.lbldetectedFrequency.BackColor = System.Drawing.Color.Transparent
        Me.lbldetectedFrequency.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldetectedFrequency.ForeColor = System.Drawing.Color.Blue
        Me.lbldetectedFrequency.Location = New System.Drawing.Point(690, 2)
        Me.lbldetectedFrequency.Name = "lbldetectedFrequency"
        Me.lbldetectedFrequency.Size = New System.Drawing.Size(44, 20)
        Me.lbldetectedFrequency.TabIndex = 16
        Me.lbldetectedFrequency.Text = "0,00"
        '
        'btnConfig
        '
        Me.btnConfig.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnConfig.Image = CType(resources.GetObject("btnConfig.Image"), System.Drawing.Image)
        Me.btnConfig.Location = New System.Drawing.Point(773, 2)
        Me.btnConfig.Name = "btnConfig"
        Me.btnConfig.Size = New System.Drawing.Size(31, 31)
        Me.btnConfig.TabIndex = 17
        Me.btnConfig.UseVisualStyleBackColor = True
        '
        'PictFreeze
        '
        Me.PictFreeze.BackColor = System.Drawing.Color.Transparent
        Me.PictFreeze.Image = CType(resources.GetObject("PictFreeze.Image"), System.Drawing.Image)
        Me.PictFreeze.Location = New System.Drawing.Point(0, 3)
        Me.PictFreeze.Name = "PictFreeze"
        Me.PictFreeze.Size = New System.Drawing.Size(31, 34)
        Me.PictFreeze.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictFreeze.TabIndex = 11
        Me.PictFreeze.TabStop = False
        '
        'lblTrackbar1
        '
        Me.lblTrackbar1.AutoSize = True
        Me.lblTrackbar1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTrackbar1.Location = New System.Drawing.Point(338, 11)
        Me.lblTrackbar1.Name = "lblTrackbar1"
        Me.lblTrackbar1.Size = New System.Drawing.Size(25, 16)
        Me.lblTrackbar1.TabIndex = 10
        Me.lblTrackbar1.Text = "lbl"
        '
        'TrackBar1
        '
        Me.TrackBar1.Location = New System.Drawing.Point(141, 0)
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(200, 45)
        Me.TrackBar1.TabIndex = 9
        Me.TrackBar1.TickFrequency = 0
        Me.TrackBar1.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'radSlomo
        '
        Me.radSlomo.AutoSize = True
        Me.radSlomo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSlomo.Location = New System.Drawing.Point(68, 11)
        Me.radSlomo.Name = "radSlomo"
        Me.radSlomo.Size = New System.Drawing.Size(14, 13)
        Me.radSlomo.TabIndex = 1
        Me.radSlomo.UseVisualStyleBackColor = True
        '
        'radFreeze
        '
        Me.radFreeze.AutoSize = True
        Me.radFreeze.Checked = True
        Me.radFreeze.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radFreeze.Location = New System.Drawing.Point(40, 11)
        Me.radFreeze.Name = "radFreeze"
        Me.radFreeze.Size = New System.Drawing.Size(14, 13)
        Me.radFreeze.TabIndex = 0
        Me.radFreeze.TabStop = True
        Me.radFreeze.UseVisualStyleBackColor = True
        '
        'btnFrequencySetParam
        '
        Me.btnFrequencySetParam.Location = New System.Drawing.Point(666, 92)
        Me.btnFrequencySetParam.Name = "btnFrequencySetParam"
        Me.btnFrequencySetParam.Size = New System.Drawing.Size(31, 33)
        Me.btnFrequencySetParam.TabIndex = 2
        Me.btnFrequencySetParam.Text = "FrequencySetParam"
        Me.btnFrequencySetParam.UseVisualStyleBackColor = True
        Me.btnFrequencySetParam.Visible = False
        '
        'lblLED
        '
        Me.lblLED.AutoSize = True
        Me.lblLED.BackColor = System.Drawing.Color.Transparent
        Me.lblLED.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLED.Location = New System.Drawing.Point(215, 11)
        Me.lblLED.Name = "lblLED"
        Me.lblLED.Size = New System.Drawing.Size(55, 16)
        Me.lblLED.TabIndex = 10
        Me.lblLED.Text = "Label1"
        '
        'trkLED
        '
        Me.trkLED.BackColor = System.Drawing.SystemColors.Control
        Me.trkLED.Location = New System.Drawing.Point(36, 0)
        Me.trkLED.Name = "trkLED"
        Me.trkLED.Size = New System.Drawing.Size(183, 45)
        Me.trkLED.TabIndex = 9
        Me.trkLED.TickFrequency = 0
        Me.trkLED.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'PnlStroboAuto
        '
        Me.PnlStroboAuto.BackColor = System.Drawing.Color.Transparent
        Me.PnlStroboAuto.Controls.Add(Me.PictSlomo)
        Me.PnlStroboAuto.Controls.Add(Me.radFreeze)
        Me.PnlStroboAuto.Controls.Add(Me.radSlomo)
        Me.PnlStroboAuto.Controls.Add(Me.TrackBar1)
        Me.PnlStroboAuto.Controls.Add(Me.lblTrackbar1)
        Me.PnlStroboAuto.Controls.Add(Me.PictFreeze)
        Me.PnlStroboAuto.Location = New System.Drawing.Point(280, 0)
        Me.PnlStroboAuto.Name = "PnlStroboAuto"
        Me.PnlStroboAuto.Size = New System.Drawing.Size(400, 58)
        Me.PnlStroboAuto.TabIndex = 16
        '
        'PictSlomo
        '
        Me.PictSlomo.BackColor = System.Drawing.Color.Transparent
        Me.PictSlomo.Image = CType(resources.GetObject("PictSlomo.Image"), System.Drawing.Image)
        Me.PictSlomo.Location = New System.Drawing.Point(87, 3)
        Me.PictSlomo.Name = "PictSlomo"
        Me.PictSlomo.Size = New System.Drawing.Size(31, 34)
        Me.PictSlomo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictSlomo.TabIndex = 12
        Me.PictSlomo.TabStop = False
        '
        'PnlLight
        '
        Me.PnlLight.Controls.Add(Me.PictBright)
        Me.PnlLight.Controls.Add(Me.trkLED)
        Me.PnlLight.Controls.Add(Me.lblLED)
        Me.PnlLight.Location = New System.Drawing.Point(0, 0)
        Me.PnlLight.Name = "PnlLight"
        Me.PnlLight.Size = New System.Drawing.Size(280, 40)
        Me.PnlLight.TabIndex = 18
        '
        'PictBright
        '
        Me.PictBright.BackColor = System.Drawing.Color.Transparent
        Me.PictBright.Image = CType(resources.GetObject("PictBright.Image"), System.Drawing.Image)
        Me.PictBright.Location = New System.Drawing.Point(0, 3)
        Me.PictBright.Name = "PictBright"
        Me.PictBright.Size = New System.Drawing.Size(31, 34)
        Me.PictBright.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictBright.TabIndex = 12
        Me.PictBright.TabStop = False
        '
        'PnlStroboMan
        '
        Me.PnlStroboMan.BackColor = System.Drawing.Color.Transparent
        Me.PnlStroboMan.Controls.Add(Me.lbl_KonfigManFrequenz_bis)
        Me.PnlStroboMan.Controls.Add(Me.lbl_KonfigManFrequenz_von)
        Me.PnlStroboMan.Controls.Add(Me.lblTrackbar2)
        Me.PnlStroboMan.Controls.Add(Me.TrackBar2)
        Me.PnlStroboMan.Location = New System.Drawing.Point(280, 122)
        Me.PnlStroboMan.Name = "PnlStroboMan"
        Me.PnlStroboMan.Size = New System.Drawing.Size(400, 40)
        Me.PnlStroboMan.TabIndex = 16
        '
        'lbl_KonfigManFrequenz_bis
        '
        Me.lbl_KonfigManFrequenz_bis.AutoSize = True
        Me.lbl_KonfigManFrequenz_bis.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_KonfigManFrequenz_bis.Location = New System.Drawing.Point(338, 9)
        Me.lbl_KonfigManFrequenz_bis.Name = "lbl_KonfigManFrequenz_bis"
        Me.lbl_KonfigManFrequenz_bis.Size = New System.Drawing.Size(25, 16)
        Me.lbl_KonfigManFrequenz_bis.TabIndex = 12
        Me.lbl_KonfigManFrequenz_bis.Text = "lbl"
        Me.lbl_KonfigManFrequenz_bis.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_KonfigManFrequenz_von
        '
        Me.lbl_KonfigManFrequenz_von.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_KonfigManFrequenz_von.Location = New System.Drawing.Point(57, 9)
        Me.lbl_KonfigManFrequenz_von.Name = "lbl_KonfigManFrequenz_von"
        Me.lbl_KonfigManFrequenz_von.Size = New System.Drawing.Size(86, 16)
        Me.lbl_KonfigManFrequenz_von.TabIndex = 11
        Me.lbl_KonfigManFrequenz_von.Text = "lbl"
        Me.lbl_KonfigManFrequenz_von.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PnlAutoMan
        '
        Me.PnlAutoMan.BackColor = System.Drawing.Color.Transparent
        Me.PnlAutoMan.Controls.Add(Me.lblAuto)
        Me.PnlAutoMan.Controls.Add(Me.lblMan)
        Me.PnlAutoMan.Controls.Add(Me.radManual)
        Me.PnlAutoMan.Controls.Add(Me.radAuto)
        Me.PnlAutoMan.Location = New System.Drawing.Point(280, 77)
        Me.PnlAutoMan.Name = "PnlAutoMan"
        Me.PnlAutoMan.Size = New System.Drawing.Size(135, 48)
        Me.PnlAutoMan.TabIndex = 16
        '
        'lblAuto
        '
        Me.lblAuto.AutoSize = True
        Me.lblAuto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAuto.Location = New System.Drawing.Point(0, 11)
        Me.lblAuto.Name = "lblAuto"
        Me.lblAuto.Size = New System.Drawing.Size(39, 16)
        Me.lblAuto.TabIndex = 12
        Me.lblAuto.Text = "Auto"
        '
        'lblMan
        '
        Me.lblMan.AutoSize = True
        Me.lblMan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMan.Location = New System.Drawing.Point(88, 11)
        Me.lblMan.Name = "lblMan"
        Me.lblMan.Size = New System.Drawing.Size(37, 16)
        Me.lblMan.TabIndex = 11
        Me.lblMan.Text = "Man"
        '
        'pnlDuty
        '
        Me.pnlDuty.BackColor = System.Drawing.Color.Transparent
        Me.pnlDuty.Controls.Add(Me.btnSetStrobo)
        Me.pnlDuty.Controls.Add(Me.lblDuty)
        Me.pnlDuty.Controls.Add(Me.Trkduty)
        Me.pnlDuty.Location = New System.Drawing.Point(280, 68)
        Me.pnlDuty.Name = "pnlDuty"
        Me.pnlDuty.Size = New System.Drawing.Size(400, 40)
        Me.pnlDuty.TabIndex = 17
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(712, 146)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(43, 27)
        Me.Button1.TabIndex = 19
        Me.Button1.Text = "Clear"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lbldetectedFrequencyInfo
        '
        Me.lbldetectedFrequencyInfo.AutoSize = True
        Me.lbldetectedFrequencyInfo.BackColor = System.Drawing.Color.Transparent
        Me.lbldetectedFrequencyInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldetectedFrequencyInfo.ForeColor = System.Drawing.Color.Blue
        Me.lbldetectedFrequencyInfo.Location = New System.Drawing.Point(691, 22)
        Me.lbldetectedFrequencyInfo.Name = "lbldetectedFrequencyInfo"
        Me.lbldetectedFrequencyInfo.Size = New System.Drawing.Size(19, 13)
        Me.lbldetectedFrequencyInfo.TabIndex = 21
        Me.lbldetectedFrequencyInfo.Text = "..."
        '
        'UcoStrobo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.lbldetectedFrequencyInfo)
        Me.Controls.Add(Me.PnlAutoMan)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btn_Strobosave)
        Me.Controls.Add(Me.PnlStroboMan)
        Me.Controls.Add(Me.PictNoStrobo)
        Me.Controls.Add(Me.PnlLight)
        Me.Controls.Add(Me.PictStrobo)
        Me.Controls.Add(Me.PictNoLED)
        Me.Controls.Add(Me.pnlDuty)
        Me.Controls.Add(Me.PictLED)
        Me.Controls.Add(Me.PnlStroboAuto)
        Me.Controls.Add(Me.lbldetectedFrequency)
        Me.Controls.Add(Me.btnFrequencySetParam)
        Me.Controls.Add(Me.btnConfig)
        Me.Controls.Add(Me.txtDebug)
        Me.Name = "UcoStrobo"
        Me.Size = New System.Drawing.Size(807, 654)
        CType(Me.PictNoStrobo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictNoLED, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictStrobo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictLED, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Trkduty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictFreeze, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkLED, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlStroboAuto.ResumeLayout(False)
        Me.PnlStroboAuto.PerformLayout()
        CType(Me.PictSlomo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlLight.ResumeLayout(False)
        Me.PnlLight.PerformLayout()
        CType(Me.PictBright, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlStroboMan.ResumeLayout(False)
        Me.PnlStroboMan.PerformLayout()
        Me.PnlAutoMan.ResumeLayout(False)
        Me.PnlAutoMan.PerformLayout()
        Me.pnlDuty.ResumeLayout(False)
        Me.pnlDuty.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDebug As System.Windows.Forms.TextBox
    Friend WithEvents PictStrobo As System.Windows.Forms.PictureBox
    Friend WithEvents PictLED As System.Windows.Forms.PictureBox
    Friend WithEvents PictNoStrobo As System.Windows.Forms.PictureBox
    Friend WithEvents PictNoLED As System.Windows.Forms.PictureBox
    Friend WithEvents trkLED As System.Windows.Forms.TrackBar
    Friend WithEvents lblLED As System.Windows.Forms.Label
    Friend WithEvents radManual As System.Windows.Forms.RadioButton
    Friend WithEvents radAuto As System.Windows.Forms.RadioButton
    Friend WithEvents PictFreeze As System.Windows.Forms.PictureBox
    Friend WithEvents lblTrackbar1 As System.Windows.Forms.Label
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents radSlomo As System.Windows.Forms.RadioButton
    Friend WithEvents radFreeze As System.Windows.Forms.RadioButton
    Friend WithEvents btnFrequencySetParam As System.Windows.Forms.Button
    Friend WithEvents Trkduty As System.Windows.Forms.TrackBar
    Friend WithEvents lblDuty As System.Windows.Forms.Label
    Friend WithEvents lblTrackbar2 As System.Windows.Forms.Label
    Friend WithEvents TrackBar2 As System.Windows.Forms.TrackBar
    Friend WithEvents btnSetStrobo As System.Windows.Forms.Button
    Friend WithEvents btn_Strobosave As System.Windows.Forms.Button
    Friend WithEvents lbldetectedFrequency As System.Windows.Forms.Label
    Friend WithEvents btnConfig As System.Windows.Forms.Button
    Friend WithEvents PnlStroboAuto As System.Windows.Forms.Panel
    Friend WithEvents PnlLight As System.Windows.Forms.Panel
    Friend WithEvents pnlDuty As System.Windows.Forms.Panel
    Friend WithEvents PnlAutoMan As System.Windows.Forms.Panel
    Friend WithEvents PnlStroboMan As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lblAuto As System.Windows.Forms.Label
    Friend WithEvents lblMan As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lbldetectedFrequencyInfo As System.Windows.Forms.Label
    Friend WithEvents lbl_KonfigManFrequenz_von As System.Windows.Forms.Label
    Friend WithEvents lbl_KonfigManFrequenz_bis As System.Windows.Forms.Label
    Friend WithEvents PictSlomo As System.Windows.Forms.PictureBox
    Friend WithEvents PictBright As System.Windows.Forms.PictureBox

End Class
