<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfig_Group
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfig_Group))
        Me.txt_Gruppe = New System.Windows.Forms.TextBox()
        Me.lbl_GroupText = New System.Windows.Forms.Label()
        Me.lbl_GroupInfo = New System.Windows.Forms.Label()
        Me.txt_Info = New System.Windows.Forms.TextBox()
        Me.cmd_Abbruch = New System.Windows.Forms.Button()
        Me.V_ImageList16 = New System.Windows.Forms.ImageList(Me.components)
        Me.cmd_OK = New System.Windows.Forms.Button()
        Me.txt_nummer = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'txt_Gruppe
        '
        Me.txt_Gruppe.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Gruppe.Location = New System.Drawing.Point(117, 22)
        Me.txt_Gruppe.MaxLength = 5
        Me.txt_Gruppe.Name = "txt_Gruppe"
        Me.txt_Gruppe.Size = New System.Drawing.Size(61, 25)
        Me.txt_Gruppe.TabIndex = 2
        '
        'lbl_GroupText
        '
        Me.lbl_GroupText.AutoSize = True
        Me.lbl_GroupText.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_GroupText.Location = New System.Drawing.Point(13, 25)
        Me.lbl_GroupText.Name = "lbl_GroupText"
        Me.lbl_GroupText.Size = New System.Drawing.Size(88, 17)
        Me.lbl_GroupText.TabIndex = 3
        Me.lbl_GroupText.Text = "lbl_GroupText"
        '
        'lbl_GroupInfo
        '
        Me.lbl_GroupInfo.AutoSize = True
        Me.lbl_GroupInfo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_GroupInfo.Location = New System.Drawing.Point(13, 64)
        Me.lbl_GroupInfo.Name = "lbl_GroupInfo"
        Me.lbl_GroupInfo.Size = New System.Drawing.Size(86, 17)
        Me.lbl_GroupInfo.TabIndex = 4
        Me.lbl_GroupInfo.Text = "lbl_GroupInfo"
        '
        'txt_Info
        '
        Me.txt_Info.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Info.Location = New System.Drawing.Point(117, 61)
        Me.txt_Info.Name = "txt_Info"
        Me.txt_Info.Size = New System.Drawing.Size(332, 25)
        Me.txt_Info.TabIndex = 5
        '
        'cmd_Abbruch
        '
        Me.cmd_Abbruch.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmd_Abbruch.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_Abbruch.ImageKey = "hand_stop_16.png"
        Me.cmd_Abbruch.ImageList = Me.V_ImageList16
        Me.cmd_Abbruch.Location = New System.Drawing.Point(191, 115)
        Me.cmd_Abbruch.Name = "cmd_Abbruch"
        Me.cmd_Abbruch.Size = New System.Drawing.Size(113, 37)
        Me.cmd_Abbruch.TabIndex = 6
        Me.cmd_Abbruch.Text = "Abbruch"
        Me.cmd_Abbruch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmd_Abbruch.UseVisualStyleBackColor = True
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
        'cmd_OK
        '
        Me.cmd_OK.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_OK.ImageKey = "exit_16.png"
        Me.cmd_OK.ImageList = Me.V_ImageList16
        Me.cmd_OK.Location = New System.Drawing.Point(334, 115)
        Me.cmd_OK.Name = "cmd_OK"
        Me.cmd_OK.Size = New System.Drawing.Size(115, 37)
        Me.cmd_OK.TabIndex = 7
        Me.cmd_OK.Text = "Übernehmen"
        Me.cmd_OK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmd_OK.UseVisualStyleBackColor = True
        '
        'txt_nummer
        '
        Me.txt_nummer.Location = New System.Drawing.Point(16, 131)
        Me.txt_nummer.Name = "txt_nummer"
        Me.txt_nummer.Size = New System.Drawing.Size(100, 20)
        Me.txt_nummer.TabIndex = 8
        Me.txt_nummer.Visible = False
        '
        'frmConfig_Group
        '
        Me.AcceptButton = Me.cmd_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmd_Abbruch
        Me.ClientSize = New System.Drawing.Size(478, 164)
        Me.Controls.Add(Me.txt_nummer)
        Me.Controls.Add(Me.cmd_OK)
        Me.Controls.Add(Me.cmd_Abbruch)
        Me.Controls.Add(Me.txt_Info)
        Me.Controls.Add(Me.lbl_GroupInfo)
        Me.Controls.Add(Me.lbl_GroupText)
        Me.Controls.Add(Me.txt_Gruppe)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmConfig_Group"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmConfig_Group"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txt_Gruppe As System.Windows.Forms.TextBox
    Friend WithEvents lbl_GroupText As System.Windows.Forms.Label
    Friend WithEvents lbl_GroupInfo As System.Windows.Forms.Label
    Friend WithEvents txt_Info As System.Windows.Forms.TextBox
    Friend WithEvents cmd_Abbruch As System.Windows.Forms.Button
    Friend WithEvents cmd_OK As System.Windows.Forms.Button
    Friend WithEvents V_ImageList16 As System.Windows.Forms.ImageList
    Friend WithEvents txt_nummer As System.Windows.Forms.TextBox
End Class
