''' <summary>
''' Window that shows a SRC column's base data. It has no code of its own: frmColSRC's
''' LinkShowBase fills LabelBase0 to LabelBase11 before ShowDialog, and 閉じる closes it through
''' DialogResult.Cancel.
''' </summary>
Public Class frmShowBase

End Class
