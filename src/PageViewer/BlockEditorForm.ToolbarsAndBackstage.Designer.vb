Namespace PageViewer
Partial Class BlockEditorForm
    Inherits WB_4014D.frmBase

    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Public WithEvents scrollV As System.Windows.Forms.VScrollBar
    Public WithEvents scrollH As System.Windows.Forms.HScrollBar
    Friend WithEvents SSActiveToolBars1New As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _frmMDI_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmMDI_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmMDI_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmMDI_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents VpePrinter As IDEALSoftware.VpeProfessional.VpeControl
    Friend WithEvents pnlBStage1New As System.Windows.Forms.Panel
    Friend WithEvents UltraPopupControlContainer1 As Infragistics.Win.Misc.UltraPopupControlContainer
    Friend WithEvents pnlBStage2Open As System.Windows.Forms.Panel
    Friend WithEvents pnlBStage3Save As System.Windows.Forms.Panel
    Friend WithEvents pnlBStage6Import As System.Windows.Forms.Panel
    Friend WithEvents pnlBStage7PrintPreview As System.Windows.Forms.Panel
    Friend WithEvents pnlBStage8 As System.Windows.Forms.Panel
    Friend WithEvents pnlBStage5Export As System.Windows.Forms.Panel
    Friend WithEvents pnlBStage4SaveAs As System.Windows.Forms.Panel
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents picBStage1New As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdBStageNew_1_1 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdBStageNew_1_3 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdBStageNew_1_2 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdBStageNew_2_2 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdBStageNew_2_3 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents lblBStageNew_1_1 As System.Windows.Forms.Label
    Friend WithEvents lblBStageNew_1_3 As System.Windows.Forms.Label
    Friend WithEvents lblBStageNew_1_2 As System.Windows.Forms.Label
    Friend WithEvents UltraButton2 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents UltraButton5 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraButton6 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdBStageOpenComputer As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdBStageOpenRecentFiles As Infragistics.Win.Misc.UltraButton
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents UltraButton7 As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cmdBStageExportButton As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
End Namespace
