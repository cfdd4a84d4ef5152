<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Kennwort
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Kennwort))
        Me.btnClose = New System.Windows.Forms.Button()
        Me.V_ImageList16 = New System.Windows.Forms.ImageList(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.cmd_Abbruch = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.ImageIndex = 1
        Me.btnClose.ImageList = Me.V_ImageList16
        Me.btnClose.Location = New System.Drawing.Point(150, 105)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(98, 39)
        Me.btnClose.TabIndex = 40
        Me.btnClose.Text = "OK"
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
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 27)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(59, 57)
        Me.PictureBox1.TabIndex = 41
        Me.PictureBox1.TabStop = False
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(77, 43)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBox1.Size = New System.Drawing.Size(136, 25)
        Me.TextBox1.TabIndex = 1
        '
        'cmd_Abbruch
        '
        Me.cmd_Abbruch.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Abbruch.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_Abbruch.ImageKey = "hand_stop_16.png"
        Me.cmd_Abbruch.ImageList = Me.V_ImageList16
        Me.cmd_Abbruch.Location = New System.Drawing.Point(12, 107)
        Me.cmd_Abbruch.Name = "cmd_Abbruch"
        Me.cmd_Abbruch.Size = New System.Drawing.Size(98, 37)
        Me.cmd_Abbruch.TabIndex = 42
        Me.cmd_Abbruch.Text = "Abbruch"
        Me.cmd_Abbruch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmd_Abbruch.UseVisualStyleBackColor = True
        '
        'frm_Kennwort
        '
        Me.AcceptButton = Me.btnClose
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Abbruch
        Me.ClientSize = New System.Drawing.Size(260, 158)
        Me.Controls.Add(Me.cmd_Abbruch)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frm_Kennwort"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Kennwort"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents cmd_Abbruch As System.Windows.Forms.Button
    Friend WithEvents V_ImageList16 As System.Windows.Forms.ImageList

End Class
