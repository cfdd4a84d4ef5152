<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearchPciture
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSearchPciture))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.comb_gruppe = New System.Windows.Forms.ComboBox()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.SucheDataGridView = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Filenamen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PfadFile = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nachName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vorName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kurzinfo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Gruppe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Patient = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pat_nummer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.titel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.patnummer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FileDatum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.SucheDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.comb_gruppe)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(773, 441)
        Me.SplitContainer1.SplitterDistance = 215
        Me.SplitContainer1.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.magnifying_glass_32
        Me.Button1.Location = New System.Drawing.Point(143, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(56, 47)
        Me.Button1.TabIndex = 17
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Gruppe"
        '
        'comb_gruppe
        '
        Me.comb_gruppe.FormattingEnabled = True
        Me.comb_gruppe.Location = New System.Drawing.Point(12, 76)
        Me.comb_gruppe.Name = "comb_gruppe"
        Me.comb_gruppe.Size = New System.Drawing.Size(187, 21)
        Me.comb_gruppe.TabIndex = 15
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.SucheDataGridView)
        Me.SplitContainer2.Size = New System.Drawing.Size(554, 441)
        Me.SplitContainer2.SplitterDistance = 376
        Me.SplitContainer2.TabIndex = 0
        '
        'SucheDataGridView
        '
        Me.SucheDataGridView.AllowUserToAddRows = False
        Me.SucheDataGridView.AllowUserToDeleteRows = False
        Me.SucheDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SucheDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Filenamen, Me.PfadFile, Me.nachName, Me.vorName, Me.Kurzinfo, Me.Gruppe, Me.Patient, Me.pat_nummer, Me.titel, Me.patnummer, Me.FileDatum})
        Me.SucheDataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SucheDataGridView.Location = New System.Drawing.Point(0, 0)
        Me.SucheDataGridView.MultiSelect = False
        Me.SucheDataGridView.Name = "SucheDataGridView"
        Me.SucheDataGridView.ReadOnly = True
        Me.SucheDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.SucheDataGridView.Size = New System.Drawing.Size(376, 441)
        Me.SucheDataGridView.TabIndex = 26
        '
        'Column1
        '
        Me.Column1.HeaderText = ""
        Me.Column1.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Filenamen
        '
        Me.Filenamen.DataPropertyName = "Filenamen"
        Me.Filenamen.HeaderText = "Filenamen"
        Me.Filenamen.Name = "Filenamen"
        Me.Filenamen.ReadOnly = True
        Me.Filenamen.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Filenamen.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Filenamen.Visible = False
        '
        'PfadFile
        '
        Me.PfadFile.DataPropertyName = "PfadFile"
        Me.PfadFile.HeaderText = "PfadFile"
        Me.PfadFile.Name = "PfadFile"
        Me.PfadFile.ReadOnly = True
        Me.PfadFile.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.PfadFile.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.PfadFile.Visible = False
        '
        'nachName
        '
        Me.nachName.DataPropertyName = "nachName"
        Me.nachName.HeaderText = "nachName"
        Me.nachName.Name = "nachName"
        Me.nachName.ReadOnly = True
        Me.nachName.Width = 130
        '
        'vorName
        '
        Me.vorName.DataPropertyName = "vorName"
        Me.vorName.HeaderText = "vorName"
        Me.vorName.Name = "vorName"
        Me.vorName.ReadOnly = True
        '
        'Kurzinfo
        '
        Me.Kurzinfo.DataPropertyName = "Kurzinfo"
        Me.Kurzinfo.HeaderText = "Kurzinfo1"
        Me.Kurzinfo.Name = "Kurzinfo"
        Me.Kurzinfo.ReadOnly = True
        Me.Kurzinfo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Kurzinfo.Width = 150
        '
        'Gruppe
        '
        Me.Gruppe.DataPropertyName = "Gruppe"
        Me.Gruppe.HeaderText = "Gruppe1"
        Me.Gruppe.Name = "Gruppe"
        Me.Gruppe.ReadOnly = True
        Me.Gruppe.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Gruppe.Width = 150
        '
        'Patient
        '
        Me.Patient.DataPropertyName = "Patient"
        Me.Patient.HeaderText = "Patient1"
        Me.Patient.Name = "Patient"
        Me.Patient.ReadOnly = True
        Me.Patient.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Patient.Visible = False
        Me.Patient.Width = 150
        '
        'pat_nummer
        '
        Me.pat_nummer.DataPropertyName = "pat_nummer"
        Me.pat_nummer.HeaderText = "pat_nummer"
        Me.pat_nummer.Name = "pat_nummer"
        Me.pat_nummer.ReadOnly = True
        Me.pat_nummer.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.pat_nummer.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.pat_nummer.Visible = False
        '
        'titel
        '
        Me.titel.DataPropertyName = "titel"
        Me.titel.HeaderText = "titel"
        Me.titel.Name = "titel"
        Me.titel.ReadOnly = True
        Me.titel.Visible = False
        '
        'patnummer
        '
        Me.patnummer.DataPropertyName = "patnummer"
        Me.patnummer.HeaderText = "patnummer"
        Me.patnummer.Name = "patnummer"
        Me.patnummer.ReadOnly = True
        Me.patnummer.Visible = False
        '
        'FileDatum
        '
        Me.FileDatum.HeaderText = "FileDatum"
        Me.FileDatum.Name = "FileDatum"
        Me.FileDatum.ReadOnly = True
        Me.FileDatum.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.FileDatum.Width = 80
        '
        'frmSearchPciture
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(773, 441)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSearchPciture"
        Me.Text = "frmSearchPciture"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.SucheDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents comb_gruppe As System.Windows.Forms.ComboBox
    Friend WithEvents SucheDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Filenamen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PfadFile As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nachName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vorName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kurzinfo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Gruppe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Patient As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pat_nummer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents titel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents patnummer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FileDatum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
