Namespace PageViewer
Partial Class BlockEditorForm
    Inherits WB_4014D.frmBase

    Public WithEvents picPage1 As System.Windows.Forms.PictureBox
    Public WithEvents picPage2 As System.Windows.Forms.PictureBox
    Public WithEvents PicMain As System.Windows.Forms.Panel
    Public WithEvents btnZoomOut As System.Windows.Forms.Button
    Public WithEvents btnZoomIn As System.Windows.Forms.Button
    Public WithEvents btnPages As System.Windows.Forms.Button
    Public WithEvents btnPrevious As System.Windows.Forms.Button
    Public WithEvents btnNext As System.Windows.Forms.Button
    Public WithEvents btnPrint As System.Windows.Forms.Button
    Public WithEvents lblPage As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.Panel
    Public WithEvents PrevTxText1 As System.Windows.Forms.Panel
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents _Frame2_2 As System.Windows.Forms.GroupBox
    Public WithEvents _Frame2_1 As System.Windows.Forms.GroupBox
    Public WithEvents _Frame2_0 As System.Windows.Forms.GroupBox
    Public WithEvents cmdHidePrev As System.Windows.Forms.Label
    Public WithEvents cmdMargins As System.Windows.Forms.Label
    Public WithEvents LabelPrev As System.Windows.Forms.Label
    Public WithEvents PrevCntrl As System.Windows.Forms.Panel
    Public WithEvents _PrevPage_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgPrevZoom_5 As System.Windows.Forms.PictureBox
    Public WithEvents _imgPrevZoom_4 As System.Windows.Forms.PictureBox
    Public WithEvents _imgPrevZoom_3 As System.Windows.Forms.PictureBox
    Public WithEvents _imgPrevZoom_2 As System.Windows.Forms.PictureBox
    Public WithEvents _imgPrevZoom_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgPrevZoom_1 As System.Windows.Forms.PictureBox
    Public WithEvents _PrevShdw_0 As System.Windows.Forms.Label
    Public WithEvents PrevBox As System.Windows.Forms.Panel
    Public WithEvents Frame2 As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
    Public WithEvents PrevPage As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents PrevShdw As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents imgPrevZoom As Microsoft.VisualBasic.Compatibility.VB6.PictureBoxArray
    Public WithEvents mnuRecentFile As Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray
End Class
End Namespace
