<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Lizenz
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbl_Lizenz = New System.Windows.Forms.Label()
        Me.lbl_SerNr = New System.Windows.Forms.Label()
        Me.lv_Module = New System.Windows.Forms.ListView()
        Me.col_Modul = New System.Windows.Forms.ColumnHeader()
        Me.col_Aktiv = New System.Windows.Forms.ColumnHeader()
        Me.col_Demo = New System.Windows.Forms.ColumnHeader()
        Me.col_Lizenz = New System.Windows.Forms.ColumnHeader()
        Me.grp_Eingabe = New System.Windows.Forms.GroupBox()
        Me.lbl_LizenzText = New System.Windows.Forms.Label()
        Me.txt_LizenzText = New System.Windows.Forms.TextBox()
        Me.lbl_SerNrEingabe = New System.Windows.Forms.Label()
        Me.txt_SerNr = New System.Windows.Forms.TextBox()
        Me.lbl_Basis = New System.Windows.Forms.Label()
        Me.txt_Basis = New System.Windows.Forms.TextBox()
        Me.lbl_Video = New System.Windows.Forms.Label()
        Me.txt_Video = New System.Windows.Forms.TextBox()
        Me.btn_Uebernehmen = New System.Windows.Forms.Button()
        Me.lbl_Ergebnis = New System.Windows.Forms.Label()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.grp_Eingabe.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_Lizenz
        '
        Me.lbl_Lizenz.AutoSize = True
        Me.lbl_Lizenz.Location = New System.Drawing.Point(12, 12)
        Me.lbl_Lizenz.Name = "lbl_Lizenz"
        '
        'lbl_SerNr
        '
        Me.lbl_SerNr.AutoSize = True
        Me.lbl_SerNr.Location = New System.Drawing.Point(12, 34)
        Me.lbl_SerNr.Name = "lbl_SerNr"
        '
        'lv_Module
        '
        Me.lv_Module.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.col_Modul, Me.col_Aktiv, Me.col_Demo, Me.col_Lizenz})
        Me.lv_Module.FullRowSelect = True
        Me.lv_Module.Location = New System.Drawing.Point(12, 58)
        Me.lv_Module.Name = "lv_Module"
        Me.lv_Module.Size = New System.Drawing.Size(436, 120)
        Me.lv_Module.TabIndex = 0
        Me.lv_Module.View = System.Windows.Forms.View.Details
        Me.col_Modul.Text = "Modul"
        Me.col_Modul.Width = 170
        Me.col_Aktiv.Text = "Aktiv"
        Me.col_Aktiv.Width = 50
        Me.col_Demo.Text = "Demo bis"
        Me.col_Demo.Width = 110
        Me.col_Lizenz.Text = "Lizenz"
        Me.col_Lizenz.Width = 80
        '
        'grp_Eingabe
        '
        Me.grp_Eingabe.Controls.Add(Me.lbl_LizenzText)
        Me.grp_Eingabe.Controls.Add(Me.txt_LizenzText)
        Me.grp_Eingabe.Controls.Add(Me.lbl_SerNrEingabe)
        Me.grp_Eingabe.Controls.Add(Me.txt_SerNr)
        Me.grp_Eingabe.Controls.Add(Me.lbl_Basis)
        Me.grp_Eingabe.Controls.Add(Me.txt_Basis)
        Me.grp_Eingabe.Controls.Add(Me.lbl_Video)
        Me.grp_Eingabe.Controls.Add(Me.txt_Video)
        Me.grp_Eingabe.Controls.Add(Me.btn_Uebernehmen)
        Me.grp_Eingabe.Location = New System.Drawing.Point(12, 186)
        Me.grp_Eingabe.Name = "grp_Eingabe"
        Me.grp_Eingabe.Size = New System.Drawing.Size(436, 104)
        Me.grp_Eingabe.Text = "Lizenz eingeben"
        '
        'lbl_LizenzText
        '
        Me.lbl_LizenzText.AutoSize = True
        Me.lbl_LizenzText.Location = New System.Drawing.Point(8, 23)
        Me.lbl_LizenzText.Text = "Lizenznehmer"
        Me.txt_LizenzText.Location = New System.Drawing.Point(110, 20)
        Me.txt_LizenzText.Name = "txt_LizenzText"
        Me.txt_LizenzText.Size = New System.Drawing.Size(316, 20)
        Me.txt_LizenzText.TabIndex = 1
        '
        'lbl_SerNrEingabe
        '
        Me.lbl_SerNrEingabe.AutoSize = True
        Me.lbl_SerNrEingabe.Location = New System.Drawing.Point(8, 49)
        Me.lbl_SerNrEingabe.Text = "Seriennummer"
        Me.txt_SerNr.Location = New System.Drawing.Point(110, 46)
        Me.txt_SerNr.Name = "txt_SerNr"
        Me.txt_SerNr.Size = New System.Drawing.Size(120, 20)
        Me.txt_SerNr.TabIndex = 2
        '
        'lbl_Basis
        '
        Me.lbl_Basis.AutoSize = True
        Me.lbl_Basis.Location = New System.Drawing.Point(8, 75)
        Me.lbl_Basis.Text = "Lizenz Basis"
        Me.txt_Basis.Location = New System.Drawing.Point(110, 72)
        Me.txt_Basis.Name = "txt_Basis"
        Me.txt_Basis.Size = New System.Drawing.Size(60, 20)
        Me.txt_Basis.TabIndex = 3
        '
        'lbl_Video
        '
        Me.lbl_Video.AutoSize = True
        Me.lbl_Video.Location = New System.Drawing.Point(180, 75)
        Me.lbl_Video.Text = "Video"
        Me.txt_Video.Location = New System.Drawing.Point(220, 72)
        Me.txt_Video.Name = "txt_Video"
        Me.txt_Video.Size = New System.Drawing.Size(60, 20)
        Me.txt_Video.TabIndex = 4
        '
        'btn_Uebernehmen
        '
        Me.btn_Uebernehmen.Location = New System.Drawing.Point(326, 70)
        Me.btn_Uebernehmen.Name = "btn_Uebernehmen"
        Me.btn_Uebernehmen.Size = New System.Drawing.Size(100, 24)
        Me.btn_Uebernehmen.TabIndex = 5
        Me.btn_Uebernehmen.Text = "Übernehmen"
        '
        'lbl_Ergebnis
        '
        Me.lbl_Ergebnis.AutoSize = True
        Me.lbl_Ergebnis.Location = New System.Drawing.Point(12, 302)
        Me.lbl_Ergebnis.Name = "lbl_Ergebnis"
        '
        'btn_OK
        '
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_OK.Location = New System.Drawing.Point(348, 298)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(100, 24)
        Me.btn_OK.TabIndex = 6
        Me.btn_OK.Text = "Schließen"
        '
        'frm_Lizenz
        '
        Me.AcceptButton = Me.btn_Uebernehmen
        Me.CancelButton = Me.btn_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 332)
        Me.Controls.Add(Me.lbl_Lizenz)
        Me.Controls.Add(Me.lbl_SerNr)
        Me.Controls.Add(Me.lv_Module)
        Me.Controls.Add(Me.grp_Eingabe)
        Me.Controls.Add(Me.lbl_Ergebnis)
        Me.Controls.Add(Me.btn_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Lizenz"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Lizenz"
        Me.grp_Eingabe.ResumeLayout(False)
        Me.grp_Eingabe.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Lizenz As System.Windows.Forms.Label
    Friend WithEvents lbl_SerNr As System.Windows.Forms.Label
    Friend WithEvents lv_Module As System.Windows.Forms.ListView
    Friend WithEvents col_Modul As System.Windows.Forms.ColumnHeader
    Friend WithEvents col_Aktiv As System.Windows.Forms.ColumnHeader
    Friend WithEvents col_Demo As System.Windows.Forms.ColumnHeader
    Friend WithEvents col_Lizenz As System.Windows.Forms.ColumnHeader
    Friend WithEvents grp_Eingabe As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_LizenzText As System.Windows.Forms.Label
    Friend WithEvents txt_LizenzText As System.Windows.Forms.TextBox
    Friend WithEvents lbl_SerNrEingabe As System.Windows.Forms.Label
    Friend WithEvents txt_SerNr As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Basis As System.Windows.Forms.Label
    Friend WithEvents txt_Basis As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Video As System.Windows.Forms.Label
    Friend WithEvents txt_Video As System.Windows.Forms.TextBox
    Friend WithEvents btn_Uebernehmen As System.Windows.Forms.Button
    Friend WithEvents lbl_Ergebnis As System.Windows.Forms.Label
    Friend WithEvents btn_OK As System.Windows.Forms.Button
End Class
