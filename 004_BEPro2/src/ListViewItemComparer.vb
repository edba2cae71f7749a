''' <summary>
''' Sorts the rows of ListViewEx by the text of one column. order 0 is ascending and 1 descending,
''' as ListViewEx_ColumnClick passes SortName and SortTime. The time column holds
''' "yyyy/MM/dd HH:mm", so comparing its text sorts it by time.
''' </summary>
Public Class ListViewItemComparer
    Implements IComparer

    Private m_nColumn As Integer            '比較する列
    Private m_nOrder As Integer             '並び順（0:昇順、1:降順）

    Public Sub New(ByVal col As Integer, ByVal order As Integer)

        m_nColumn = col
        m_nOrder = order

    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare

        Dim nRet As Integer
        nRet = String.Compare(CType(x, ListViewItem).SubItems(m_nColumn).Text, CType(y, ListViewItem).SubItems(m_nColumn).Text)

        If m_nOrder = 1 Then nRet = -nRet
        Return nRet

    End Function

End Class
