' TEMPORARY: placeholder so the part compiles while the real member is written. To be removed.
Partial Class frmColRC
    Public Function col_150(ByVal datf1() As Single, ByVal datf2() As Single, ByVal dati1() As Integer, ByVal dati2() As Integer, ByVal resf1() As Single, ByVal resf2() As Single, ByVal ud() As Integer, ByVal kei_mat() As Integer) As Integer
        Return 0
    End Function
End Class
