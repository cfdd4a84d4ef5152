<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVideo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVideo))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btn_close = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_capstart = New System.Windows.Forms.ToolStripButton()
        Me.btn_Bildaufnahme = New System.Windows.Forms.ToolStripButton()
        Me.btn_capstop = New System.Windows.Forms.ToolStripButton()
        Me.btn_VidSeq_Start = New System.Windows.Forms.ToolStripButton()
        Me.btn_VidSeq_Stop = New System.Windows.Forms.ToolStripButton()
        Me.btn_VidSeq_Save = New System.Windows.Forms.ToolStripButton()
        Me.btn_Videogross = New System.Windows.Forms.ToolStripButton()
        Me.btn_Videoklein = New System.Windows.Forms.ToolStripButton()
        Me.btnAntiMoirree = New System.Windows.Forms.ToolStripButton()
        Me.btnWBAuto = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripComboBox1 = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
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
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Tim_Bildaufnahme = New System.Windows.Forms.Timer(Me.components)
        Me.Tim_Signalcheck = New System.Windows.Forms.Timer(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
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
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_close, Me.ToolStripSeparator1, Me.btn_capstart, Me.btn_Bildaufnahme, Me.btn_capstop, Me.btn_VidSeq_Start, Me.btn_VidSeq_Stop, Me.btn_VidSeq_Save, Me.btn_Videogross, Me.btn_Videoklein, Me.btnAntiMoirree, Me.btnWBAuto, Me.ToolStripButton1, Me.ToolStripComboBox1, Me.ToolStripLabel1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(630, 39)
        Me.ToolStrip1.TabIndex = 0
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
        'btn_capstart
        '
        Me.btn_capstart.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_capstart.Image = CType(resources.GetObject("btn_capstart.Image"), System.Drawing.Image)
        Me.btn_capstart.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_capstart.Name = "btn_capstart"
        Me.btn_capstart.Size = New System.Drawing.Size(36, 36)
        Me.btn_capstart.Text = "ToolStripButton2"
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
        'btn_capstop
        '
        Me.btn_capstop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_capstop.Image = CType(resources.GetObject("btn_capstop.Image"), System.Drawing.Image)
        Me.btn_capstop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_capstop.Name = "btn_capstop"
        Me.btn_capstop.Size = New System.Drawing.Size(36, 36)
        Me.btn_capstop.Text = "ToolStripButton3"
        '
        'btn_VidSeq_Start
        '
        Me.btn_VidSeq_Start.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_VidSeq_Start.Image = CType(resources.GetObject("btn_VidSeq_Start.Image"), System.Drawing.Image)
        Me.btn_VidSeq_Start.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_VidSeq_Start.Name = "btn_VidSeq_Start"
        Me.btn_VidSeq_Start.Size = New System.Drawing.Size(36, 36)
        Me.btn_VidSeq_Start.Text = "ToolStripButton5"
        '
        'btn_VidSeq_Stop
        '
        Me.btn_VidSeq_Stop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_VidSeq_Stop.Image = CType(resources.GetObject("btn_VidSeq_Stop.Image"), System.Drawing.Image)
        Me.btn_VidSeq_Stop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_VidSeq_Stop.Name = "btn_VidSeq_Stop"
        Me.btn_VidSeq_Stop.Size = New System.Drawing.Size(36, 36)
        Me.btn_VidSeq_Stop.Text = "ToolStripButton6"
        '
        'btn_VidSeq_Save
        '
        Me.btn_VidSeq_Save.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_VidSeq_Save.Image = CType(resources.GetObject("btn_VidSeq_Save.Image"), System.Drawing.Image)
        Me.btn_VidSeq_Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_VidSeq_Save.Name = "btn_VidSeq_Save"
        Me.btn_VidSeq_Save.Size = New System.Drawing.Size(36, 36)
        Me.btn_VidSeq_Save.Text = "ToolStripButton7"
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
        'btnAntiMoirree
        '
        Me.btnAntiMoirree.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnAntiMoirree.Image = CType(resources.GetObject("btnAntiMoirree.Image"), System.Drawing.Image)
        Me.btnAntiMoirree.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAntiMoirree.Name = "btnAntiMoirree"
        Me.btnAntiMoirree.Size = New System.Drawing.Size(30, 36)
        Me.btnAntiMoirree.Text = "AM"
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
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        Me.ToolStripButton1.Visible = False
        '
        'ToolStripComboBox1
        '
        Me.ToolStripComboBox1.Name = "ToolStripComboBox1"
        Me.ToolStripComboBox1.Size = New System.Drawing.Size(121, 39)
        Me.ToolStripComboBox1.Visible = False
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.Red
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(17, 36)
        Me.ToolStripLabel1.Text = "xx"
        Me.ToolStripLabel1.Visible = False
        '
        '_sbmain
        '
        Me._sbmain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._sbmain_1})
        Me._sbmain.Location = New System.Drawing.Point(0, 877)
        Me._sbmain.Name = "_sbmain"
        Me._sbmain.Size = New System.Drawing.Size(630, 22)
        Me._sbmain.TabIndex = 1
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
        Me.Panel1.Location = New System.Drawing.Point(524, 39)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(106, 838)
        Me.Panel1.TabIndex = 2
        '
        'Preview_Box_7
        '
        Me.Preview_Box_7.Location = New System.Drawing.Point(3, 780)
        Me.Preview_Box_7.Name = "Preview_Box_7"
        Me.Preview_Box_7.Size = New System.Drawing.Size(100, 100)
        Me.Preview_Box_7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Preview_Box_7.TabIndex = 6
        Me.Preview_Box_7.TabStop = False
        '
        'Preview_Box_6
        '
        Me.Preview_Box_6.Location = New System.Drawing.Point(3, 650)
        Me.Preview_Box_6.Name = "Preview_Box_6"
        Me.Preview_Box_6.Size = New System.Drawing.Size(100, 100)
        Me.Preview_Box_6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Preview_Box_6.TabIndex = 5
        Me.Preview_Box_6.TabStop = False
        '
        'Preview_Box_5
        '
        Me.Preview_Box_5.Location = New System.Drawing.Point(3, 520)
        Me.Preview_Box_5.Name = "Preview_Box_5"
        Me.Preview_Box_5.Size = New System.Drawing.Size(100, 100)
        Me.Preview_Box_5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Preview_Box_5.TabIndex = 4
        Me.Preview_Box_5.TabStop = False
        '
        'Preview_Box_4
        '
        Me.Preview_Box_4.Location = New System.Drawing.Point(3, 390)
        Me.Preview_Box_4.Name = "Preview_Box_4"
        Me.Preview_Box_4.Size = New System.Drawing.Size(100, 100)
        Me.Preview_Box_4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Preview_Box_4.TabIndex = 3
        Me.Preview_Box_4.TabStop = False
        '
        'Preview_Box_3
        '
        Me.Preview_Box_3.Location = New System.Drawing.Point(3, 260)
        Me.Preview_Box_3.Name = "Preview_Box_3"
        Me.Preview_Box_3.Size = New System.Drawing.Size(100, 100)
        Me.Preview_Box_3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Preview_Box_3.TabIndex = 2
        Me.Preview_Box_3.TabStop = False
        '
        'Preview_Box_2
        '
        Me.Preview_Box_2.Location = New System.Drawing.Point(3, 130)
        Me.Preview_Box_2.Name = "Preview_Box_2"
        Me.Preview_Box_2.Size = New System.Drawing.Size(100, 100)
        Me.Preview_Box_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Preview_Box_2.TabIndex = 1
        Me.Preview_Box_2.TabStop = False
        '
        'Preview_Box_1
        '
        Me.Preview_Box_1.Location = New System.Drawing.Point(3, 0)
        Me.Preview_Box_1.Name = "Preview_Box_1"
        Me.Preview_Box_1.Size = New System.Drawing.Size(100, 100)
        Me.Preview_Box_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Preview_Box_1.TabIndex = 0
        Me.Preview_Box_1.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Black
        Me.PictureBox1.Location = New System.Drawing.Point(188, 70)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(151, 76)
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'Tim_Bildaufnahme
        '
        '
        'Tim_Signalcheck
        '
        '
        'SerialPort1
        '
        '
        'frmVideo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(630, 899)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me._sbmain)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmVideo"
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
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
