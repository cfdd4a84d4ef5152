<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTwain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTwain))
        Me._btn_next = New System.Windows.Forms.ToolStripButton()
        Me._btn_prev = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbtn_ZoomX = New System.Windows.Forms.ToolStripButton()
        Me.tbtn_ZoomW = New System.Windows.Forms.ToolStripButton()
        Me.tbtn_Zoomout = New System.Windows.Forms.ToolStripButton()
        Me.tbtn_Zoomin = New System.Windows.Forms.ToolStripButton()
        Me.tbtn_ZooPM = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me._btn_Scan = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me._btn_close = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.lblPageCount = New System.Windows.Forms.ToolStripLabel()
        Me.btn_Config = New System.Windows.Forms.ToolStripButton()
        Me._miPagePrevious = New System.Windows.Forms.MenuItem()
        Me._miPage = New System.Windows.Forms.MenuItem()
        Me._miPageFirst = New System.Windows.Forms.MenuItem()
        Me._miPageNext = New System.Windows.Forms.MenuItem()
        Me._miPageLast = New System.Windows.Forms.MenuItem()
        Me._mmMain = New System.Windows.Forms.MainMenu(Me.components)
        Me._miFile = New System.Windows.Forms.MenuItem()
        Me._miFileSelectSource = New System.Windows.Forms.MenuItem()
        Me._miFileAcquire = New System.Windows.Forms.MenuItem()
        Me._miFileAcquireAuto = New System.Windows.Forms.MenuItem()
        Me._miFileSep1 = New System.Windows.Forms.MenuItem()
        Me._miFileExit = New System.Windows.Forms.MenuItem()
        Me._miHelp = New System.Windows.Forms.MenuItem()
        Me._miHelpAbout = New System.Windows.Forms.MenuItem()
        Me._sbMain = New System.Windows.Forms.StatusBar()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        '_btn_next
        '
        Me._btn_next.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._btn_next.Image = CType(resources.GetObject("_btn_next.Image"), System.Drawing.Image)
        Me._btn_next.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._btn_next.Name = "_btn_next"
        Me._btn_next.Size = New System.Drawing.Size(28, 36)
        Me._btn_next.Text = "ToolStripButton4"
        '
        '_btn_prev
        '
        Me._btn_prev.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._btn_prev.Image = CType(resources.GetObject("_btn_prev.Image"), System.Drawing.Image)
        Me._btn_prev.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._btn_prev.Name = "_btn_prev"
        Me._btn_prev.Size = New System.Drawing.Size(28, 36)
        Me._btn_prev.Text = "ToolStripButton3"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'tbtn_ZoomX
        '
        Me.tbtn_ZoomX.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbtn_ZoomX.Image = CType(resources.GetObject("tbtn_ZoomX.Image"), System.Drawing.Image)
        Me.tbtn_ZoomX.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtn_ZoomX.Name = "tbtn_ZoomX"
        Me.tbtn_ZoomX.Size = New System.Drawing.Size(28, 36)
        Me.tbtn_ZoomX.Text = "ToolStripButton6"
        '
        'tbtn_ZoomW
        '
        Me.tbtn_ZoomW.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbtn_ZoomW.Image = CType(resources.GetObject("tbtn_ZoomW.Image"), System.Drawing.Image)
        Me.tbtn_ZoomW.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtn_ZoomW.Name = "tbtn_ZoomW"
        Me.tbtn_ZoomW.Size = New System.Drawing.Size(28, 36)
        Me.tbtn_ZoomW.Text = "ToolStripButton5"
        '
        'tbtn_Zoomout
        '
        Me.tbtn_Zoomout.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbtn_Zoomout.Image = CType(resources.GetObject("tbtn_Zoomout.Image"), System.Drawing.Image)
        Me.tbtn_Zoomout.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtn_Zoomout.Name = "tbtn_Zoomout"
        Me.tbtn_Zoomout.Size = New System.Drawing.Size(28, 36)
        Me.tbtn_Zoomout.Text = "ToolStripButton4"
        '
        'tbtn_Zoomin
        '
        Me.tbtn_Zoomin.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbtn_Zoomin.Image = CType(resources.GetObject("tbtn_Zoomin.Image"), System.Drawing.Image)
        Me.tbtn_Zoomin.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtn_Zoomin.Name = "tbtn_Zoomin"
        Me.tbtn_Zoomin.Size = New System.Drawing.Size(28, 36)
        Me.tbtn_Zoomin.Text = "ToolStripButton3"
        '
        'tbtn_ZooPM
        '
        Me.tbtn_ZooPM.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbtn_ZooPM.Image = CType(resources.GetObject("tbtn_ZooPM.Image"), System.Drawing.Image)
        Me.tbtn_ZooPM.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtn_ZooPM.Name = "tbtn_ZooPM"
        Me.tbtn_ZooPM.Size = New System.Drawing.Size(28, 36)
        Me.tbtn_ZooPM.Text = "ToolStripButton2"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        '_btn_Scan
        '
        Me._btn_Scan.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._btn_Scan.Image = CType(resources.GetObject("_btn_Scan.Image"), System.Drawing.Image)
        Me._btn_Scan.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._btn_Scan.Name = "_btn_Scan"
        Me._btn_Scan.Size = New System.Drawing.Size(28, 36)
        Me._btn_Scan.Text = "ToolStripButton2"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        '_btn_close
        '
        Me._btn_close.AutoSize = False
        Me._btn_close.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._btn_close.Image = CType(resources.GetObject("_btn_close.Image"), System.Drawing.Image)
        Me._btn_close.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._btn_close.Name = "_btn_close"
        Me._btn_close.Size = New System.Drawing.Size(28, 28)
        Me._btn_close.Text = "ToolStripButton1"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._btn_close, Me.ToolStripSeparator1, Me._btn_Scan, Me.ToolStripSeparator2, Me.tbtn_ZooPM, Me.tbtn_Zoomin, Me.tbtn_Zoomout, Me.tbtn_ZoomW, Me.tbtn_ZoomX, Me.ToolStripSeparator3, Me._btn_prev, Me.lblPageCount, Me._btn_next, Me.btn_Config})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(720, 39)
        Me.ToolStrip1.TabIndex = 6
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'lblPageCount
        '
        Me.lblPageCount.Name = "lblPageCount"
        Me.lblPageCount.Size = New System.Drawing.Size(17, 36)
        Me.lblPageCount.Text = "..."
        '
        'btn_Config
        '
        Me.btn_Config.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_Config.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_Config.Image = CType(resources.GetObject("btn_Config.Image"), System.Drawing.Image)
        Me.btn_Config.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Config.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Config.Name = "btn_Config"
        Me.btn_Config.Size = New System.Drawing.Size(28, 36)
        Me.btn_Config.Text = "ToolStripButton1"
        Me.btn_Config.ToolTipText = " "
        '
        '_miPagePrevious
        '
        Me._miPagePrevious.Index = 1
        Me._miPagePrevious.Text = "&Previous"
        '
        '_miPage
        '
        Me._miPage.Index = 1
        Me._miPage.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me._miPageFirst, Me._miPagePrevious, Me._miPageNext, Me._miPageLast})
        Me._miPage.Text = "&Page"
        Me._miPage.Visible = False
        '
        '_miPageFirst
        '
        Me._miPageFirst.Index = 0
        Me._miPageFirst.Text = "&First"
        '
        '_miPageNext
        '
        Me._miPageNext.Index = 2
        Me._miPageNext.Text = "&Next"
        '
        '_miPageLast
        '
        Me._miPageLast.Index = 3
        Me._miPageLast.Text = "&Last"
        '
        '_mmMain
        '
        Me._mmMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me._miFile, Me._miPage, Me._miHelp})
        '
        '_miFile
        '
        Me._miFile.Index = 0
        Me._miFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me._miFileSelectSource, Me._miFileAcquire, Me._miFileAcquireAuto, Me._miFileSep1, Me._miFileExit})
        Me._miFile.Text = "&File"
        Me._miFile.Visible = False
        '
        '_miFileSelectSource
        '
        Me._miFileSelectSource.Index = 0
        Me._miFileSelectSource.Text = "&Select Source..."
        '
        '_miFileAcquire
        '
        Me._miFileAcquire.Index = 1
        Me._miFileAcquire.Text = "&Acquire..."
        '
        '_miFileAcquireAuto
        '
        Me._miFileAcquireAuto.Index = 2
        Me._miFileAcquireAuto.Text = "Acquire auto ..."
        '
        '_miFileSep1
        '
        Me._miFileSep1.Index = 3
        Me._miFileSep1.Text = "-"
        '
        '_miFileExit
        '
        Me._miFileExit.Index = 4
        Me._miFileExit.Text = "E&xit"
        '
        '_miHelp
        '
        Me._miHelp.Index = 2
        Me._miHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me._miHelpAbout})
        Me._miHelp.Text = "&Help"
        Me._miHelp.Visible = False
        '
        '_miHelpAbout
        '
        Me._miHelpAbout.Index = 0
        Me._miHelpAbout.Text = "&About..."
        '
        '_sbMain
        '
        Me._sbMain.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._sbMain.Location = New System.Drawing.Point(0, 413)
        Me._sbMain.Name = "_sbMain"
        Me._sbMain.Size = New System.Drawing.Size(720, 22)
        Me._sbMain.TabIndex = 5
        '
        'frmTwain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(720, 435)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me._sbMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me._mmMain
        Me.Name = "frmTwain"
        Me.Text = "frmTwain"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _btn_next As System.Windows.Forms.ToolStripButton
    Friend WithEvents _btn_prev As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbtn_ZoomX As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtn_ZoomW As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtn_Zoomout As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtn_Zoomin As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtn_ZooPM As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _btn_Scan As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _btn_close As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents lblPageCount As System.Windows.Forms.ToolStripLabel
    Friend WithEvents _miPagePrevious As System.Windows.Forms.MenuItem
    Friend WithEvents _miPage As System.Windows.Forms.MenuItem
    Friend WithEvents _miPageFirst As System.Windows.Forms.MenuItem
    Friend WithEvents _miPageNext As System.Windows.Forms.MenuItem
    Friend WithEvents _miPageLast As System.Windows.Forms.MenuItem
    Friend WithEvents _mmMain As System.Windows.Forms.MainMenu
    Friend WithEvents _miFile As System.Windows.Forms.MenuItem
    Friend WithEvents _miFileSelectSource As System.Windows.Forms.MenuItem
    Friend WithEvents _miFileAcquire As System.Windows.Forms.MenuItem
    Friend WithEvents _miFileAcquireAuto As System.Windows.Forms.MenuItem
    Friend WithEvents _miFileSep1 As System.Windows.Forms.MenuItem
    Friend WithEvents _miFileExit As System.Windows.Forms.MenuItem
    Friend WithEvents _miHelp As System.Windows.Forms.MenuItem
    Friend WithEvents _miHelpAbout As System.Windows.Forms.MenuItem
    Friend WithEvents _sbMain As System.Windows.Forms.StatusBar
    Friend WithEvents btn_Config As System.Windows.Forms.ToolStripButton
End Class
