<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_PrintDetails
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_PrintDetails))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chk_mitBeschriftung = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chk_mitBildinfo = New System.Windows.Forms.CheckBox()
        Me.btnPageSetup = New System.Windows.Forms.Button()
        Me.r_AnzBilder_16 = New System.Windows.Forms.RadioButton()
        Me.r_AnzBilder_8 = New System.Windows.Forms.RadioButton()
        Me.btnChoosePrinter = New System.Windows.Forms.Button()
        Me.r_AnzBilder_4 = New System.Windows.Forms.RadioButton()
        Me.lbl_Printer = New System.Windows.Forms.Label()
        Me.r_AnzBilder_1 = New System.Windows.Forms.RadioButton()
        Me.cboPrinters = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btn_close = New System.Windows.Forms.Button()
        Me.btn_Drucken = New System.Windows.Forms.Button()
        Me.btn_drucker = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chk_mitBeschriftung)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.chk_mitBildinfo)
        Me.GroupBox1.Controls.Add(Me.btnPageSetup)
        Me.GroupBox1.Controls.Add(Me.r_AnzBilder_16)
        Me.GroupBox1.Controls.Add(Me.r_AnzBilder_8)
        Me.GroupBox1.Controls.Add(Me.btnChoosePrinter)
        Me.GroupBox1.Controls.Add(Me.r_AnzBilder_4)
        Me.GroupBox1.Controls.Add(Me.lbl_Printer)
        Me.GroupBox1.Controls.Add(Me.r_AnzBilder_1)
        Me.GroupBox1.Controls.Add(Me.cboPrinters)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(434, 159)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Layout"
        '
        'chk_mitBeschriftung
        '
        Me.chk_mitBeschriftung.AutoSize = True
        Me.chk_mitBeschriftung.Checked = True
        Me.chk_mitBeschriftung.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_mitBeschriftung.Location = New System.Drawing.Point(311, 117)
        Me.chk_mitBeschriftung.Name = "chk_mitBeschriftung"
        Me.chk_mitBeschriftung.Size = New System.Drawing.Size(101, 17)
        Me.chk_mitBeschriftung.TabIndex = 7
        Me.chk_mitBeschriftung.Text = "mit Beschriftung"
        Me.chk_mitBeschriftung.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 101)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Bilder / Seite"
        '
        'chk_mitBildinfo
        '
        Me.chk_mitBildinfo.AutoSize = True
        Me.chk_mitBildinfo.Location = New System.Drawing.Point(311, 140)
        Me.chk_mitBildinfo.Name = "chk_mitBildinfo"
        Me.chk_mitBildinfo.Size = New System.Drawing.Size(76, 17)
        Me.chk_mitBildinfo.TabIndex = 5
        Me.chk_mitBildinfo.Text = "mit Bildinfo"
        Me.chk_mitBildinfo.UseVisualStyleBackColor = True
        '
        'btnPageSetup
        '
        Me.btnPageSetup.Location = New System.Drawing.Point(311, 61)
        Me.btnPageSetup.Name = "btnPageSetup"
        Me.btnPageSetup.Size = New System.Drawing.Size(82, 23)
        Me.btnPageSetup.TabIndex = 5
        Me.btnPageSetup.Text = "PageSetup"
        Me.btnPageSetup.UseVisualStyleBackColor = True
        '
        'r_AnzBilder_16
        '
        Me.r_AnzBilder_16.AutoSize = True
        Me.r_AnzBilder_16.Location = New System.Drawing.Point(200, 117)
        Me.r_AnzBilder_16.Name = "r_AnzBilder_16"
        Me.r_AnzBilder_16.Size = New System.Drawing.Size(37, 17)
        Me.r_AnzBilder_16.TabIndex = 3
        Me.r_AnzBilder_16.TabStop = True
        Me.r_AnzBilder_16.Text = "16"
        Me.r_AnzBilder_16.UseVisualStyleBackColor = True
        '
        'r_AnzBilder_8
        '
        Me.r_AnzBilder_8.AutoSize = True
        Me.r_AnzBilder_8.Location = New System.Drawing.Point(142, 117)
        Me.r_AnzBilder_8.Name = "r_AnzBilder_8"
        Me.r_AnzBilder_8.Size = New System.Drawing.Size(31, 17)
        Me.r_AnzBilder_8.TabIndex = 2
        Me.r_AnzBilder_8.TabStop = True
        Me.r_AnzBilder_8.Text = "8"
        Me.r_AnzBilder_8.UseVisualStyleBackColor = True
        '
        'btnChoosePrinter
        '
        Me.btnChoosePrinter.Location = New System.Drawing.Point(311, 34)
        Me.btnChoosePrinter.Name = "btnChoosePrinter"
        Me.btnChoosePrinter.Size = New System.Drawing.Size(82, 21)
        Me.btnChoosePrinter.TabIndex = 4
        Me.btnChoosePrinter.Text = "Choose"
        Me.btnChoosePrinter.UseVisualStyleBackColor = True
        '
        'r_AnzBilder_4
        '
        Me.r_AnzBilder_4.AutoSize = True
        Me.r_AnzBilder_4.Location = New System.Drawing.Point(84, 117)
        Me.r_AnzBilder_4.Name = "r_AnzBilder_4"
        Me.r_AnzBilder_4.Size = New System.Drawing.Size(31, 17)
        Me.r_AnzBilder_4.TabIndex = 1
        Me.r_AnzBilder_4.TabStop = True
        Me.r_AnzBilder_4.Text = "4"
        Me.r_AnzBilder_4.UseVisualStyleBackColor = True
        '
        'lbl_Printer
        '
        Me.lbl_Printer.AutoSize = True
        Me.lbl_Printer.Location = New System.Drawing.Point(17, 37)
        Me.lbl_Printer.Name = "lbl_Printer"
        Me.lbl_Printer.Size = New System.Drawing.Size(48, 13)
        Me.lbl_Printer.TabIndex = 3
        Me.lbl_Printer.Text = "Drucker:"
        '
        'r_AnzBilder_1
        '
        Me.r_AnzBilder_1.AutoSize = True
        Me.r_AnzBilder_1.Checked = True
        Me.r_AnzBilder_1.Location = New System.Drawing.Point(26, 117)
        Me.r_AnzBilder_1.Name = "r_AnzBilder_1"
        Me.r_AnzBilder_1.Size = New System.Drawing.Size(31, 17)
        Me.r_AnzBilder_1.TabIndex = 0
        Me.r_AnzBilder_1.TabStop = True
        Me.r_AnzBilder_1.Text = "1"
        Me.r_AnzBilder_1.UseVisualStyleBackColor = True
        '
        'cboPrinters
        '
        Me.cboPrinters.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cboPrinters.FormattingEnabled = True
        Me.cboPrinters.Location = New System.Drawing.Point(98, 34)
        Me.cboPrinters.Name = "cboPrinters"
        Me.cboPrinters.Size = New System.Drawing.Size(207, 21)
        Me.cboPrinters.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btn_close)
        Me.Panel1.Controls.Add(Me.btn_Drucken)
        Me.Panel1.Controls.Add(Me.btn_drucker)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 176)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(460, 45)
        Me.Panel1.TabIndex = 3
        '
        'btn_close
        '
        Me.btn_close.Image = CType(resources.GetObject("btn_close.Image"), System.Drawing.Image)
        Me.btn_close.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_close.Location = New System.Drawing.Point(12, 12)
        Me.btn_close.Name = "btn_close"
        Me.btn_close.Size = New System.Drawing.Size(115, 29)
        Me.btn_close.TabIndex = 2
        Me.btn_close.Text = "Abbruch"
        Me.btn_close.UseVisualStyleBackColor = True
        '
        'btn_Drucken
        '
        Me.btn_Drucken.Image = CType(resources.GetObject("btn_Drucken.Image"), System.Drawing.Image)
        Me.btn_Drucken.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Drucken.Location = New System.Drawing.Point(203, 12)
        Me.btn_Drucken.Name = "btn_Drucken"
        Me.btn_Drucken.Size = New System.Drawing.Size(115, 29)
        Me.btn_Drucken.TabIndex = 1
        Me.btn_Drucken.Text = "Vorschau"
        Me.btn_Drucken.UseVisualStyleBackColor = True
        '
        'btn_drucker
        '
        Me.btn_drucker.Image = CType(resources.GetObject("btn_drucker.Image"), System.Drawing.Image)
        Me.btn_drucker.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_drucker.Location = New System.Drawing.Point(331, 13)
        Me.btn_drucker.Name = "btn_drucker"
        Me.btn_drucker.Size = New System.Drawing.Size(116, 29)
        Me.btn_drucker.TabIndex = 0
        Me.btn_drucker.Text = "Drucker"
        Me.btn_drucker.UseVisualStyleBackColor = True
        '
        'frm_PrintDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 221)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_PrintDetails"
        Me.Text = "frm_PrintDetails"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chk_mitBeschriftung As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chk_mitBildinfo As System.Windows.Forms.CheckBox
    Friend WithEvents btnPageSetup As System.Windows.Forms.Button
    Friend WithEvents r_AnzBilder_16 As System.Windows.Forms.RadioButton
    Friend WithEvents r_AnzBilder_8 As System.Windows.Forms.RadioButton
    Friend WithEvents btnChoosePrinter As System.Windows.Forms.Button
    Friend WithEvents r_AnzBilder_4 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_Printer As System.Windows.Forms.Label
    Friend WithEvents r_AnzBilder_1 As System.Windows.Forms.RadioButton
    Friend WithEvents cboPrinters As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btn_close As System.Windows.Forms.Button
    Friend WithEvents btn_Drucken As System.Windows.Forms.Button
    Friend WithEvents btn_drucker As System.Windows.Forms.Button
End Class
