<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFirstConfig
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
        Me.lbl_schritt_3 = New System.Windows.Forms.Label()
        Me.cmb_PatientData = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.lbl_schritt_2 = New System.Windows.Forms.Label()
        Me.lbl_schritt_1 = New System.Windows.Forms.Label()
        Me.btn_weiter = New System.Windows.Forms.Button()
        Me.chk_Ixrotro = New System.Windows.Forms.CheckBox()
        Me.cmd_Browse = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_Datenpfad = New System.Windows.Forms.TextBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.SuspendLayout()
        '
        'lbl_schritt_3
        '
        Me.lbl_schritt_3.AutoSize = True
        Me.lbl_schritt_3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_schritt_3.ForeColor = System.Drawing.Color.Red
        Me.lbl_schritt_3.Location = New System.Drawing.Point(17, 71)
        Me.lbl_schritt_3.Name = "lbl_schritt_3"
        Me.lbl_schritt_3.Size = New System.Drawing.Size(15, 17)
        Me.lbl_schritt_3.TabIndex = 25
        Me.lbl_schritt_3.Text = "3"
        Me.lbl_schritt_3.Visible = False
        '
        'cmb_PatientData
        '
        Me.cmb_PatientData.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmb_PatientData.FormattingEnabled = True
        Me.cmb_PatientData.Location = New System.Drawing.Point(254, 68)
        Me.cmb_PatientData.Name = "cmb_PatientData"
        Me.cmb_PatientData.Size = New System.Drawing.Size(272, 25)
        Me.cmb_PatientData.TabIndex = 24
        Me.cmb_PatientData.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(55, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(151, 17)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Patientendatenübergabe"
        Me.Label4.Visible = False
        '
        'btn_OK
        '
        Me.btn_OK.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_OK.Location = New System.Drawing.Point(367, 114)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(91, 28)
        Me.btn_OK.TabIndex = 22
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        Me.btn_OK.Visible = False
        '
        'lbl_schritt_2
        '
        Me.lbl_schritt_2.AutoSize = True
        Me.lbl_schritt_2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_schritt_2.ForeColor = System.Drawing.Color.Red
        Me.lbl_schritt_2.Location = New System.Drawing.Point(17, 48)
        Me.lbl_schritt_2.Name = "lbl_schritt_2"
        Me.lbl_schritt_2.Size = New System.Drawing.Size(15, 17)
        Me.lbl_schritt_2.TabIndex = 21
        Me.lbl_schritt_2.Text = "2"
        Me.lbl_schritt_2.Visible = False
        '
        'lbl_schritt_1
        '
        Me.lbl_schritt_1.AutoSize = True
        Me.lbl_schritt_1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_schritt_1.ForeColor = System.Drawing.Color.Red
        Me.lbl_schritt_1.Location = New System.Drawing.Point(17, 22)
        Me.lbl_schritt_1.Name = "lbl_schritt_1"
        Me.lbl_schritt_1.Size = New System.Drawing.Size(15, 17)
        Me.lbl_schritt_1.TabIndex = 20
        Me.lbl_schritt_1.Text = "1"
        '
        'btn_weiter
        '
        Me.btn_weiter.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_weiter.Location = New System.Drawing.Point(483, 114)
        Me.btn_weiter.Name = "btn_weiter"
        Me.btn_weiter.Size = New System.Drawing.Size(91, 28)
        Me.btn_weiter.TabIndex = 19
        Me.btn_weiter.Text = "Weiter"
        Me.btn_weiter.UseVisualStyleBackColor = True
        '
        'chk_Ixrotro
        '
        Me.chk_Ixrotro.AutoSize = True
        Me.chk_Ixrotro.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_Ixrotro.Location = New System.Drawing.Point(58, 47)
        Me.chk_Ixrotro.Name = "chk_Ixrotro"
        Me.chk_Ixrotro.Size = New System.Drawing.Size(384, 21)
        Me.chk_Ixrotro.TabIndex = 18
        Me.chk_Ixrotro.Text = "Wird die Ixrotro Kamera an diesem Arbeitsplatz verwendet ?"
        Me.chk_Ixrotro.UseVisualStyleBackColor = True
        Me.chk_Ixrotro.Visible = False
        '
        'cmd_Browse
        '
        Me.cmd_Browse.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_Browse.Location = New System.Drawing.Point(532, 17)
        Me.cmd_Browse.Name = "cmd_Browse"
        Me.cmd_Browse.Size = New System.Drawing.Size(42, 26)
        Me.cmd_Browse.TabIndex = 17
        Me.cmd_Browse.Text = "..."
        Me.cmd_Browse.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(55, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 17)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Datenpfad"
        '
        'txt_Datenpfad
        '
        Me.txt_Datenpfad.Enabled = False
        Me.txt_Datenpfad.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Datenpfad.Location = New System.Drawing.Point(140, 19)
        Me.txt_Datenpfad.Name = "txt_Datenpfad"
        Me.txt_Datenpfad.Size = New System.Drawing.Size(386, 25)
        Me.txt_Datenpfad.TabIndex = 15
        '
        'frmFirstConfig
        '
        Me.AcceptButton = Me.btn_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(617, 159)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbl_schritt_3)
        Me.Controls.Add(Me.cmb_PatientData)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.lbl_schritt_2)
        Me.Controls.Add(Me.lbl_schritt_1)
        Me.Controls.Add(Me.btn_weiter)
        Me.Controls.Add(Me.chk_Ixrotro)
        Me.Controls.Add(Me.cmd_Browse)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txt_Datenpfad)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFirstConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Erste Konfiguration"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_schritt_3 As System.Windows.Forms.Label
    Friend WithEvents cmb_PatientData As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents lbl_schritt_2 As System.Windows.Forms.Label
    Friend WithEvents lbl_schritt_1 As System.Windows.Forms.Label
    Friend WithEvents btn_weiter As System.Windows.Forms.Button
    Friend WithEvents chk_Ixrotro As System.Windows.Forms.CheckBox
    Friend WithEvents cmd_Browse As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_Datenpfad As System.Windows.Forms.TextBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
End Class
