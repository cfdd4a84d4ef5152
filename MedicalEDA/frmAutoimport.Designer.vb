<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAutoimport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAutoimport))
        Me.SelectCamera = New System.Windows.Forms.GroupBox()
        Me.Cam_5 = New System.Windows.Forms.Button()
        Me.Cam_4 = New System.Windows.Forms.Button()
        Me.Cam_3 = New System.Windows.Forms.Button()
        Me.Cam_2 = New System.Windows.Forms.Button()
        Me.Cam_1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmd_OK = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btn_Autoimport = New System.Windows.Forms.Button()
        Me.SelectCamera.SuspendLayout()
        Me.SuspendLayout()
        '
        'SelectCamera
        '
        Me.SelectCamera.Controls.Add(Me.Cam_5)
        Me.SelectCamera.Controls.Add(Me.Cam_4)
        Me.SelectCamera.Controls.Add(Me.Cam_3)
        Me.SelectCamera.Controls.Add(Me.Cam_2)
        Me.SelectCamera.Controls.Add(Me.Cam_1)
        Me.SelectCamera.Location = New System.Drawing.Point(50, 29)
        Me.SelectCamera.Name = "SelectCamera"
        Me.SelectCamera.Size = New System.Drawing.Size(346, 332)
        Me.SelectCamera.TabIndex = 5
        Me.SelectCamera.TabStop = False
        Me.SelectCamera.Visible = False
        '
        'Cam_5
        '
        Me.Cam_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cam_5.Image = CType(resources.GetObject("Cam_5.Image"), System.Drawing.Image)
        Me.Cam_5.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cam_5.Location = New System.Drawing.Point(77, 269)
        Me.Cam_5.Name = "Cam_5"
        Me.Cam_5.Size = New System.Drawing.Size(192, 40)
        Me.Cam_5.TabIndex = 4
        Me.Cam_5.Text = "5"
        Me.Cam_5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cam_5.UseVisualStyleBackColor = True
        '
        'Cam_4
        '
        Me.Cam_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cam_4.Image = CType(resources.GetObject("Cam_4.Image"), System.Drawing.Image)
        Me.Cam_4.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cam_4.Location = New System.Drawing.Point(77, 207)
        Me.Cam_4.Name = "Cam_4"
        Me.Cam_4.Size = New System.Drawing.Size(192, 40)
        Me.Cam_4.TabIndex = 3
        Me.Cam_4.Text = "4"
        Me.Cam_4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cam_4.UseVisualStyleBackColor = True
        '
        'Cam_3
        '
        Me.Cam_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cam_3.Image = CType(resources.GetObject("Cam_3.Image"), System.Drawing.Image)
        Me.Cam_3.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cam_3.Location = New System.Drawing.Point(77, 142)
        Me.Cam_3.Name = "Cam_3"
        Me.Cam_3.Size = New System.Drawing.Size(192, 40)
        Me.Cam_3.TabIndex = 2
        Me.Cam_3.Text = "3"
        Me.Cam_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cam_3.UseVisualStyleBackColor = True
        '
        'Cam_2
        '
        Me.Cam_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cam_2.Image = CType(resources.GetObject("Cam_2.Image"), System.Drawing.Image)
        Me.Cam_2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cam_2.Location = New System.Drawing.Point(77, 82)
        Me.Cam_2.Name = "Cam_2"
        Me.Cam_2.Size = New System.Drawing.Size(192, 40)
        Me.Cam_2.TabIndex = 1
        Me.Cam_2.Text = "2"
        Me.Cam_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cam_2.UseVisualStyleBackColor = True
        '
        'Cam_1
        '
        Me.Cam_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cam_1.Image = CType(resources.GetObject("Cam_1.Image"), System.Drawing.Image)
        Me.Cam_1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Cam_1.Location = New System.Drawing.Point(77, 22)
        Me.Cam_1.Name = "Cam_1"
        Me.Cam_1.Size = New System.Drawing.Size(192, 40)
        Me.Cam_1.TabIndex = 0
        Me.Cam_1.Text = "1"
        Me.Cam_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Cam_1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 449)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(13, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "0"
        '
        'cmd_OK
        '
        Me.cmd_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmd_OK.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_OK.Image = CType(resources.GetObject("cmd_OK.Image"), System.Drawing.Image)
        Me.cmd_OK.Location = New System.Drawing.Point(331, 437)
        Me.cmd_OK.Name = "cmd_OK"
        Me.cmd_OK.Size = New System.Drawing.Size(101, 37)
        Me.cmd_OK.TabIndex = 17
        Me.cmd_OK.Text = "OK"
        Me.cmd_OK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmd_OK.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 3000
        '
        'btn_Autoimport
        '
        Me.btn_Autoimport.Location = New System.Drawing.Point(1, 244)
        Me.btn_Autoimport.Name = "btn_Autoimport"
        Me.btn_Autoimport.Size = New System.Drawing.Size(129, 32)
        Me.btn_Autoimport.TabIndex = 18
        Me.btn_Autoimport.Text = "Button1"
        Me.btn_Autoimport.UseVisualStyleBackColor = True
        Me.btn_Autoimport.Visible = False
        '
        'frmAutoimport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(444, 486)
        Me.Controls.Add(Me.btn_Autoimport)
        Me.Controls.Add(Me.cmd_OK)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.SelectCamera)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "frmAutoimport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmAutoimport"
        Me.SelectCamera.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SelectCamera As System.Windows.Forms.GroupBox
    Friend WithEvents Cam_3 As System.Windows.Forms.Button
    Friend WithEvents Cam_2 As System.Windows.Forms.Button
    Friend WithEvents Cam_1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Cam_5 As System.Windows.Forms.Button
    Friend WithEvents Cam_4 As System.Windows.Forms.Button
    Friend WithEvents cmd_OK As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btn_Autoimport As System.Windows.Forms.Button
End Class
