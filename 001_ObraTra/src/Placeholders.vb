' TEMPORARY: placeholders so the part compiles while the real members are written. To be removed.
Partial Class frmBaseS
    Private Sub show_dat()
    End Sub
End Class
Partial Class frmWallOpen
    Private Sub show_dat()
    End Sub
End Class
Partial Class frmColRC
    Public Function col_150(ByVal datf1() As Single, ByVal datf2() As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal resf1() As Single, ByVal resf2() As Single, ByVal ud() As Integer, ByVal kei_mat() As Integer) As Integer
        Return 0
    End Function
End Class
Public Class frmPreview
    Inherits Form
    Friend WithEvents PrintPreviewControl1 As New PrintPreviewControl
End Class
Public Class frmShowBase
    Inherits Form
    Friend LabelBase0, LabelBase1, LabelBase2, LabelBase3, LabelBase4, LabelBase5, LabelBase6, LabelBase7, LabelBase8, LabelBase9, LabelBase10, LabelBase11 As New Label
End Class
Public Class frmSectionH
    Inherits Form
End Class
