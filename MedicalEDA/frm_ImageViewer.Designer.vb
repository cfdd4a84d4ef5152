<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_ImageViewer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_ImageViewer))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me._btn_close = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_clipboard = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbtn_ZooPM = New System.Windows.Forms.ToolStripButton()
        Me.tbtn_Zoomin = New System.Windows.Forms.ToolStripButton()
        Me.tbtn_Zoomout = New System.Windows.Forms.ToolStripButton()
        Me.tbtn_ZoomW = New System.Windows.Forms.ToolStripButton()
        Me.tbtn_ZoomMax = New System.Windows.Forms.ToolStripButton()
        Me.tbtn_ZoomX = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbtn_Page1 = New System.Windows.Forms.ToolStripButton()
        Me.lblPage = New System.Windows.Forms.ToolStripLabel()
        Me.tbtn_Page2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbtn_Imageedit = New System.Windows.Forms.ToolStripDropDownButton()
        Me.HelligkeitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KontrastToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GammakorrekturToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.SpiegelnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbtn_Imagerotate = New System.Windows.Forms.ToolStripButton()
        Me.tbtn_Imagetrim = New System.Windows.Forms.ToolStripButton()
        Me.btn_delete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbtn_Info = New System.Windows.Forms.ToolStripButton()
        Me.btn_info = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_prev = New System.Windows.Forms.ToolStripButton()
        Me.btn_next = New System.Windows.Forms.ToolStripButton()
        Me.btn_Resize = New System.Windows.Forms.PictureBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btn_next2 = New System.Windows.Forms.Button()
        Me.btn_perv2 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.btn_Resize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._btn_close, Me.ToolStripSeparator1, Me.btn_clipboard, Me.ToolStripSeparator2, Me.tbtn_ZooPM, Me.tbtn_Zoomin, Me.tbtn_Zoomout, Me.tbtn_ZoomW, Me.tbtn_ZoomMax, Me.tbtn_ZoomX, Me.ToolStripSeparator3, Me.tbtn_Page1, Me.lblPage, Me.tbtn_Page2, Me.ToolStripSeparator4, Me.tbtn_Imageedit, Me.tbtn_Imagerotate, Me.tbtn_Imagetrim, Me.btn_delete, Me.ToolStripSeparator6, Me.tbtn_Info, Me.btn_info, Me.ToolStripSeparator7, Me.btn_prev, Me.btn_next, Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(882, 39)
        Me.ToolStrip1.TabIndex = 7
        Me.ToolStrip1.Text = "ToolStrip1"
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
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'btn_clipboard
        '
        Me.btn_clipboard.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_clipboard.Image = CType(resources.GetObject("btn_clipboard.Image"), System.Drawing.Image)
        Me.btn_clipboard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_clipboard.Name = "btn_clipboard"
        Me.btn_clipboard.Size = New System.Drawing.Size(28, 36)
        Me.btn_clipboard.Text = "ToolStripButton1"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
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
        'tbtn_Zoomin
        '
        Me.tbtn_Zoomin.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbtn_Zoomin.Image = CType(resources.GetObject("tbtn_Zoomin.Image"), System.Drawing.Image)
        Me.tbtn_Zoomin.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtn_Zoomin.Name = "tbtn_Zoomin"
        Me.tbtn_Zoomin.Size = New System.Drawing.Size(28, 36)
        Me.tbtn_Zoomin.Text = "ToolStripButton3"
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
        'tbtn_ZoomW
        '
        Me.tbtn_ZoomW.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbtn_ZoomW.Image = CType(resources.GetObject("tbtn_ZoomW.Image"), System.Drawing.Image)
        Me.tbtn_ZoomW.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtn_ZoomW.Name = "tbtn_ZoomW"
        Me.tbtn_ZoomW.Size = New System.Drawing.Size(28, 36)
        Me.tbtn_ZoomW.Text = "ToolStripButton1"
        '
        'tbtn_ZoomMax
        '
        Me.tbtn_ZoomMax.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbtn_ZoomMax.Image = CType(resources.GetObject("tbtn_ZoomMax.Image"), System.Drawing.Image)
        Me.tbtn_ZoomMax.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtn_ZoomMax.Name = "tbtn_ZoomMax"
        Me.tbtn_ZoomMax.Size = New System.Drawing.Size(28, 36)
        Me.tbtn_ZoomMax.Text = "ToolStripButton5"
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
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'tbtn_Page1
        '
        Me.tbtn_Page1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbtn_Page1.Image = CType(resources.GetObject("tbtn_Page1.Image"), System.Drawing.Image)
        Me.tbtn_Page1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtn_Page1.Name = "tbtn_Page1"
        Me.tbtn_Page1.Size = New System.Drawing.Size(28, 36)
        Me.tbtn_Page1.Text = "ToolStripButton1"
        '
        'lblPage
        '
        Me.lblPage.Name = "lblPage"
        Me.lblPage.Size = New System.Drawing.Size(98, 36)
        Me.lblPage.Text = "ToolStripLabel1"
        '
        'tbtn_Page2
        '
        Me.tbtn_Page2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbtn_Page2.Image = CType(resources.GetObject("tbtn_Page2.Image"), System.Drawing.Image)
        Me.tbtn_Page2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtn_Page2.Name = "tbtn_Page2"
        Me.tbtn_Page2.Size = New System.Drawing.Size(28, 36)
        Me.tbtn_Page2.Text = "ToolStripButton1"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'tbtn_Imageedit
        '
        Me.tbtn_Imageedit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbtn_Imageedit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelligkeitToolStripMenuItem, Me.KontrastToolStripMenuItem, Me.GammakorrekturToolStripMenuItem, Me.ToolStripSeparator5, Me.SpiegelnToolStripMenuItem})
        Me.tbtn_Imageedit.Image = CType(resources.GetObject("tbtn_Imageedit.Image"), System.Drawing.Image)
        Me.tbtn_Imageedit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tbtn_Imageedit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtn_Imageedit.Name = "tbtn_Imageedit"
        Me.tbtn_Imageedit.Size = New System.Drawing.Size(45, 36)
        Me.tbtn_Imageedit.Text = "ToolStripDropDownButton1"
        Me.tbtn_Imageedit.ToolTipText = "Bildbearbeitung"
        '
        'HelligkeitToolStripMenuItem
        '
        Me.HelligkeitToolStripMenuItem.Name = "HelligkeitToolStripMenuItem"
        Me.HelligkeitToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.HelligkeitToolStripMenuItem.Text = "Helligkeit"
        '
        'KontrastToolStripMenuItem
        '
        Me.KontrastToolStripMenuItem.Name = "KontrastToolStripMenuItem"
        Me.KontrastToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.KontrastToolStripMenuItem.Text = "Kontrast"
        '
        'GammakorrekturToolStripMenuItem
        '
        Me.GammakorrekturToolStripMenuItem.Name = "GammakorrekturToolStripMenuItem"
        Me.GammakorrekturToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.GammakorrekturToolStripMenuItem.Text = "Gammakorrektur"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(171, 6)
        '
        'SpiegelnToolStripMenuItem
        '
        Me.SpiegelnToolStripMenuItem.Name = "SpiegelnToolStripMenuItem"
        Me.SpiegelnToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.SpiegelnToolStripMenuItem.Text = "Spiegeln"
        '
        'tbtn_Imagerotate
        '
        Me.tbtn_Imagerotate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbtn_Imagerotate.Image = CType(resources.GetObject("tbtn_Imagerotate.Image"), System.Drawing.Image)
        Me.tbtn_Imagerotate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtn_Imagerotate.Name = "tbtn_Imagerotate"
        Me.tbtn_Imagerotate.Size = New System.Drawing.Size(28, 36)
        Me.tbtn_Imagerotate.Text = "ToolStripButton1"
        '
        'tbtn_Imagetrim
        '
        Me.tbtn_Imagetrim.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbtn_Imagetrim.Image = CType(resources.GetObject("tbtn_Imagetrim.Image"), System.Drawing.Image)
        Me.tbtn_Imagetrim.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtn_Imagetrim.Name = "tbtn_Imagetrim"
        Me.tbtn_Imagetrim.Size = New System.Drawing.Size(28, 36)
        Me.tbtn_Imagetrim.Text = "ToolStripButton1"
        '
        'btn_delete
        '
        Me.btn_delete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_delete.Image = CType(resources.GetObject("btn_delete.Image"), System.Drawing.Image)
        Me.btn_delete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_delete.Name = "btn_delete"
        Me.btn_delete.Size = New System.Drawing.Size(28, 36)
        Me.btn_delete.Text = "ToolStripButton1"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'tbtn_Info
        '
        Me.tbtn_Info.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbtn_Info.Image = CType(resources.GetObject("tbtn_Info.Image"), System.Drawing.Image)
        Me.tbtn_Info.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbtn_Info.Name = "tbtn_Info"
        Me.tbtn_Info.Size = New System.Drawing.Size(28, 36)
        Me.tbtn_Info.Text = "ToolStripButton1"
        '
        'btn_info
        '
        Me.btn_info.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_info.Image = CType(resources.GetObject("btn_info.Image"), System.Drawing.Image)
        Me.btn_info.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_info.Name = "btn_info"
        Me.btn_info.Size = New System.Drawing.Size(28, 36)
        Me.btn_info.Text = "ToolStripButton1"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        '
        'btn_prev
        '
        Me.btn_prev.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_prev.Image = CType(resources.GetObject("btn_prev.Image"), System.Drawing.Image)
        Me.btn_prev.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_prev.Name = "btn_prev"
        Me.btn_prev.Size = New System.Drawing.Size(28, 36)
        Me.btn_prev.Text = "ToolStripButton3"
        '
        'btn_next
        '
        Me.btn_next.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_next.Image = CType(resources.GetObject("btn_next.Image"), System.Drawing.Image)
        Me.btn_next.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_next.Name = "btn_next"
        Me.btn_next.Size = New System.Drawing.Size(28, 36)
        Me.btn_next.Text = "ToolStripButton4"
        '
        'btn_Resize
        '
        Me.btn_Resize.BackColor = System.Drawing.Color.Black
        Me.btn_Resize.Image = CType(resources.GetObject("btn_Resize.Image"), System.Drawing.Image)
        Me.btn_Resize.Location = New System.Drawing.Point(204, 230)
        Me.btn_Resize.Name = "btn_Resize"
        Me.btn_Resize.Size = New System.Drawing.Size(24, 24)
        Me.btn_Resize.TabIndex = 9
        Me.btn_Resize.TabStop = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "off")
        Me.ImageList1.Images.SetKeyName(1, "on")
        '
        'btn_next2
        '
        Me.btn_next2.BackColor = System.Drawing.Color.Black
        Me.btn_next2.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_next2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_next2.Image = CType(resources.GetObject("btn_next2.Image"), System.Drawing.Image)
        Me.btn_next2.Location = New System.Drawing.Point(851, 39)
        Me.btn_next2.Name = "btn_next2"
        Me.btn_next2.Size = New System.Drawing.Size(31, 574)
        Me.btn_next2.TabIndex = 14
        Me.btn_next2.UseVisualStyleBackColor = False
        '
        'btn_perv2
        '
        Me.btn_perv2.BackColor = System.Drawing.Color.Black
        Me.btn_perv2.Dock = System.Windows.Forms.DockStyle.Left
        Me.btn_perv2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_perv2.Image = CType(resources.GetObject("btn_perv2.Image"), System.Drawing.Image)
        Me.btn_perv2.Location = New System.Drawing.Point(0, 39)
        Me.btn_perv2.Name = "btn_perv2"
        Me.btn_perv2.Size = New System.Drawing.Size(31, 574)
        Me.btn_perv2.TabIndex = 15
        Me.btn_perv2.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(361, 233)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox1.TabIndex = 16
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(28, 36)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        '
        'frm_ImageViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(882, 613)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.btn_perv2)
        Me.Controls.Add(Me.btn_next2)
        Me.Controls.Add(Me.btn_Resize)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frm_ImageViewer"
        Me.Text = "Viewer"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.btn_Resize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents _btn_close As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbtn_ZooPM As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtn_Zoomin As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtn_Zoomout As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtn_ZoomMax As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtn_ZoomX As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_prev As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_next As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_Resize As System.Windows.Forms.PictureBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btn_clipboard As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtn_Page1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblPage As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tbtn_Page2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbtn_Info As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_delete As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_info As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtn_Imageedit As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents HelligkeitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KontrastToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GammakorrekturToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SpiegelnToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbtn_Imagerotate As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtn_Imagetrim As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbtn_ZoomW As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_next2 As System.Windows.Forms.Button
    Friend WithEvents btn_perv2 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
End Class
