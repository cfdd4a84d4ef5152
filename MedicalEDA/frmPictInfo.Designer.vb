<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPictInfo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPictInfo))
        Me.lbl_num = New System.Windows.Forms.Label()
        Me.lbl_File = New System.Windows.Forms.Label()
        Me.btn_cancel = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.comb_gruppe = New System.Windows.Forms.ComboBox()
        Me.txt_info = New System.Windows.Forms.TextBox()
        Me.txt_Kurzinfo = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'lbl_num
        '
        Me.lbl_num.AutoSize = True
        Me.lbl_num.Location = New System.Drawing.Point(479, -6)
        Me.lbl_num.Name = "lbl_num"
        Me.lbl_num.Size = New System.Drawing.Size(43, 13)
        Me.lbl_num.TabIndex = 19
        Me.lbl_num.Text = "lbl_num"
        Me.lbl_num.Visible = False
        '
        'lbl_File
        '
        Me.lbl_File.AutoSize = True
        Me.lbl_File.Location = New System.Drawing.Point(21, -6)
        Me.lbl_File.Name = "lbl_File"
        Me.lbl_File.Size = New System.Drawing.Size(39, 13)
        Me.lbl_File.TabIndex = 18
        Me.lbl_File.Text = "lbl_File"
        Me.lbl_File.Visible = False
        '
        'btn_cancel
        '
        Me.btn_cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_cancel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_cancel.Image = CType(resources.GetObject("btn_cancel.Image"), System.Drawing.Image)
        Me.btn_cancel.Location = New System.Drawing.Point(86, 214)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(97, 37)
        Me.btn_cancel.TabIndex = 17
        Me.btn_cancel.Text = "Abbruch"
        Me.btn_cancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_cancel.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(417, 214)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(101, 37)
        Me.Button1.TabIndex = 16
        Me.Button1.Text = "Speichern"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(35, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Info"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(31, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Gruppe"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(31, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "KurzInfo"
        '
        'comb_gruppe
        '
        Me.comb_gruppe.FormattingEnabled = True
        Me.comb_gruppe.Location = New System.Drawing.Point(86, 41)
        Me.comb_gruppe.Name = "comb_gruppe"
        Me.comb_gruppe.Size = New System.Drawing.Size(234, 21)
        Me.comb_gruppe.TabIndex = 11
        '
        'txt_info
        '
        Me.txt_info.Location = New System.Drawing.Point(86, 68)
        Me.txt_info.Multiline = True
        Me.txt_info.Name = "txt_info"
        Me.txt_info.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_info.Size = New System.Drawing.Size(432, 131)
        Me.txt_info.TabIndex = 12
        '
        'txt_Kurzinfo
        '
        Me.txt_Kurzinfo.Location = New System.Drawing.Point(86, 15)
        Me.txt_Kurzinfo.Name = "txt_Kurzinfo"
        Me.txt_Kurzinfo.Size = New System.Drawing.Size(234, 20)
        Me.txt_Kurzinfo.TabIndex = 10
        '
        'frmPictInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_cancel
        Me.ClientSize = New System.Drawing.Size(555, 257)
        Me.Controls.Add(Me.lbl_num)
        Me.Controls.Add(Me.lbl_File)
        Me.Controls.Add(Me.btn_cancel)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.comb_gruppe)
        Me.Controls.Add(Me.txt_info)
        Me.Controls.Add(Me.txt_Kurzinfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPictInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Info"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_num As System.Windows.Forms.Label
    Friend WithEvents lbl_File As System.Windows.Forms.Label
    Friend WithEvents btn_cancel As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents comb_gruppe As System.Windows.Forms.ComboBox
    Friend WithEvents txt_info As System.Windows.Forms.TextBox
    Friend WithEvents txt_Kurzinfo As System.Windows.Forms.TextBox
End Class
