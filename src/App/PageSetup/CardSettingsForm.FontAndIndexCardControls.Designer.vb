Namespace App.PageSetup
Partial Class CardSettingsForm
    Inherits WB_4014D.frmBase
#Region "Windows Form Designer generated code "
    Public WithEvents _Picture1_1 As System.Windows.Forms.Panel
    Public WithEvents _Label1_8 As System.Windows.Forms.Label
    Public WithEvents _Label1_9 As System.Windows.Forms.Label
    Public WithEvents Picture6 As System.Windows.Forms.Panel
    Public WithEvents _SSTab1_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents cmdFootnoteFont As System.Windows.Forms.Button
    Public WithEvents LblFootnote As System.Windows.Forms.Label
    Public WithEvents LblText As System.Windows.Forms.Label
    Public WithEvents LblTitle As System.Windows.Forms.Label
    Public WithEvents lblColumn As System.Windows.Forms.Label
    Public WithEvents Picture7 As System.Windows.Forms.Panel
    Public WithEvents lblFootnoteText As System.Windows.Forms.Label
    Public WithEvents lblBlockText As System.Windows.Forms.Label
    Public WithEvents lblBlockTitle As System.Windows.Forms.GroupBox
    Public WithEvents lblBlockColumn As System.Windows.Forms.Label
    Public WithEvents shpColumn As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents _Shape1_2 As System.Windows.Forms.Label
    Public WithEvents frmBlockPreview As System.Windows.Forms.Panel
    Public WithEvents _Text1_16 As System.Windows.Forms.TextBox
    Public WithEvents TextGroup As System.Windows.Forms.GroupBox
    Public WithEvents _Text1_15 As System.Windows.Forms.TextBox
    Public WithEvents FootnoteGroup As System.Windows.Forms.GroupBox
    Public WithEvents cmdColumnFont As System.Windows.Forms.Button
    Public WithEvents cmdTextFont As System.Windows.Forms.Button
    Public WithEvents cmdTitleFont As System.Windows.Forms.Button
    Public WithEvents _SSTab1_TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents _lblIndexCard_0 As System.Windows.Forms.Label
    Public WithEvents _lblIndexCard_4 As System.Windows.Forms.Label
    Public WithEvents _lblIndexCard_1 As System.Windows.Forms.Label
    Public WithEvents _lblIndexCard_3 As System.Windows.Forms.Label
    Public WithEvents _lblIndexCard_2 As System.Windows.Forms.Label
    Public WithEvents _lblIndexCard_5 As System.Windows.Forms.Label
    Public WithEvents picIndexCard As System.Windows.Forms.Panel
    Public WithEvents shpIndexCard As System.Windows.Forms.Label
    Public WithEvents frmIndexCard As System.Windows.Forms.GroupBox
    Public WithEvents _txtIndexMargin_3 As System.Windows.Forms.TextBox
    Public WithEvents _scrIndexMargin_3 As System.Windows.Forms.HScrollBar
    Public WithEvents _txtIndexMargin_2 As System.Windows.Forms.TextBox
    Public WithEvents _scrIndexMargin_2 As System.Windows.Forms.HScrollBar
    Public WithEvents _txtIndexMargin_1 As System.Windows.Forms.TextBox
    Public WithEvents _scrIndexMargin_1 As System.Windows.Forms.HScrollBar
    Public WithEvents _scrIndexMargin_0 As System.Windows.Forms.HScrollBar
    Public WithEvents _txtIndexMargin_0 As System.Windows.Forms.TextBox
    Public WithEvents _Label1_10 As System.Windows.Forms.Label
    Public WithEvents _Label1_11 As System.Windows.Forms.Label
    Public WithEvents _Label1_12 As System.Windows.Forms.Label
    Public WithEvents _Label1_13 As System.Windows.Forms.Label
    Public WithEvents _Picture3_7 As System.Windows.Forms.Panel
    Public WithEvents IndexMarginGroup As System.Windows.Forms.GroupBox
    Public WithEvents _Text1_21 As System.Windows.Forms.TextBox
    Public WithEvents _chkIndexCard_3 As System.Windows.Forms.CheckBox
    Public WithEvents _chkIndexCard_4 As System.Windows.Forms.CheckBox
    Public WithEvents _chkIndexCard_2 As System.Windows.Forms.CheckBox
    Public WithEvents _chkIndexCard_0 As System.Windows.Forms.CheckBox
    Public WithEvents _chkIndexCard_1 As System.Windows.Forms.CheckBox
    Public WithEvents _Picture3_8 As System.Windows.Forms.Panel
    Public WithEvents ColumnGroup As System.Windows.Forms.GroupBox
    Public WithEvents _Text1_17 As System.Windows.Forms.TextBox
    Public WithEvents Picture8 As System.Windows.Forms.Panel
    Public WithEvents TitleGroup As System.Windows.Forms.GroupBox
    Public WithEvents _Text1_18 As System.Windows.Forms.TextBox
    Public WithEvents _SSTab1_TabPage4 As System.Windows.Forms.TabPage
    Public WithEvents SSTab1 As System.Windows.Forms.TabControl
#End Region 
End Class
End Namespace
