Partial Public Class frmColSRC
    Inherits System.Windows.Forms.Form

End Class
