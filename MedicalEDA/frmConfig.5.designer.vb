<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfig
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code "

    'Wird vom Windows Form Designer benötigt.

#End Region
End Class
