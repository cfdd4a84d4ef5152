<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcoImageListInfo
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UcoImageListInfo))
        Me.trv_info = New System.Windows.Forms.TreeView()
        Me.M_ImageList_16 = New System.Windows.Forms.ImageList(Me.components)
        Me.V_ImageList_16 = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'trv_info
        '
        Me.trv_info.BackColor = System.Drawing.SystemColors.Control
        Me.trv_info.CheckBoxes = True
        Me.trv_info.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trv_info.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trv_info.Indent = 15
        Me.trv_info.Location = New System.Drawing.Point(0, 0)
        Me.trv_info.Name = "trv_info"
        Me.trv_info.Size = New System.Drawing.Size(126, 357)
        Me.trv_info.TabIndex = 2
        '
        'M_ImageList_16
        '
        Me.M_ImageList_16.ImageStream = CType(resources.GetObject("M_ImageList_16.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.M_ImageList_16.TransparentColor = System.Drawing.Color.Transparent
        Me.M_ImageList_16.Images.SetKeyName(0, "unchecks_16.png")
        Me.M_ImageList_16.Images.SetKeyName(1, "checks_16.png")
        '
        'V_ImageList_16
        '
        Me.V_ImageList_16.ImageStream = CType(resources.GetObject("V_ImageList_16.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.V_ImageList_16.TransparentColor = System.Drawing.Color.Transparent
        Me.V_ImageList_16.Images.SetKeyName(0, "unchecks_16.png")
        Me.V_ImageList_16.Images.SetKeyName(1, "checks_16.png")
        '
        'UcoImageListInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.trv_info)
        Me.Name = "UcoImageListInfo"
        Me.Size = New System.Drawing.Size(126, 357)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents trv_info As System.Windows.Forms.TreeView
    Friend WithEvents M_ImageList_16 As System.Windows.Forms.ImageList
    Friend WithEvents V_ImageList_16 As System.Windows.Forms.ImageList

End Class
