' TEMPORARY: placeholders so the part compiles while the real members are written. To be removed.
Partial Class frmBaseS
    Private Sub show_dat()
    End Sub
End Class
Partial Class frmWallOpen
    Private Sub show_dat()
    End Sub
End Class
Public Class frmShowBase
    Inherits Form
    Friend LabelBase0, LabelBase1, LabelBase2, LabelBase3, LabelBase4, LabelBase5, LabelBase6, LabelBase7, LabelBase8, LabelBase9, LabelBase10, LabelBase11 As New Label
End Class
Public Class frmSectionH
    Inherits Form
End Class
