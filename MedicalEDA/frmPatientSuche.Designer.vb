<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPatientSuche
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
        Me.lbl_Suche = New System.Windows.Forms.Label()
        Me.txt_Suche = New System.Windows.Forms.TextBox()
        Me.dgv_Patienten = New System.Windows.Forms.DataGridView()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.btn_Abbruch = New System.Windows.Forms.Button()
        CType(Me.dgv_Patienten, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_Suche
        '
        Me.lbl_Suche.AutoSize = True
        Me.lbl_Suche.Location = New System.Drawing.Point(12, 15)
        Me.lbl_Suche.Name = "lbl_Suche"
        Me.lbl_Suche.Text = "Suche (Name, Vorname oder Nummer):"
        '
        'txt_Suche
        '
        Me.txt_Suche.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Suche.Location = New System.Drawing.Point(230, 12)
        Me.txt_Suche.Name = "txt_Suche"
        Me.txt_Suche.Size = New System.Drawing.Size(342, 20)
        Me.txt_Suche.TabIndex = 0
        '
        'dgv_Patienten
        '
        Me.dgv_Patienten.AllowUserToAddRows = False
        Me.dgv_Patienten.AllowUserToDeleteRows = False
        Me.dgv_Patienten.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv_Patienten.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgv_Patienten.Location = New System.Drawing.Point(12, 40)
        Me.dgv_Patienten.MultiSelect = False
        Me.dgv_Patienten.Name = "dgv_Patienten"
        Me.dgv_Patienten.ReadOnly = True
        Me.dgv_Patienten.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Patienten.Size = New System.Drawing.Size(560, 280)
        Me.dgv_Patienten.TabIndex = 1
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.Location = New System.Drawing.Point(416, 330)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 2
        Me.btn_OK.Text = "OK"
        '
        'btn_Abbruch
        '
        Me.btn_Abbruch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Abbruch.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Abbruch.Location = New System.Drawing.Point(497, 330)
        Me.btn_Abbruch.Name = "btn_Abbruch"
        Me.btn_Abbruch.Size = New System.Drawing.Size(75, 23)
        Me.btn_Abbruch.TabIndex = 3
        Me.btn_Abbruch.Text = "Abbrechen"
        '
        'frmPatientSuche
        '
        Me.AcceptButton = Me.btn_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Abbruch
        Me.ClientSize = New System.Drawing.Size(584, 362)
        Me.Controls.Add(Me.lbl_Suche)
        Me.Controls.Add(Me.txt_Suche)
        Me.Controls.Add(Me.dgv_Patienten)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_Abbruch)
        Me.Name = "frmPatientSuche"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Patientensuche"
        CType(Me.dgv_Patienten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Suche As System.Windows.Forms.Label
    Friend WithEvents txt_Suche As System.Windows.Forms.TextBox
    Friend WithEvents dgv_Patienten As System.Windows.Forms.DataGridView
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_Abbruch As System.Windows.Forms.Button
End Class
