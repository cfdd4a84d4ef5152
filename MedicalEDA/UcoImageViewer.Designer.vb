<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcoImageViewer
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UcoImageViewer))
        Me.PictureBoxDEMO = New System.Windows.Forms.PictureBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        CType(Me.PictureBoxDEMO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBoxDEMO
        '
        Me.PictureBoxDEMO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxDEMO.Image = CType(resources.GetObject("PictureBoxDEMO.Image"), System.Drawing.Image)
        Me.PictureBoxDEMO.Location = New System.Drawing.Point(337, 16)
        Me.PictureBoxDEMO.Name = "PictureBoxDEMO"
        Me.PictureBoxDEMO.Size = New System.Drawing.Size(28, 28)
        Me.PictureBoxDEMO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBoxDEMO.TabIndex = 22
        Me.PictureBoxDEMO.TabStop = False
        Me.PictureBoxDEMO.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(275, 230)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox1.TabIndex = 23
        '
        'UcoImageViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.PictureBoxDEMO)
        Me.Name = "UcoImageViewer"
        Me.Size = New System.Drawing.Size(409, 333)
        CType(Me.PictureBoxDEMO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBoxDEMO As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox1 As TextBox
End Class
