' TEMPORARY: placeholder so the part compiles while the real form is written. To be removed.
Public Class frmPreview
    Inherits Form
    Friend WithEvents PrintPreviewControl1 As New PrintPreviewControl
End Class
