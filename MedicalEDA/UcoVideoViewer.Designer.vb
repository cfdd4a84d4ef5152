<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcoVideoViewer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UcoVideoViewer))
        Me.PictureBox1 = New System.Windows.Forms.Panel
        Me.PanelSelEnd = New System.Windows.Forms.Label
        Me.PanelSelStart = New System.Windows.Forms.Label
        Me.sbMain = New System.Windows.Forms.StatusBar
        Me.statusBarPanelPos = New System.Windows.Forms.StatusBarPanel
        Me.statusBarPanelDuration = New System.Windows.Forms.StatusBarPanel
        Me.trkPosition = New System.Windows.Forms.TrackBar
        Me.BtnMute = New System.Windows.Forms.CheckBox
        Me.BtnRepeat = New System.Windows.Forms.CheckBox
        Me.GrxVolume = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.trkVolume = New System.Windows.Forms.TrackBar
        Me.btnSelEnd = New System.Windows.Forms.Button
        Me.BtnSelStart = New System.Windows.Forms.Button
        Me.BtnEnd = New System.Windows.Forms.Button
        Me.BtnNext = New System.Windows.Forms.Button
        Me.btnPrev = New System.Windows.Forms.Button
        Me.BtnStart = New System.Windows.Forms.Button
        Me.BtnStop = New System.Windows.Forms.Button
        Me.BtnPause = New System.Windows.Forms.Button
        Me.BtnPlay = New System.Windows.Forms.Button
        Me.GrxBalance = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.trkBalance = New System.Windows.Forms.TrackBar
        Me.Label3 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btn_FileSave = New System.Windows.Forms.CheckBox
        Me.PictureBox1.SuspendLayout()
        CType(Me.statusBarPanelPos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.statusBarPanelDuration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkPosition, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrxVolume.SuspendLayout()
        CType(Me.trkVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrxBalance.SuspendLayout()
        CType(Me.trkBalance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Controls.Add(Me.btn_FileSave)
        Me.PictureBox1.Controls.Add(Me.PanelSelEnd)
        Me.PictureBox1.Controls.Add(Me.PanelSelStart)
        Me.PictureBox1.Controls.Add(Me.sbMain)
        Me.PictureBox1.Controls.Add(Me.trkPosition)
        Me.PictureBox1.Controls.Add(Me.BtnMute)
        Me.PictureBox1.Controls.Add(Me.BtnRepeat)
        Me.PictureBox1.Controls.Add(Me.GrxVolume)
        Me.PictureBox1.Controls.Add(Me.btnSelEnd)
        Me.PictureBox1.Controls.Add(Me.BtnSelStart)
        Me.PictureBox1.Controls.Add(Me.BtnEnd)
        Me.PictureBox1.Controls.Add(Me.BtnNext)
        Me.PictureBox1.Controls.Add(Me.btnPrev)
        Me.PictureBox1.Controls.Add(Me.BtnStart)
        Me.PictureBox1.Controls.Add(Me.BtnStop)
        Me.PictureBox1.Controls.Add(Me.BtnPause)
        Me.PictureBox1.Controls.Add(Me.BtnPlay)
        Me.PictureBox1.Controls.Add(Me.GrxBalance)
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PictureBox1.Location = New System.Drawing.Point(0, 393)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(572, 82)
        Me.PictureBox1.TabIndex = 39
        '
        'PanelSelEnd
        '
        Me.PanelSelEnd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelSelEnd.Location = New System.Drawing.Point(544, 24)
        Me.PanelSelEnd.Name = "PanelSelEnd"
        Me.PanelSelEnd.Size = New System.Drawing.Size(3, 8)
        Me.PanelSelEnd.TabIndex = 23
        Me.PanelSelEnd.Visible = False
        '
        'PanelSelStart
        '
        Me.PanelSelStart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelSelStart.Location = New System.Drawing.Point(534, 24)
        Me.PanelSelStart.Name = "PanelSelStart"
        Me.PanelSelStart.Size = New System.Drawing.Size(3, 8)
        Me.PanelSelStart.TabIndex = 22
        Me.PanelSelStart.Visible = False
        '
        'sbMain
        '
        Me.sbMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sbMain.Location = New System.Drawing.Point(0, 56)
        Me.sbMain.Name = "sbMain"
        Me.sbMain.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.statusBarPanelPos, Me.statusBarPanelDuration})
        Me.sbMain.ShowPanels = True
        Me.sbMain.Size = New System.Drawing.Size(568, 22)
        Me.sbMain.TabIndex = 55
        '
        'statusBarPanelPos
        '
        Me.statusBarPanelPos.Name = "statusBarPanelPos"
        Me.statusBarPanelPos.Text = "Pos"
        '
        'statusBarPanelDuration
        '
        Me.statusBarPanelDuration.Name = "statusBarPanelDuration"
        Me.statusBarPanelDuration.Text = "Dur"
        '
        'trkPosition
        '
        Me.trkPosition.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.trkPosition.AutoSize = False
        Me.trkPosition.LargeChange = 500
        Me.trkPosition.Location = New System.Drawing.Point(8, 3)
        Me.trkPosition.Maximum = 100
        Me.trkPosition.Name = "trkPosition"
        Me.trkPosition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.trkPosition.Size = New System.Drawing.Size(556, 18)
        Me.trkPosition.TabIndex = 21
        Me.trkPosition.TickFrequency = 400
        Me.trkPosition.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'BtnMute
        '
        Me.BtnMute.Appearance = System.Windows.Forms.Appearance.Button
        Me.BtnMute.Image = CType(resources.GetObject("BtnMute.Image"), System.Drawing.Image)
        Me.BtnMute.Location = New System.Drawing.Point(337, 58)
        Me.BtnMute.Name = "BtnMute"
        Me.BtnMute.Size = New System.Drawing.Size(23, 24)
        Me.BtnMute.TabIndex = 50
        '
        'BtnRepeat
        '
        Me.BtnRepeat.Appearance = System.Windows.Forms.Appearance.Button
        Me.BtnRepeat.Image = CType(resources.GetObject("BtnRepeat.Image"), System.Drawing.Image)
        Me.BtnRepeat.Location = New System.Drawing.Point(337, 27)
        Me.BtnRepeat.Name = "BtnRepeat"
        Me.BtnRepeat.Size = New System.Drawing.Size(23, 23)
        Me.BtnRepeat.TabIndex = 49
        '
        'GrxVolume
        '
        Me.GrxVolume.Controls.Add(Me.Label2)
        Me.GrxVolume.Controls.Add(Me.Label1)
        Me.GrxVolume.Controls.Add(Me.trkVolume)
        Me.GrxVolume.Location = New System.Drawing.Point(8, 69)
        Me.GrxVolume.Name = "GrxVolume"
        Me.GrxVolume.Size = New System.Drawing.Size(152, 72)
        Me.GrxVolume.TabIndex = 46
        Me.GrxVolume.TabStop = False
        Me.GrxVolume.Text = "Volume"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(112, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Max"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Min"
        '
        'trkVolume
        '
        Me.trkVolume.AutoSize = False
        Me.trkVolume.LargeChange = 400
        Me.trkVolume.Location = New System.Drawing.Point(8, 16)
        Me.trkVolume.Maximum = 0
        Me.trkVolume.Minimum = -4000
        Me.trkVolume.Name = "trkVolume"
        Me.trkVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.trkVolume.Size = New System.Drawing.Size(136, 32)
        Me.trkVolume.TabIndex = 0
        Me.trkVolume.TickFrequency = 400
        '
        'btnSelEnd
        '
        Me.btnSelEnd.Enabled = False
        Me.btnSelEnd.Image = CType(resources.GetObject("btnSelEnd.Image"), System.Drawing.Image)
        Me.btnSelEnd.Location = New System.Drawing.Point(288, 27)
        Me.btnSelEnd.Name = "btnSelEnd"
        Me.btnSelEnd.Size = New System.Drawing.Size(24, 23)
        Me.btnSelEnd.TabIndex = 45
        Me.btnSelEnd.Visible = False
        '
        'BtnSelStart
        '
        Me.BtnSelStart.Enabled = False
        Me.BtnSelStart.Image = CType(resources.GetObject("BtnSelStart.Image"), System.Drawing.Image)
        Me.BtnSelStart.Location = New System.Drawing.Point(264, 27)
        Me.BtnSelStart.Name = "BtnSelStart"
        Me.BtnSelStart.Size = New System.Drawing.Size(24, 23)
        Me.BtnSelStart.TabIndex = 44
        Me.BtnSelStart.Visible = False
        '
        'BtnEnd
        '
        Me.BtnEnd.Enabled = False
        Me.BtnEnd.Image = CType(resources.GetObject("BtnEnd.Image"), System.Drawing.Image)
        Me.BtnEnd.Location = New System.Drawing.Point(217, 27)
        Me.BtnEnd.Name = "BtnEnd"
        Me.BtnEnd.Size = New System.Drawing.Size(23, 24)
        Me.BtnEnd.TabIndex = 43
        Me.BtnEnd.Visible = False
        '
        'BtnNext
        '
        Me.BtnNext.Enabled = False
        Me.BtnNext.Image = CType(resources.GetObject("BtnNext.Image"), System.Drawing.Image)
        Me.BtnNext.Location = New System.Drawing.Point(192, 27)
        Me.BtnNext.Name = "BtnNext"
        Me.BtnNext.Size = New System.Drawing.Size(25, 24)
        Me.BtnNext.TabIndex = 42
        Me.BtnNext.Visible = False
        '
        'btnPrev
        '
        Me.btnPrev.Enabled = False
        Me.btnPrev.Image = CType(resources.GetObject("btnPrev.Image"), System.Drawing.Image)
        Me.btnPrev.Location = New System.Drawing.Point(168, 27)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(24, 24)
        Me.btnPrev.TabIndex = 41
        Me.btnPrev.Visible = False
        '
        'BtnStart
        '
        Me.BtnStart.Enabled = False
        Me.BtnStart.Image = CType(resources.GetObject("BtnStart.Image"), System.Drawing.Image)
        Me.BtnStart.Location = New System.Drawing.Point(144, 27)
        Me.BtnStart.Name = "BtnStart"
        Me.BtnStart.Size = New System.Drawing.Size(24, 24)
        Me.BtnStart.TabIndex = 40
        Me.BtnStart.Visible = False
        '
        'BtnStop
        '
        Me.BtnStop.Enabled = False
        Me.BtnStop.Image = CType(resources.GetObject("BtnStop.Image"), System.Drawing.Image)
        Me.BtnStop.Location = New System.Drawing.Point(57, 27)
        Me.BtnStop.Name = "BtnStop"
        Me.BtnStop.Size = New System.Drawing.Size(23, 24)
        Me.BtnStop.TabIndex = 39
        '
        'BtnPause
        '
        Me.BtnPause.Enabled = False
        Me.BtnPause.Image = CType(resources.GetObject("BtnPause.Image"), System.Drawing.Image)
        Me.BtnPause.Location = New System.Drawing.Point(32, 27)
        Me.BtnPause.Name = "BtnPause"
        Me.BtnPause.Size = New System.Drawing.Size(25, 24)
        Me.BtnPause.TabIndex = 38
        '
        'BtnPlay
        '
        Me.BtnPlay.Enabled = False
        Me.BtnPlay.Image = CType(resources.GetObject("BtnPlay.Image"), System.Drawing.Image)
        Me.BtnPlay.Location = New System.Drawing.Point(8, 27)
        Me.BtnPlay.Name = "BtnPlay"
        Me.BtnPlay.Size = New System.Drawing.Size(24, 24)
        Me.BtnPlay.TabIndex = 37
        '
        'GrxBalance
        '
        Me.GrxBalance.Controls.Add(Me.Label4)
        Me.GrxBalance.Controls.Add(Me.trkBalance)
        Me.GrxBalance.Controls.Add(Me.Label3)
        Me.GrxBalance.Location = New System.Drawing.Point(177, 67)
        Me.GrxBalance.Name = "GrxBalance"
        Me.GrxBalance.Size = New System.Drawing.Size(151, 72)
        Me.GrxBalance.TabIndex = 47
        Me.GrxBalance.TabStop = False
        Me.GrxBalance.Text = "Balance"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(104, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 16)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Right"
        '
        'trkBalance
        '
        Me.trkBalance.AutoSize = False
        Me.trkBalance.LargeChange = 400
        Me.trkBalance.Location = New System.Drawing.Point(8, 16)
        Me.trkBalance.Maximum = 5000
        Me.trkBalance.Minimum = -5000
        Me.trkBalance.Name = "trkBalance"
        Me.trkBalance.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.trkBalance.Size = New System.Drawing.Size(136, 32)
        Me.trkBalance.SmallChange = 500
        Me.trkBalance.TabIndex = 3
        Me.trkBalance.TickFrequency = 1000
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Left"
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 347)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(572, 46)
        Me.Panel1.TabIndex = 40
        '
        'btn_FileSave
        '
        Me.btn_FileSave.Appearance = System.Windows.Forms.Appearance.Button
        Me.btn_FileSave.Image = CType(resources.GetObject("btn_FileSave.Image"), System.Drawing.Image)
        Me.btn_FileSave.Location = New System.Drawing.Point(378, 28)
        Me.btn_FileSave.Name = "btn_FileSave"
        Me.btn_FileSave.Size = New System.Drawing.Size(23, 23)
        Me.btn_FileSave.TabIndex = 56
        '
        'UcoVideoViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "UcoVideoViewer"
        Me.Size = New System.Drawing.Size(572, 475)
        Me.PictureBox1.ResumeLayout(False)
        CType(Me.statusBarPanelPos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.statusBarPanelDuration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkPosition, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrxVolume.ResumeLayout(False)
        CType(Me.trkVolume, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrxBalance.ResumeLayout(False)
        CType(Me.trkBalance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.Panel
    Private WithEvents PanelSelEnd As System.Windows.Forms.Label
    Private WithEvents PanelSelStart As System.Windows.Forms.Label
    Private WithEvents sbMain As System.Windows.Forms.StatusBar
    Private WithEvents statusBarPanelPos As System.Windows.Forms.StatusBarPanel
    Private WithEvents statusBarPanelDuration As System.Windows.Forms.StatusBarPanel
    Private WithEvents trkPosition As System.Windows.Forms.TrackBar
    Friend WithEvents BtnMute As System.Windows.Forms.CheckBox
    Friend WithEvents BtnRepeat As System.Windows.Forms.CheckBox
    Friend WithEvents GrxVolume As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents trkVolume As System.Windows.Forms.TrackBar
    Friend WithEvents btnSelEnd As System.Windows.Forms.Button
    Friend WithEvents BtnSelStart As System.Windows.Forms.Button
    Friend WithEvents BtnEnd As System.Windows.Forms.Button
    Friend WithEvents BtnNext As System.Windows.Forms.Button
    Friend WithEvents btnPrev As System.Windows.Forms.Button
    Friend WithEvents BtnStart As System.Windows.Forms.Button
    Friend WithEvents BtnStop As System.Windows.Forms.Button
    Friend WithEvents BtnPause As System.Windows.Forms.Button
    Friend WithEvents BtnPlay As System.Windows.Forms.Button
    Friend WithEvents GrxBalance As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents trkBalance As System.Windows.Forms.TrackBar
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btn_FileSave As System.Windows.Forms.CheckBox

End Class
