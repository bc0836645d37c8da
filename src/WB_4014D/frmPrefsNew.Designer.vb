Namespace WB_4014D
Partial Class frmPrefsNew
	Inherits frmBase
	Friend WithEvents groupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents button1 As System.Windows.Forms.Button
	Friend WithEvents textBox1 As System.Windows.Forms.TextBox
	Friend WithEvents lblSelectedTab As System.Windows.Forms.Label
    Public WithEvents _Text1_0 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_1 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_2 As System.Windows.Forms.TextBox
    Public WithEvents _Text1_12 As System.Windows.Forms.TextBox
    Public WithEvents _Label8_0 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents _Label4_0 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents _Label4_1 As System.Windows.Forms.Label
    Public WithEvents _frm3D_6 As System.Windows.Forms.GroupBox
    Public WithEvents _frm3D_0 As System.Windows.Forms.GroupBox
    Public WithEvents _frm3D_1 As System.Windows.Forms.GroupBox
    Public WithEvents _frm3D_2 As System.Windows.Forms.GroupBox
    Public WithEvents Picture1 As System.Windows.Forms.Panel
    Public WithEvents chkLeveling As System.Windows.Forms.CheckBox
    Public WithEvents ChkSaveDefaults As System.Windows.Forms.CheckBox
    Public WithEvents CmdRestore As System.Windows.Forms.Button
    Public WithEvents CmdCancel As System.Windows.Forms.Button
    Public WithEvents CmdOK As System.Windows.Forms.Button
    Public WithEvents CmdFontEditor As System.Windows.Forms.Button
    Public WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ImageLight As System.Windows.Forms.PictureBox
    Friend WithEvents picLabel1 As System.Windows.Forms.Label
    Friend WithEvents ImageDark As System.Windows.Forms.PictureBox
    Friend WithEvents ImageMedium As System.Windows.Forms.PictureBox
    Friend WithEvents PicButton1 As System.Windows.Forms.Panel
    Friend WithEvents PicButton6 As System.Windows.Forms.Panel
    Friend WithEvents picLabel6 As System.Windows.Forms.Label
    Friend WithEvents PicButton5 As System.Windows.Forms.Panel
    Friend WithEvents picLabel5 As System.Windows.Forms.Label
    Friend WithEvents PicButton4 As System.Windows.Forms.Panel
    Friend WithEvents picLabel4 As System.Windows.Forms.Label
    Friend WithEvents PicButton3 As System.Windows.Forms.Panel
    Friend WithEvents picLabel3 As System.Windows.Forms.Label
    Friend WithEvents PicButton2 As System.Windows.Forms.Panel
    Friend WithEvents picLabel2 As System.Windows.Forms.Label
    Friend WithEvents picPanel1 As System.Windows.Forms.Panel
    Friend WithEvents picPanel2 As System.Windows.Forms.Panel
    Friend WithEvents picPanel3 As System.Windows.Forms.Panel
    Friend WithEvents picPanel4 As System.Windows.Forms.Panel
End Class
End Namespace
