Partial Public Class frmConfig
    Inherits System.Windows.Forms.Form

End Class
