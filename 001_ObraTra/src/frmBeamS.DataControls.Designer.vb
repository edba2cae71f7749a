Imports System.Drawing.Printing
Partial Class frmBeamS
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnBefore As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintDocument1 As PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog

    Friend WithEvents Panel1Result2 As System.Windows.Forms.Panel

    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents lblResf29 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents LabelMcr As System.Windows.Forms.Label
    Friend WithEvents LabelMy As System.Windows.Forms.Label
    Friend WithEvents LabelGosei As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblResf20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblResf21 As System.Windows.Forms.Label
    Friend WithEvents LabelDelta As System.Windows.Forms.Label
    Friend WithEvents lblResf25 As System.Windows.Forms.Label
    Friend WithEvents lblResf26 As System.Windows.Forms.Label
    Friend WithEvents lblResf27 As System.Windows.Forms.Label
    Friend WithEvents lblResf28 As System.Windows.Forms.Label

    Friend WithEvents btnSection As System.Windows.Forms.Button
    Friend WithEvents LabelCurData As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents PanelData As System.Windows.Forms.Panel
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents LabelMat2 As System.Windows.Forms.Label
    Friend WithEvents LabelMat1 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents LabelShape2 As System.Windows.Forms.Label
    Friend WithEvents LabelShape1 As System.Windows.Forms.Label
    Friend WithEvents lblDatfQL As System.Windows.Forms.Label
    Friend WithEvents LabelDatf1 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf2 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf3 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblDatPos As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblDatSpan As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf0 As System.Windows.Forms.Label
    Friend WithEvents LabelTanbu2 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf13 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf4 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf5 As System.Windows.Forms.Label
    Friend WithEvents LabelTanbu1 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf9 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf11 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf12 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf10 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf6 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents lblDatfQE As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents LabelDatf7 As System.Windows.Forms.Label
    Friend WithEvents lblDatfML As System.Windows.Forms.Label
End Class
