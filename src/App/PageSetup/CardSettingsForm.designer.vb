Namespace App.PageSetup
Partial Friend Class CardSettingsForm
    Inherits WB_4014D.frmBase
#Region "Windows Form Designer generated code "
    Public WithEvents _txtColWidth_0 As System.Windows.Forms.TextBox
    Public WithEvents lblWidthLinks As System.Windows.Forms.Label
    Public WithEvents lblWidthTitle As System.Windows.Forms.Label
    Public WithEvents _Picture3_5 As System.Windows.Forms.Panel
    Public WithEvents _SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents _frm3D_6 As System.Windows.Forms.GroupBox
    Public WithEvents _Text1_12 As System.Windows.Forms.TextBox
    Public WithEvents _HScroll1_5 As System.Windows.Forms.HScrollBar
    Public WithEvents _Text1_5 As System.Windows.Forms.TextBox
    Public WithEvents _HScroll1_4 As System.Windows.Forms.HScrollBar
    Public WithEvents _Text1_4 As System.Windows.Forms.TextBox
    Public WithEvents _Label1_5 As System.Windows.Forms.Label
    Public WithEvents _Label1_4 As System.Windows.Forms.Label
    Public WithEvents _Picture3_6 As System.Windows.Forms.Panel
    Public WithEvents _frm3D_7 As System.Windows.Forms.GroupBox
    Public WithEvents _Text1_13 As System.Windows.Forms.TextBox
    Public WithEvents txtHeader As System.Windows.Forms.TextBox
    Public WithEvents txtFooter As System.Windows.Forms.TextBox
    Public WithEvents imgFontButton As System.Windows.Forms.PictureBox
    Public WithEvents imgFontButtonDn As System.Windows.Forms.PictureBox
    Public WithEvents imgFontButtonUp As System.Windows.Forms.PictureBox
    Public WithEvents imgTotalButtonUp As System.Windows.Forms.PictureBox
    Public WithEvents imgTotalButtonDn As System.Windows.Forms.PictureBox
    Public WithEvents imgTimeButtonDn As System.Windows.Forms.PictureBox
    Public WithEvents imgTimeButtonUp As System.Windows.Forms.PictureBox
    Public WithEvents imgPageButtonDn As System.Windows.Forms.PictureBox
    Public WithEvents imgPageButtonUp As System.Windows.Forms.PictureBox
    Public WithEvents imgFilenameButtonDn As System.Windows.Forms.PictureBox
    Public WithEvents imgFilenameButtonUp As System.Windows.Forms.PictureBox
    Public WithEvents imgDateButtonUp As System.Windows.Forms.PictureBox
    Public WithEvents imgDateButtonDn As System.Windows.Forms.PictureBox
    Public WithEvents imgTotalButton As System.Windows.Forms.PictureBox
    Public WithEvents imgTimeButton As System.Windows.Forms.PictureBox
    Public WithEvents imgPageButton As System.Windows.Forms.PictureBox
    Public WithEvents imgFilenameButton As System.Windows.Forms.PictureBox
    Public WithEvents imgDateButton As System.Windows.Forms.PictureBox
    Public WithEvents _imgToolbarDisabled_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgToolbarDisabled_1 As System.Windows.Forms.PictureBox
    Public WithEvents picToolbar As System.Windows.Forms.Panel
    Public WithEvents lblActiveTool As System.Windows.Forms.Label
    Public WithEvents _Label1_6 As System.Windows.Forms.Label
    Public WithEvents _Label1_7 As System.Windows.Forms.Label
    Public WithEvents Picture5 As System.Windows.Forms.Panel
    Public WithEvents _frm3D_8 As System.Windows.Forms.GroupBox
    Public WithEvents _Text1_14 As System.Windows.Forms.TextBox
    Public WithEvents _JustFooter_2 As System.Windows.Forms.RadioButton
    Public WithEvents _JustFooter_1 As System.Windows.Forms.RadioButton
    Public WithEvents _JustFooter_0 As System.Windows.Forms.RadioButton
    Public WithEvents _Picture1_0 As System.Windows.Forms.Panel
    Public WithEvents _JustHeader_2 As System.Windows.Forms.RadioButton
    Public WithEvents _JustHeader_1 As System.Windows.Forms.RadioButton
    Public WithEvents _JustHeader_0 As System.Windows.Forms.RadioButton
#End Region 
End Class
End Namespace
