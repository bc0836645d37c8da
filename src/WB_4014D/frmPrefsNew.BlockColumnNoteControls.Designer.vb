Namespace WB_4014D
Partial Class frmPrefsNew
	Inherits frmBase
	Public WithEvents lblTextFont As System.Windows.Forms.Label
	Public WithEvents lblTitleFont As System.Windows.Forms.Label
	Public WithEvents cmbBlockWeight As System.Windows.Forms.ComboBox
	Public WithEvents TextIncrement As System.Windows.Forms.TextBox
	Public WithEvents TextSuffix As System.Windows.Forms.TextBox
	Public WithEvents TextPrefix As System.Windows.Forms.TextBox
	Public WithEvents TextFirstBlock As System.Windows.Forms.TextBox
	Public WithEvents Panel1 As System.Windows.Forms.Panel
	Public WithEvents shpColorBlock As System.Windows.Forms.PictureBox
	Public WithEvents _Text1_21 As System.Windows.Forms.Label
	Public WithEvents _Text1_19 As System.Windows.Forms.Label
	Public WithEvents _Text1_18 As System.Windows.Forms.Label
	Public WithEvents _Text1_22 As System.Windows.Forms.Label
	Public WithEvents lblFootNoteFont2 As System.Windows.Forms.Label
	Public WithEvents lblFootnoteFont As System.Windows.Forms.Label
	Public WithEvents _Label4_3 As System.Windows.Forms.Label
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents _Label4_4 As System.Windows.Forms.Label
	Public WithEvents Label18 As System.Windows.Forms.Label
	Public WithEvents _Label8_2 As System.Windows.Forms.Label
	Public WithEvents Picture6 As System.Windows.Forms.Panel
	Public WithEvents shpColorFootnote As System.Windows.Forms.PictureBox
	Public WithEvents CmdFoot2 As System.Windows.Forms.Button
	Public WithEvents CmdFontFootnote As System.Windows.Forms.Button
	Public WithEvents _frm3D_23 As System.Windows.Forms.GroupBox
	Public WithEvents TextFoot2 As System.Windows.Forms.TextBox
	Public WithEvents TextFoot1 As System.Windows.Forms.TextBox
	Public WithEvents TextFoot3 As System.Windows.Forms.TextBox
	Public WithEvents TextFoot4 As System.Windows.Forms.TextBox
	Public WithEvents cmbFootNoteType As System.Windows.Forms.ComboBox
	Public WithEvents CmdColorFootNote As System.Windows.Forms.Button
	Public WithEvents _Text1_5 As System.Windows.Forms.Label
    Public WithEvents _Text1_6 As System.Windows.Forms.Label
    Public WithEvents TextBlocksPerColumn As System.Windows.Forms.TextBox
	Public WithEvents TextLastColumn As System.Windows.Forms.TextBox
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents _Label4_2 As System.Windows.Forms.Label
	Public WithEvents _Label8_1 As System.Windows.Forms.Label
	Public WithEvents lblColumnFont As System.Windows.Forms.Label
	Public WithEvents TextColumn As System.Windows.Forms.TextBox
	Public WithEvents TextFirstColumn As System.Windows.Forms.TextBox
	Public WithEvents cmbColWeight As System.Windows.Forms.ComboBox
    Public WithEvents CmdFontGuides As System.Windows.Forms.Button
    Public WithEvents CmdColorGuides As System.Windows.Forms.Button
    Public WithEvents Picture2 As System.Windows.Forms.Panel
End Class
End Namespace
