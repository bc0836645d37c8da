Namespace WB_4014D
Partial Class frmPrefsNew
    Inherits frmBase

    Public WithEvents shpColorColumn As System.Windows.Forms.PictureBox
    Public WithEvents _Text1_7 As System.Windows.Forms.Label
    Public WithEvents _Text1_8 As System.Windows.Forms.Label
    Public WithEvents _Text1_9 As System.Windows.Forms.Label
    Public WithEvents _Text1_10 As System.Windows.Forms.Label
    Public WithEvents cmbLinkArrow As System.Windows.Forms.ComboBox
    Public WithEvents cmbLinkWeight As System.Windows.Forms.ComboBox
    Public WithEvents cmbLinkStyle As System.Windows.Forms.ComboBox
    Public WithEvents Picture3 As System.Windows.Forms.Panel
    Public WithEvents shpColorLink As System.Windows.Forms.PictureBox
    Public WithEvents cmdColorLink As System.Windows.Forms.Button
    Public WithEvents CmdFontLink As System.Windows.Forms.Button
    Public WithEvents picArrowBox As System.Windows.Forms.Panel
    Public WithEvents Image1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgArrow_1 As System.Windows.Forms.PictureBox
    Public WithEvents _imgArrow_4 As System.Windows.Forms.PictureBox
    Public WithEvents _imgArrow_0 As System.Windows.Forms.PictureBox
    Public WithEvents _imgArrow_3 As System.Windows.Forms.PictureBox
    Public WithEvents _imgArrow_2 As System.Windows.Forms.PictureBox
    Public WithEvents lineLinkArrow As System.Windows.Forms.Label
    Public WithEvents _lineLinkWeight_2 As System.Windows.Forms.Label
    Public WithEvents _lineLinkWeight_1 As System.Windows.Forms.Label
    Public WithEvents _lineLinkWeight_0 As System.Windows.Forms.Label
    Public WithEvents _lineLinkStyle_2 As System.Windows.Forms.Label
    Public WithEvents _lineLinkStyle_1 As System.Windows.Forms.Label
    Public WithEvents _lineLinkStyle_0 As System.Windows.Forms.Label
    Public WithEvents lblLinkFont As System.Windows.Forms.Label
    Friend WithEvents chkAlwaysLastOpenDocument As System.Windows.Forms.CheckBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Public WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Public WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Public WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Public WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Public WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Public WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Public WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Public WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Public WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
End Class
End Namespace
