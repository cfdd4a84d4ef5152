<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWordFileAuswahl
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWordFileAuswahl))
        Me.lbl_Folder = New System.Windows.Forms.Label()
        Me.btn_next = New System.Windows.Forms.Button()
        Me.lbfile = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'lbl_Folder
        '
        Me.lbl_Folder.AutoSize = True
        Me.lbl_Folder.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Folder.Location = New System.Drawing.Point(56, 10)
        Me.lbl_Folder.Name = "lbl_Folder"
        Me.lbl_Folder.Size = New System.Drawing.Size(17, 17)
        Me.lbl_Folder.TabIndex = 20
        Me.lbl_Folder.Text = "..."
        '
        'btn_next
        '
        Me.btn_next.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_next.Image = CType(resources.GetObject("btn_next.Image"), System.Drawing.Image)
        Me.btn_next.Location = New System.Drawing.Point(411, 253)
        Me.btn_next.Name = "btn_next"
        Me.btn_next.Size = New System.Drawing.Size(101, 37)
        Me.btn_next.TabIndex = 21
        Me.btn_next.Text = "Speichern"
        Me.btn_next.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_next.UseVisualStyleBackColor = True
        '
        'lbfile
        '
        Me.lbfile.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lbfile.FormattingEnabled = True
        Me.lbfile.ItemHeight = 17
        Me.lbfile.Location = New System.Drawing.Point(59, 30)
        Me.lbfile.Name = "lbfile"
        Me.lbfile.Size = New System.Drawing.Size(427, 208)
        Me.lbfile.TabIndex = 23
        '
        'frmWordFileAuswahl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(536, 302)
        Me.Controls.Add(Me.lbfile)
        Me.Controls.Add(Me.btn_next)
        Me.Controls.Add(Me.lbl_Folder)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmWordFileAuswahl"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Word File"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Folder As System.Windows.Forms.Label
    Friend WithEvents btn_next As System.Windows.Forms.Button
    Friend WithEvents lbfile As System.Windows.Forms.ListBox
End Class
