Partial Public Class frmBaseS
    Inherits System.Windows.Forms.Form

End Class
