Namespace WB_4014D
Partial Class frmPrefsNew
    Inherits frmBase
#Region "Windows Form Designer generated code "
	Friend WithEvents picPanel5 As System.Windows.Forms.Panel
	Friend WithEvents picPanel6 As System.Windows.Forms.Panel
    Public WithEvents lblMaxBlockSize As System.Windows.Forms.Label
    Public WithEvents _Text1_20 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents cboAutoMaxSize As System.Windows.Forms.ComboBox
    Public WithEvents chkAutoMaxSize As System.Windows.Forms.CheckBox
    Public WithEvents cboMaxBlockSize As System.Windows.Forms.ComboBox
    Public WithEvents lblScrollSpeed As System.Windows.Forms.Label
    Public WithEvents _Label1_0 As System.Windows.Forms.Label
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Public WithEvents ChkAutoArrange As System.Windows.Forms.CheckBox
    Public WithEvents ChkAutoCen As System.Windows.Forms.CheckBox
    Public WithEvents ChkAutoNumber As System.Windows.Forms.CheckBox
    Public WithEvents chkAutoSize As System.Windows.Forms.CheckBox
    Public WithEvents chkEnlargeOnly As System.Windows.Forms.CheckBox
    Public WithEvents cmbScrollSpeed As System.Windows.Forms.ComboBox
    Public WithEvents ChkAutoScroll As System.Windows.Forms.CheckBox
    Public WithEvents ChkAutoSave As System.Windows.Forms.CheckBox
    Public WithEvents AutoSaveText As System.Windows.Forms.TextBox
    Public WithEvents cmdAutoTypeSettings As System.Windows.Forms.Button
    Public WithEvents chkAutoType As System.Windows.Forms.CheckBox
    Public WithEvents _Text1_4 As System.Windows.Forms.Label
    Public WithEvents _Text1_14 As System.Windows.Forms.Label
    Public WithEvents _Text1_13 As System.Windows.Forms.Label
    Public WithEvents ChkFormatTool As System.Windows.Forms.CheckBox
    Public WithEvents ChkStandardTool As System.Windows.Forms.CheckBox
    Public WithEvents ChkGuides As System.Windows.Forms.CheckBox
    Public WithEvents ChkToolbox As System.Windows.Forms.CheckBox
    Public WithEvents cmdColorShadow As System.Windows.Forms.Button
    Public WithEvents Picture5 As System.Windows.Forms.Panel
    Public WithEvents shpColorShadow As System.Windows.Forms.PictureBox
    Public WithEvents cmbZoomPref As System.Windows.Forms.ComboBox
    Public WithEvents Picture4 As System.Windows.Forms.Panel
    Public WithEvents shpBackgroundColor As System.Windows.Forms.PictureBox
    Public WithEvents cmdBackgroundColor As System.Windows.Forms.Button
    Public WithEvents chkColumnBreak As System.Windows.Forms.CheckBox
    Public WithEvents CmdColorBlocks As System.Windows.Forms.Button
    Public WithEvents CmdFontTitles As System.Windows.Forms.Button
    Public WithEvents CmdFontText As System.Windows.Forms.Button
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
#End Region
End Class
End Namespace
