Namespace PageViewer
Partial Class BlockEditorForm
    Inherits WB_4014D.frmBase

    Friend WithEvents cmdBStageExportTXT As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdBStageExportHTML As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdBStageExportRTF As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdBStageExportDoc As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdBStageExportPDF As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdBStageExportDocx As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraButton1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblBStageExportTXT As System.Windows.Forms.Label
    Friend WithEvents lblBStageExportHTML As System.Windows.Forms.Label
    Friend WithEvents lblBStageExportRTF As System.Windows.Forms.Label
    Friend WithEvents lblBStageExportDoc As System.Windows.Forms.Label
    Friend WithEvents lblBStageExportDocx As System.Windows.Forms.Label
    Friend WithEvents lblBStageExportPDF As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblBStageImportTXT As System.Windows.Forms.Label
    Friend WithEvents lblBStageImportHTML As System.Windows.Forms.Label
    Friend WithEvents lblBStageImportRTF As System.Windows.Forms.Label
    Friend WithEvents lblBStageImportDoc As System.Windows.Forms.Label
    Friend WithEvents lblBStageImportDocx As System.Windows.Forms.Label
    Friend WithEvents lblBStageImportPDF As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBStageImportButton As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmdBStageImportTXT As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdBStageImportHTML As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdBStageImportRTF As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdBStageImportDoc As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdBStageImportPDF As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdBStageImportDocx As Infragistics.Win.Misc.UltraButton
    Friend WithEvents pnlBStage9PrintPreview As Infragistics.Win.Misc.UltraPanel
    Public WithEvents cmdHidePrevMDIvpePreview As System.Windows.Forms.Label
    Friend WithEvents pnlRecentListCover As System.Windows.Forms.Panel
    Friend WithEvents cmdBStageNew_1_4 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblBStageNew_3_2 As System.Windows.Forms.Label
    Friend WithEvents lblBStageNew_3_1 As System.Windows.Forms.Label
    Friend WithEvents lblBStageNew_2_1 As System.Windows.Forms.Label
    Friend WithEvents cmdBStageNew_3_2 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblBStageNew_2_5 As System.Windows.Forms.Label
    Friend WithEvents lblBStageNew_2_4 As System.Windows.Forms.Label
    Friend WithEvents lblBStageNew_2_3 As System.Windows.Forms.Label
    Friend WithEvents cmdBStageNew_3_1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdBStageNew_2_1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdBStageNew_2_5 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdBStageNew_2_4 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdBStageNew_1_5 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblBStageNew_2_2 As System.Windows.Forms.Label
    Friend WithEvents lblBStageNew_1_5 As System.Windows.Forms.Label
    Friend WithEvents lblBStageNew_1_4 As System.Windows.Forms.Label
    Friend WithEvents cmdBStageOpenTutorialFiles As Infragistics.Win.Misc.UltraButton

End Class
End Namespace
