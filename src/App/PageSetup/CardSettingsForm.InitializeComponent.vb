Namespace App.PageSetup
Partial Class CardSettingsForm
    Inherits WB_4014D.frmBase

#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CardSettingsForm))
        Me.HelpToolTip = New System.Windows.Forms.ToolTip(Me._components)
        Me.Command1 = New System.Windows.Forms.Button
        Me.Command2 = New System.Windows.Forms.Button
        Me.frmBase_Fill_Panel = New System.Windows.Forms.Panel
        Me._Text1_19 = New System.Windows.Forms.TextBox
        Me._Text1_20 = New System.Windows.Forms.TextBox
        Me._Picture3_9 = New System.Windows.Forms.Panel
        Me._optDensity_2 = New System.Windows.Forms.RadioButton
        Me._optDensity_1 = New System.Windows.Forms.RadioButton
        Me._optDensity_0 = New System.Windows.Forms.RadioButton
        Me.Frame3D14 = New System.Windows.Forms.GroupBox
        Me.Frame3D15 = New System.Windows.Forms.GroupBox
        Me._Picture3_10 = New System.Windows.Forms.Panel
        Me._chkColor_0 = New System.Windows.Forms.CheckBox
        Me._chkColor_1 = New System.Windows.Forms.CheckBox
        Me._chkColor_2 = New System.Windows.Forms.CheckBox
        Me._Thumbnail_4x = New System.Windows.Forms.PictureBox
        Me.Command3 = New System.Windows.Forms.Button
        Me.SSTab1 = New System.Windows.Forms.TabControl
        Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage
        Me.cboPaperSize = New System.Windows.Forms.ComboBox
        Me.lblPaperSize = New System.Windows.Forms.Label
        Me._Frame1_0 = New System.Windows.Forms.GroupBox
        Me._Picture2_0 = New System.Windows.Forms.Panel
        Me.picMargins = New System.Windows.Forms.Panel
        Me._Thumbnail_0 = New System.Windows.Forms.PictureBox
        Me._Thumbnail_3 = New System.Windows.Forms.PictureBox
        Me._Thumbnail_2 = New System.Windows.Forms.PictureBox
        Me._Thumbnail_1 = New System.Windows.Forms.PictureBox
        Me._imgColWidth_3 = New System.Windows.Forms.PictureBox
        Me._imgColWidth_2 = New System.Windows.Forms.PictureBox
        Me._imgColWidth_1 = New System.Windows.Forms.PictureBox
        Me._imgColWidth_0 = New System.Windows.Forms.PictureBox
        Me._Shape1_0 = New System.Windows.Forms.Label
        Me._Picture3_3 = New System.Windows.Forms.Panel
        Me.txtPrintScale = New System.Windows.Forms.TextBox
        Me.VScroll1 = New System.Windows.Forms.VScrollBar
        Me.Label2 = New System.Windows.Forms.Label
        Me._Picture3_2 = New System.Windows.Forms.Panel
        Me._chkIndexCard_8 = New System.Windows.Forms.CheckBox
        Me.cmbIndexCardType = New System.Windows.Forms.ComboBox
        Me._Check1_0 = New System.Windows.Forms.CheckBox
        Me._Check1_1 = New System.Windows.Forms.CheckBox
        Me._Check1_2 = New System.Windows.Forms.CheckBox
        Me._Text99_9 = New System.Windows.Forms.TextBox
        Me._frm3D_3 = New System.Windows.Forms.GroupBox
        Me._Text1_8 = New System.Windows.Forms.TextBox
        Me._frm3D_2 = New System.Windows.Forms.GroupBox
        Me._Text1_7 = New System.Windows.Forms.TextBox
        Me._frm3D_1 = New System.Windows.Forms.GroupBox
        Me._Picture3_1 = New System.Windows.Forms.Panel
        Me._optOrient_2 = New System.Windows.Forms.RadioButton
        Me._optOrient_3 = New System.Windows.Forms.RadioButton
        Me._optOrient_4 = New System.Windows.Forms.RadioButton
        Me._Picture3_0 = New System.Windows.Forms.Panel
        Me._optOrient_1 = New System.Windows.Forms.RadioButton
        Me._optOrient_0 = New System.Windows.Forms.RadioButton
        Me._Text1_6 = New System.Windows.Forms.TextBox
        Me._frm3D_0 = New System.Windows.Forms.GroupBox
        Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage
        Me._Text1_11 = New System.Windows.Forms.TextBox
        Me._Text1_10 = New System.Windows.Forms.TextBox
        Me._frm3D_4 = New System.Windows.Forms.GroupBox
        Me._Picture3_4 = New System.Windows.Forms.Panel
        Me._Text1_0 = New System.Windows.Forms.TextBox
        Me._HScroll1_0 = New System.Windows.Forms.HScrollBar
        Me._HScroll1_1 = New System.Windows.Forms.HScrollBar
        Me._Text1_1 = New System.Windows.Forms.TextBox
        Me._HScroll1_2 = New System.Windows.Forms.HScrollBar
        Me._Text1_2 = New System.Windows.Forms.TextBox
        Me._HScroll1_3 = New System.Windows.Forms.HScrollBar
        Me._Text1_3 = New System.Windows.Forms.TextBox
        Me._Label1_0 = New System.Windows.Forms.Label
        Me._Label1_1 = New System.Windows.Forms.Label
        Me._Label1_2 = New System.Windows.Forms.Label
        Me._Label1_3 = New System.Windows.Forms.Label
        Me._frm3D_5 = New System.Windows.Forms.GroupBox
        Me._Picture3_5 = New System.Windows.Forms.Panel
        Me._txtColWidth_1 = New System.Windows.Forms.TextBox
        Me._hscColWidth_1 = New System.Windows.Forms.HScrollBar
        Me._hscColWidth_0 = New System.Windows.Forms.HScrollBar
        Me._txtColWidth_0 = New System.Windows.Forms.TextBox
        Me.lblWidthLinks = New System.Windows.Forms.Label
        Me.lblWidthTitle = New System.Windows.Forms.Label
        Me._SSTab1_TabPage2 = New System.Windows.Forms.TabPage
        Me._Text1_14 = New System.Windows.Forms.TextBox
        Me._Text1_13 = New System.Windows.Forms.TextBox
        Me._frm3D_6 = New System.Windows.Forms.GroupBox
        Me._Text1_12 = New System.Windows.Forms.TextBox
        Me._Picture3_6 = New System.Windows.Forms.Panel
        Me._HScroll1_5 = New System.Windows.Forms.HScrollBar
        Me._Text1_5 = New System.Windows.Forms.TextBox
        Me._HScroll1_4 = New System.Windows.Forms.HScrollBar
        Me._Text1_4 = New System.Windows.Forms.TextBox
        Me._Label1_5 = New System.Windows.Forms.Label
        Me._Label1_4 = New System.Windows.Forms.Label
        Me._frm3D_7 = New System.Windows.Forms.GroupBox
        Me.Picture5 = New System.Windows.Forms.Panel
        Me.txtHeader = New System.Windows.Forms.TextBox
        Me.txtFooter = New System.Windows.Forms.TextBox
        Me.picToolbar = New System.Windows.Forms.Panel
        Me.imgFontButton = New System.Windows.Forms.PictureBox
        Me.imgFontButtonDn = New System.Windows.Forms.PictureBox
        Me.imgFontButtonUp = New System.Windows.Forms.PictureBox
        Me.imgTotalButton = New System.Windows.Forms.PictureBox
        Me.imgTotalButtonUp = New System.Windows.Forms.PictureBox
        Me.imgTotalButtonDn = New System.Windows.Forms.PictureBox
        Me.imgTimeButton = New System.Windows.Forms.PictureBox
        Me.imgTimeButtonDn = New System.Windows.Forms.PictureBox
        Me.imgPageButton = New System.Windows.Forms.PictureBox
        Me.imgTimeButtonUp = New System.Windows.Forms.PictureBox
        Me.imgPageButtonDn = New System.Windows.Forms.PictureBox
        Me.imgFilenameButton = New System.Windows.Forms.PictureBox
        Me.imgPageButtonUp = New System.Windows.Forms.PictureBox
        Me.imgDateButton = New System.Windows.Forms.PictureBox
        Me.imgFilenameButtonDn = New System.Windows.Forms.PictureBox
        Me.imgFilenameButtonUp = New System.Windows.Forms.PictureBox
        Me.imgDateButtonUp = New System.Windows.Forms.PictureBox
        Me.imgDateButtonDn = New System.Windows.Forms.PictureBox
        Me._imgToolbarDisabled_0 = New System.Windows.Forms.PictureBox
        Me._imgToolbarDisabled_1 = New System.Windows.Forms.PictureBox
        Me.lblActiveTool = New System.Windows.Forms.Label
        Me._Label1_6 = New System.Windows.Forms.Label
        Me._Label1_7 = New System.Windows.Forms.Label
        Me._frm3D_8 = New System.Windows.Forms.GroupBox
        Me.Picture6 = New System.Windows.Forms.Panel
        Me._Picture1_0 = New System.Windows.Forms.Panel
        Me._JustFooter_2 = New System.Windows.Forms.RadioButton
        Me._JustFooter_1 = New System.Windows.Forms.RadioButton
        Me._JustFooter_0 = New System.Windows.Forms.RadioButton
        Me._Picture1_1 = New System.Windows.Forms.Panel
        Me._JustHeader_2 = New System.Windows.Forms.RadioButton
        Me._JustHeader_1 = New System.Windows.Forms.RadioButton
        Me._JustHeader_0 = New System.Windows.Forms.RadioButton
        Me._Label1_8 = New System.Windows.Forms.Label
        Me._Label1_9 = New System.Windows.Forms.Label
        Me._SSTab1_TabPage3 = New System.Windows.Forms.TabPage
        Me.cmdColumnFont = New System.Windows.Forms.Button
        Me.cmdFootnoteFont = New System.Windows.Forms.Button
        Me.Picture7 = New System.Windows.Forms.Panel
        Me.LblFootnote = New System.Windows.Forms.Label
        Me.LblText = New System.Windows.Forms.Label
        Me.LblTitle = New System.Windows.Forms.Label
        Me.lblColumn = New System.Windows.Forms.Label
        Me.frmBlockPreview = New System.Windows.Forms.Panel
        Me.lblBlockTitle = New System.Windows.Forms.GroupBox
        Me.lblFootnoteText = New System.Windows.Forms.Label
        Me.lblBlockText = New System.Windows.Forms.Label
        Me.lblBlockColumn = New System.Windows.Forms.Label
        Me.shpColumn = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me._Shape1_2 = New System.Windows.Forms.Label
        Me._Text1_16 = New System.Windows.Forms.TextBox
        Me.TextGroup = New System.Windows.Forms.GroupBox
        Me._Text1_15 = New System.Windows.Forms.TextBox
        Me.FootnoteGroup = New System.Windows.Forms.GroupBox
        Me.cmdTextFont = New System.Windows.Forms.Button
        Me.cmdTitleFont = New System.Windows.Forms.Button
        Me._SSTab1_TabPage4 = New System.Windows.Forms.TabPage
        Me._chkIndexCard_7 = New System.Windows.Forms.CheckBox
        Me.pnlMoreIndexCardOptions = New System.Windows.Forms.Panel
        Me.lblMoreOptions = New System.Windows.Forms.Label
        Me.opt1BlocksPerPage = New System.Windows.Forms.RadioButton
        Me.opt3BlocksPerPage = New System.Windows.Forms.RadioButton
        Me._Text1_18 = New System.Windows.Forms.TextBox
        Me._Text1_17 = New System.Windows.Forms.TextBox
        Me._Text1_21 = New System.Windows.Forms.TextBox
        Me.frmIndexCard = New System.Windows.Forms.GroupBox
        Me.picIndexCard = New System.Windows.Forms.Panel
        Me._lblIndexCard_0 = New System.Windows.Forms.Label
        Me._lblIndexCard_4 = New System.Windows.Forms.Label
        Me._lblIndexCard_1 = New System.Windows.Forms.Label
        Me._lblIndexCard_3 = New System.Windows.Forms.Label
        Me._lblIndexCard_2 = New System.Windows.Forms.Label
        Me._lblIndexCard_5 = New System.Windows.Forms.Label
        Me.shpIndexCard = New System.Windows.Forms.Label
        Me._Picture3_7 = New System.Windows.Forms.Panel
        Me._txtIndexMargin_3 = New System.Windows.Forms.TextBox
        Me._scrIndexMargin_3 = New System.Windows.Forms.HScrollBar
        Me._txtIndexMargin_2 = New System.Windows.Forms.TextBox
        Me._scrIndexMargin_2 = New System.Windows.Forms.HScrollBar
        Me._txtIndexMargin_1 = New System.Windows.Forms.TextBox
        Me._scrIndexMargin_1 = New System.Windows.Forms.HScrollBar
        Me._scrIndexMargin_0 = New System.Windows.Forms.HScrollBar
        Me._txtIndexMargin_0 = New System.Windows.Forms.TextBox
        Me._Label1_10 = New System.Windows.Forms.Label
        Me._Label1_11 = New System.Windows.Forms.Label
        Me._Label1_12 = New System.Windows.Forms.Label
        Me._Label1_13 = New System.Windows.Forms.Label
        Me.IndexMarginGroup = New System.Windows.Forms.GroupBox
        Me._Picture3_8 = New System.Windows.Forms.Panel
        Me._chkIndexCard_5 = New System.Windows.Forms.CheckBox
        Me._chkIndexCard_6 = New System.Windows.Forms.CheckBox
        Me._chkIndexCard_3 = New System.Windows.Forms.CheckBox
        Me._chkIndexCard_4 = New System.Windows.Forms.CheckBox
        Me._chkIndexCard_2 = New System.Windows.Forms.CheckBox
        Me._chkIndexCard_0 = New System.Windows.Forms.CheckBox
        Me._chkIndexCard_1 = New System.Windows.Forms.CheckBox
        Me.ColumnGroup = New System.Windows.Forms.GroupBox
        Me.Picture8 = New System.Windows.Forms.Panel
        Me.TitleGroup = New System.Windows.Forms.GroupBox
        Me._frmBase_UltraFormManager_Dock_Area_Left = New Infragistics.Win.UltraWinForm.UltraFormDockArea
        Me.UltraFormManager1 = New Infragistics.Win.UltraWinForm.UltraFormManager(Me._components)
        Me._frmBase_UltraFormManager_Dock_Area_Right = New Infragistics.Win.UltraWinForm.UltraFormDockArea
        Me._frmBase_UltraFormManager_Dock_Area_Top = New Infragistics.Win.UltraWinForm.UltraFormDockArea
        Me._frmBase_UltraFormManager_Dock_Area_Bottom = New Infragistics.Win.UltraWinForm.UltraFormDockArea
        Me.frmBase_Fill_Panel.SuspendLayout()
        Me._Picture3_9.SuspendLayout()
        Me._Picture3_10.SuspendLayout()
        CType(Me._Thumbnail_4x, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me._SSTab1_TabPage0.SuspendLayout()
        Me._Frame1_0.SuspendLayout()
        Me._Picture2_0.SuspendLayout()
        Me.picMargins.SuspendLayout()
        CType(Me._Thumbnail_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Thumbnail_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Thumbnail_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._Thumbnail_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgColWidth_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgColWidth_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgColWidth_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgColWidth_0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._Picture3_3.SuspendLayout()
        Me._Picture3_2.SuspendLayout()
        Me._Picture3_1.SuspendLayout()
        Me._Picture3_0.SuspendLayout()
        Me._SSTab1_TabPage1.SuspendLayout()
        Me._Picture3_4.SuspendLayout()
        Me._Picture3_5.SuspendLayout()
        Me._SSTab1_TabPage2.SuspendLayout()
        Me._Picture3_6.SuspendLayout()
        Me.Picture5.SuspendLayout()
        Me.picToolbar.SuspendLayout()
        CType(Me.imgFontButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgFontButtonDn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgFontButtonUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgTotalButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgTotalButtonUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgTotalButtonDn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgTimeButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgTimeButtonDn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgPageButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgTimeButtonUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgPageButtonDn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgFilenameButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgPageButtonUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgDateButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgFilenameButtonDn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgFilenameButtonUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgDateButtonUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgDateButtonDn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgToolbarDisabled_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._imgToolbarDisabled_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture6.SuspendLayout()
        Me._Picture1_0.SuspendLayout()
        Me._Picture1_1.SuspendLayout()
        Me._SSTab1_TabPage3.SuspendLayout()
        Me.Picture7.SuspendLayout()
        Me.frmBlockPreview.SuspendLayout()
        Me.lblBlockTitle.SuspendLayout()
        Me._SSTab1_TabPage4.SuspendLayout()
        Me.pnlMoreIndexCardOptions.SuspendLayout()
        Me.frmIndexCard.SuspendLayout()
        Me.picIndexCard.SuspendLayout()
        Me._Picture3_7.SuspendLayout()
        Me._Picture3_8.SuspendLayout()
        CType(Me.UltraFormManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Command1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(262, 386)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(80, 25)
        Me.Command1.TabIndex = 1
        Me.Command1.Text = "OK"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Command2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Command2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(347, 386)
        Me.Command2.Name = "Command2"
        Me.Command2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command2.Size = New System.Drawing.Size(80, 25)
        Me.Command2.TabIndex = 2
        Me.Command2.Text = "Cancel"
        Me.Command2.UseVisualStyleBackColor = False
        '
        'frmBase_Fill_Panel
        '
        Me.frmBase_Fill_Panel.Controls.Add(Me._Text1_19)
        Me.frmBase_Fill_Panel.Controls.Add(Me._Text1_20)
        Me.frmBase_Fill_Panel.Controls.Add(Me._Picture3_9)
        Me.frmBase_Fill_Panel.Controls.Add(Me.Frame3D14)
        Me.frmBase_Fill_Panel.Controls.Add(Me.Frame3D15)
        Me.frmBase_Fill_Panel.Controls.Add(Me._Picture3_10)
        Me.frmBase_Fill_Panel.Controls.Add(Me._Thumbnail_4x)
        Me.frmBase_Fill_Panel.Controls.Add(Me.Command3)
        Me.frmBase_Fill_Panel.Controls.Add(Me.Command2)
        Me.frmBase_Fill_Panel.Controls.Add(Me.Command1)
        Me.frmBase_Fill_Panel.Controls.Add(Me.SSTab1)
        Me.frmBase_Fill_Panel.Cursor = System.Windows.Forms.Cursors.Default
        Me.frmBase_Fill_Panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.frmBase_Fill_Panel.Location = New System.Drawing.Point(8, 31)
        Me.frmBase_Fill_Panel.Name = "frmBase_Fill_Panel"
        Me.frmBase_Fill_Panel.Size = New System.Drawing.Size(423, 416)
        Me.frmBase_Fill_Panel.TabIndex = 0
        '
        '_Text1_19
        '
        Me._Text1_19.AcceptsReturn = True
        Me._Text1_19.BackColor = System.Drawing.SystemColors.Control
        Me._Text1_19.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._Text1_19.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text1_19.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_19.Location = New System.Drawing.Point(473, 195)
        Me._Text1_19.MaxLength = 0
        Me._Text1_19.Name = "_Text1_19"
        Me._Text1_19.ReadOnly = True
        Me._Text1_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_19.Size = New System.Drawing.Size(49, 13)
        Me._Text1_19.TabIndex = 153
        Me._Text1_19.TabStop = False
        Me._Text1_19.Text = "Block Fill"
        Me._Text1_19.Visible = False
        '
        '_Text1_20
        '
        Me._Text1_20.AcceptsReturn = True
        Me._Text1_20.BackColor = System.Drawing.SystemColors.Control
        Me._Text1_20.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._Text1_20.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text1_20.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_20.Location = New System.Drawing.Point(473, 73)
        Me._Text1_20.MaxLength = 0
        Me._Text1_20.Name = "_Text1_20"
        Me._Text1_20.ReadOnly = True
        Me._Text1_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_20.Size = New System.Drawing.Size(71, 13)
        Me._Text1_20.TabIndex = 152
        Me._Text1_20.TabStop = False
        Me._Text1_20.Text = "Color Options"
        Me._Text1_20.Visible = False
        '
        '_Picture3_9
        '
        Me._Picture3_9.BackColor = System.Drawing.SystemColors.Control
        Me._Picture3_9.Controls.Add(Me._optDensity_2)
        Me._Picture3_9.Controls.Add(Me._optDensity_1)
        Me._Picture3_9.Controls.Add(Me._optDensity_0)
        Me._Picture3_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._Picture3_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Picture3_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Picture3_9.Location = New System.Drawing.Point(507, 221)
        Me._Picture3_9.Name = "_Picture3_9"
        Me._Picture3_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Picture3_9.Size = New System.Drawing.Size(117, 73)
        Me._Picture3_9.TabIndex = 148
        Me._Picture3_9.Visible = False
        '
        '_optDensity_2
        '
        Me._optDensity_2.BackColor = System.Drawing.SystemColors.Control
        Me._optDensity_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optDensity_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optDensity_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optDensity_2.Location = New System.Drawing.Point(10, 48)
        Me._optDensity_2.Name = "_optDensity_2"
        Me._optDensity_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optDensity_2.Size = New System.Drawing.Size(100, 17)
        Me._optDensity_2.TabIndex = 59
        Me._optDensity_2.TabStop = True
        Me._optDensity_2.Tag = "5"
        Me._optDensity_2.Text = "10% Density"
        Me._optDensity_2.UseVisualStyleBackColor = False
        '
        '_optDensity_1
        '
        Me._optDensity_1.BackColor = System.Drawing.SystemColors.Control
        Me._optDensity_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optDensity_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optDensity_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optDensity_1.Location = New System.Drawing.Point(10, 24)
        Me._optDensity_1.Name = "_optDensity_1"
        Me._optDensity_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optDensity_1.Size = New System.Drawing.Size(100, 17)
        Me._optDensity_1.TabIndex = 58
        Me._optDensity_1.TabStop = True
        Me._optDensity_1.Tag = "5"
        Me._optDensity_1.Text = "50% Density"
        Me._optDensity_1.UseVisualStyleBackColor = False
        '
        '_optDensity_0
        '
        Me._optDensity_0.BackColor = System.Drawing.SystemColors.Control
        Me._optDensity_0.Checked = True
        Me._optDensity_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optDensity_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optDensity_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optDensity_0.Location = New System.Drawing.Point(10, 0)
        Me._optDensity_0.Name = "_optDensity_0"
        Me._optDensity_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optDensity_0.Size = New System.Drawing.Size(102, 17)
        Me._optDensity_0.TabIndex = 57
        Me._optDensity_0.TabStop = True
        Me._optDensity_0.Tag = "5"
        Me._optDensity_0.Text = "100% Density"
        Me._optDensity_0.UseVisualStyleBackColor = False
        '
        'Frame3D14
        '
        Me.Frame3D14.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3D14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3D14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3D14.Location = New System.Drawing.Point(515, 201)
        Me.Frame3D14.Name = "_frm3D_14"
        Me.Frame3D14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3D14.Size = New System.Drawing.Size(333, 2)
        Me.Frame3D14.TabIndex = 149
        Me.Frame3D14.TabStop = False
        Me.Frame3D14.Visible = False
        '
        'Frame3D15
        '
        Me.Frame3D15.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3D15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3D15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3D15.Location = New System.Drawing.Point(528, 79)
        Me.Frame3D15.Name = "_frm3D_15"
        Me.Frame3D15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3D15.Size = New System.Drawing.Size(319, 2)
        Me.Frame3D15.TabIndex = 150
        Me.Frame3D15.TabStop = False
        Me.Frame3D15.Visible = False
        '
        '_Picture3_10
        '
        Me._Picture3_10.BackColor = System.Drawing.SystemColors.Control
        Me._Picture3_10.Controls.Add(Me._chkColor_0)
        Me._Picture3_10.Controls.Add(Me._chkColor_1)
        Me._Picture3_10.Controls.Add(Me._chkColor_2)
        Me._Picture3_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._Picture3_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Picture3_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Picture3_10.Location = New System.Drawing.Point(507, 101)
        Me._Picture3_10.Name = "_Picture3_10"
        Me._Picture3_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Picture3_10.Size = New System.Drawing.Size(159, 73)
        Me._Picture3_10.TabIndex = 151
        Me._Picture3_10.Visible = False
        '
        '_chkColor_0
        '
        Me._chkColor_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkColor_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkColor_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkColor_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkColor_0.Location = New System.Drawing.Point(10, 0)
        Me._chkColor_0.Name = "_chkColor_0"
        Me._chkColor_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkColor_0.Size = New System.Drawing.Size(164, _groupBoxSetUpper2)
        Me._chkColor_0.TabIndex = 54
        Me._chkColor_0.Tag = "5"
        Me._chkColor_0.Text = "Title and Column Text"
        Me._chkColor_0.UseVisualStyleBackColor = False
        '
        '_chkColor_1
        '
        Me._chkColor_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkColor_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkColor_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkColor_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkColor_1.Location = New System.Drawing.Point(10, 24)
        Me._chkColor_1.Name = "_chkColor_1"
        Me._chkColor_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkColor_1.Size = New System.Drawing.Size(94, _groupBoxSetUpper2)
        Me._chkColor_1.TabIndex = 55
        Me._chkColor_1.Tag = "5"
        Me._chkColor_1.Text = "Column Border"
        Me._chkColor_1.UseVisualStyleBackColor = False
        '
        '_chkColor_2
        '
        Me._chkColor_2.BackColor = System.Drawing.SystemColors.Control
        Me._chkColor_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkColor_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkColor_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkColor_2.Location = New System.Drawing.Point(10, 48)
        Me._chkColor_2.Name = "_chkColor_2"
        Me._chkColor_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkColor_2.Size = New System.Drawing.Size(86, _groupBoxSetUpper2)
        Me._chkColor_2.TabIndex = 56
        Me._chkColor_2.Tag = "5"
        Me._chkColor_2.Text = "Block Fill"
        Me._chkColor_2.UseVisualStyleBackColor = False
        '
        '_Thumbnail_4x
        '
        Me._Thumbnail_4x.Image = My.Resources.Resources.pagesetup_index_card
        Me._Thumbnail_4x.Location = New System.Drawing.Point(272, 456)
        Me._Thumbnail_4x.Name = "_Thumbnail_4x"
        Me._Thumbnail_4x.Size = New System.Drawing.Size(151, 120)
        Me._Thumbnail_4x.TabIndex = 61
        Me._Thumbnail_4x.TabStop = False
        Me._Thumbnail_4x.Visible = False
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.SystemColors.Control
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Command3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Location = New System.Drawing.Point(8, 386)
        Me.Command3.Name = "Command3"
        Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3.Size = New System.Drawing.Size(80, 25)
        Me.Command3.TabIndex = 0
        Me.Command3.TabStop = False
        Me.Command3.Text = "&Help"
        Me.Command3.UseVisualStyleBackColor = False
        Me.Command3.Visible = False
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage2)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage3)
        Me.SSTab1.Controls.Add(Me._SSTab1_TabPage4)
        Me.SSTab1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(42, 18)
        Me.SSTab1.Location = New System.Drawing.Point(7, 6)
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 1
        Me.SSTab1.Size = New System.Drawing.Size(423, 368)
        Me.SSTab1.TabIndex = 60
        '
        '_SSTab1_TabPage0
        '
        Me._SSTab1_TabPage0.BackColor = System.Drawing.Color.White
        Me._SSTab1_TabPage0.Controls.Add(Me.cboPaperSize)
        Me._SSTab1_TabPage0.Controls.Add(Me.lblPaperSize)
        Me._SSTab1_TabPage0.Controls.Add(Me._Frame1_0)
        Me._SSTab1_TabPage0.Controls.Add(Me._Picture3_3)
        Me._SSTab1_TabPage0.Controls.Add(Me._Picture3_2)
        Me._SSTab1_TabPage0.Controls.Add(Me._Text99_9)
        Me._SSTab1_TabPage0.Controls.Add(Me._frm3D_3)
        Me._SSTab1_TabPage0.Controls.Add(Me._Text1_8)
        Me._SSTab1_TabPage0.Controls.Add(Me._frm3D_2)
        Me._SSTab1_TabPage0.Controls.Add(Me._Text1_7)
        Me._SSTab1_TabPage0.Controls.Add(Me._frm3D_1)
        Me._SSTab1_TabPage0.Controls.Add(Me._Picture3_1)
        Me._SSTab1_TabPage0.Controls.Add(Me._Picture3_0)
        Me._SSTab1_TabPage0.Controls.Add(Me._Text1_6)
        Me._SSTab1_TabPage0.Controls.Add(Me._frm3D_0)
        Me._SSTab1_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage0.Name = "_SSTab1_TabPage0"
        Me._SSTab1_TabPage0.Size = New System.Drawing.Size(415, 342)
        Me._SSTab1_TabPage0.TabIndex = 0
        Me._SSTab1_TabPage0.Text = "Layout"
        '
        'cboPaperSize
        '
        Me.cboPaperSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaperSize.FormattingEnabled = True
        Me.cboPaperSize.Items.AddRange(New Object() {"3 x 5""", "5 x 7""", "8.5 x 11"""})
        Me.cboPaperSize.Location = New System.Drawing.Point(50, 360)
        Me.cboPaperSize.Name = "cboPaperSize"
        Me.cboPaperSize.Size = New System.Drawing.Size(145, 22)
        Me.cboPaperSize.TabIndex = 102
        Me.cboPaperSize.Visible = False
        '
        'lblPaperSize
        '
        Me.lblPaperSize.AutoSize = True
        Me.lblPaperSize.Location = New System.Drawing.Point(50, 360)
        Me.lblPaperSize.Name = "lblPaperSize"
        Me.lblPaperSize.Size = New System.Drawing.Size(58, 14)
        Me.lblPaperSize.TabIndex = 101
        Me.lblPaperSize.Text = "Paper size"
        Me.lblPaperSize.Visible = False
        '
        '_Frame1_0
        '
        Me._Frame1_0.BackColor = System.Drawing.Color.White
        Me._Frame1_0.Controls.Add(Me._Picture2_0)
        Me._Frame1_0.Controls.Add(Me._Shape1_0)
        Me._Frame1_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Frame1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Frame1_0.Location = New System.Drawing.Point(232, 29)
        Me._Frame1_0.Name = "_Frame1_0"
        Me._Frame1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame1_0.Size = New System.Drawing.Size(161, 161)
        Me._Frame1_0.TabIndex = 87
        Me._Frame1_0.TabStop = False
        Me._Frame1_0.Text = "Preview"
        '
        '_Picture2_0
        '
        Me._Picture2_0.BackColor = System.Drawing.Color.White
        Me._Picture2_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Picture2_0.Controls.Add(Me.picMargins)
        Me._Picture2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Picture2_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Picture2_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Picture2_0.Location = New System.Drawing.Point(29, 17)
        Me._Picture2_0.Name = "_Picture2_0"
        Me._Picture2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Picture2_0.Size = New System.Drawing.Size(129, 97)
        Me._Picture2_0.TabIndex = 88
        '
        'picMargins
        '
        Me.picMargins.BackColor = System.Drawing.Color.White
        Me.picMargins.Controls.Add(Me._Thumbnail_0)
        Me.picMargins.Controls.Add(Me._Thumbnail_3)
        Me.picMargins.Controls.Add(Me._Thumbnail_2)
        Me.picMargins.Controls.Add(Me._Thumbnail_1)
        Me.picMargins.Controls.Add(Me._imgColWidth_3)
        Me.picMargins.Controls.Add(Me._imgColWidth_2)
        Me.picMargins.Controls.Add(Me._imgColWidth_1)
        Me.picMargins.Controls.Add(Me._imgColWidth_0)
        Me.picMargins.Cursor = System.Windows.Forms.Cursors.Default
        Me.picMargins.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picMargins.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picMargins.Location = New System.Drawing.Point(13, 12)
        Me.picMargins.Name = "picMargins"
        Me.picMargins.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picMargins.Size = New System.Drawing.Size(105, 71)
        Me.picMargins.TabIndex = 78
        '
        '_Thumbnail_0
        '
        Me._Thumbnail_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Thumbnail_0.Image = CType(resources.GetObject("_Thumbnail_0.Image"), System.Drawing.Image)
        Me._Thumbnail_0.Location = New System.Drawing.Point(-40, -43)
        Me._Thumbnail_0.Name = "_Thumbnail_0"
        Me._Thumbnail_0.Size = New System.Drawing.Size(180, 180)
        Me._Thumbnail_0.TabIndex = 79
        Me._Thumbnail_0.TabStop = False
        Me._Thumbnail_0.Visible = False
        '
        '_Thumbnail_3
        '
        Me._Thumbnail_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Thumbnail_3.Image = CType(resources.GetObject("_Thumbnail_3.Image"), System.Drawing.Image)
        Me._Thumbnail_3.Location = New System.Drawing.Point(-14, -10)
        Me._Thumbnail_3.Name = "_Thumbnail_3"
        Me._Thumbnail_3.Size = New System.Drawing.Size(180, 180)
        Me._Thumbnail_3.TabIndex = 4
        Me._Thumbnail_3.TabStop = False
        Me._Thumbnail_3.Visible = False
        '
        '_Thumbnail_2
        '
        Me._Thumbnail_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Thumbnail_2.Image = My.Resources.Resources.pagesetup_index_card1
        Me._Thumbnail_2.Location = New System.Drawing.Point(0, 0)
        Me._Thumbnail_2.Name = "_Thumbnail_2"
        Me._Thumbnail_2.Size = New System.Drawing.Size(137, 157)
        Me._Thumbnail_2.TabIndex = 7
        Me._Thumbnail_2.TabStop = False
        Me._Thumbnail_2.Visible = False
        '
        '_Thumbnail_1
        '
        Me._Thumbnail_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Thumbnail_1.Image = CType(resources.GetObject("_Thumbnail_1.Image"), System.Drawing.Image)
        Me._Thumbnail_1.Location = New System.Drawing.Point(-31, -30)
        Me._Thumbnail_1.Name = "_Thumbnail_1"
        Me._Thumbnail_1.Size = New System.Drawing.Size(180, 180)
        Me._Thumbnail_1.TabIndex = 80
        Me._Thumbnail_1.TabStop = False
        Me._Thumbnail_1.Visible = False
        '
        '_imgColWidth_3
        '
        Me._imgColWidth_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgColWidth_3.Image = CType(resources.GetObject("_imgColWidth_3.Image"), System.Drawing.Image)
        Me._imgColWidth_3.Location = New System.Drawing.Point(87, 0)
        Me._imgColWidth_3.Name = "_imgColWidth_3"
        Me._imgColWidth_3.Size = New System.Drawing.Size(5, 180)
        Me._imgColWidth_3.TabIndex = 0
        Me._imgColWidth_3.TabStop = False
        Me._imgColWidth_3.Visible = False
        '
        '_imgColWidth_2
        '
        Me._imgColWidth_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgColWidth_2.Image = CType(resources.GetObject("_imgColWidth_2.Image"), System.Drawing.Image)
        Me._imgColWidth_2.Location = New System.Drawing.Point(2, 0)
        Me._imgColWidth_2.Name = "_imgColWidth_2"
        Me._imgColWidth_2.Size = New System.Drawing.Size(19, 180)
        Me._imgColWidth_2.TabIndex = 1
        Me._imgColWidth_2.TabStop = False
        Me._imgColWidth_2.Visible = False
        '
        '_imgColWidth_1
        '
        Me._imgColWidth_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgColWidth_1.Image = CType(resources.GetObject("_imgColWidth_1.Image"), System.Drawing.Image)
        Me._imgColWidth_1.Location = New System.Drawing.Point(87, 0)
        Me._imgColWidth_1.Name = "_imgColWidth_1"
        Me._imgColWidth_1.Size = New System.Drawing.Size(5, 180)
        Me._imgColWidth_1.TabIndex = 2
        Me._imgColWidth_1.TabStop = False
        Me._imgColWidth_1.Visible = False
        '
        '_imgColWidth_0
        '
        Me._imgColWidth_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgColWidth_0.Image = CType(resources.GetObject("_imgColWidth_0.Image"), System.Drawing.Image)
        Me._imgColWidth_0.Location = New System.Drawing.Point(2, 0)
        Me._imgColWidth_0.Name = "_imgColWidth_0"
        Me._imgColWidth_0.Size = New System.Drawing.Size(19, 180)
        Me._imgColWidth_0.TabIndex = 3
        Me._imgColWidth_0.TabStop = False
        Me._imgColWidth_0.Visible = False
        '
        '_Shape1_0
        '
        Me._Shape1_0.BackColor = System.Drawing.Color.Gray
        Me._Shape1_0.Location = New System.Drawing.Point(20, 20)
        Me._Shape1_0.Name = "_Shape1_0"
        Me._Shape1_0.Size = New System.Drawing.Size(127, 97)
        Me._Shape1_0.TabIndex = 89
        '
        '_Picture3_3
        '
        Me._Picture3_3.BackColor = System.Drawing.Color.White
        Me._Picture3_3.Controls.Add(Me.txtPrintScale)
        Me._Picture3_3.Controls.Add(Me.VScroll1)
        Me._Picture3_3.Controls.Add(Me.Label2)
        Me._Picture3_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Picture3_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Picture3_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Picture3_3.Location = New System.Drawing.Point(244, 234)
        Me._Picture3_3.Name = "_Picture3_3"
        Me._Picture3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Picture3_3.Size = New System.Drawing.Size(165, 73)
        Me._Picture3_3.TabIndex = 100
        '
        'txtPrintScale
        '
        Me.txtPrintScale.AcceptsReturn = True
        Me.txtPrintScale.BackColor = System.Drawing.SystemColors.Window
        Me.txtPrintScale.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPrintScale.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPrintScale.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrintScale.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPrintScale.Location = New System.Drawing.Point(6, 25)
        Me.txtPrintScale.MaxLength = 0
        Me.txtPrintScale.Name = "txtPrintScale"
        Me.txtPrintScale.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPrintScale.Size = New System.Drawing.Size(45, 20)
        Me.txtPrintScale.TabIndex = 11
        Me.txtPrintScale.Tag = "0"
        Me.txtPrintScale.Text = "100%"
        Me.txtPrintScale.Visible = False
        '
        'VScroll1
        '
        Me.VScroll1.Cursor = System.Windows.Forms.Cursors.Default
        Me.VScroll1.LargeChange = 1
        Me.VScroll1.Location = New System.Drawing.Point(54, 24)
        Me.VScroll1.Maximum = 500
        Me.VScroll1.Minimum = 500
        Me.VScroll1.Name = "VScroll1"
        Me.VScroll1.Size = New System.Drawing.Size(17, _layoutOffset)
        Me.VScroll1.TabIndex = 12
        Me.VScroll1.Tag = "0"
        Me.VScroll1.Value = 500
        Me.VScroll1.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(74, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(78, 14)
        Me.Label2.TabIndex = 101
        Me.Label2.Text = "% normal size"
        Me.Label2.Visible = False
        '
        '_Picture3_2
        '
        Me._Picture3_2.BackColor = System.Drawing.Color.White
        Me._Picture3_2.Controls.Add(Me._chkIndexCard_8)
        Me._Picture3_2.Controls.Add(Me.cmbIndexCardType)
        Me._Picture3_2.Controls.Add(Me._Check1_0)
        Me._Picture3_2.Controls.Add(Me._Check1_1)
        Me._Picture3_2.Controls.Add(Me._Check1_2)
        Me._Picture3_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Picture3_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Picture3_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Picture3_2.Location = New System.Drawing.Point(54, 234)
        Me._Picture3_2.Name = "_Picture3_2"
        Me._Picture3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Picture3_2.Size = New System.Drawing.Size(190, 83)
        Me._Picture3_2.TabIndex = 97
        '
        '_chkIndexCard_8
        '
        Me._chkIndexCard_8.BackColor = System.Drawing.Color.White
        Me._chkIndexCard_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkIndexCard_8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chkIndexCard_8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkIndexCard_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkIndexCard_8.Location = New System.Drawing.Point(8, 54)
        Me._chkIndexCard_8.Name = "_chkIndexCard_8"
        Me._chkIndexCard_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkIndexCard_8.Size = New System.Drawing.Size(150, 17)
        Me._chkIndexCard_8.TabIndex = 62
        Me._chkIndexCard_8.Tag = "4"
        Me._chkIndexCard_8.Text = "Shrink block text to fit"
        Me._chkIndexCard_8.UseVisualStyleBackColor = False
        '
        'cmbIndexCardType
        '
        Me.cmbIndexCardType.BackColor = System.Drawing.SystemColors.Window
        Me.cmbIndexCardType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbIndexCardType.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbIndexCardType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbIndexCardType.Location = New System.Drawing.Point(168, 54)
        Me.cmbIndexCardType.Name = "cmbIndexCardType"
        Me.cmbIndexCardType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbIndexCardType.Size = New System.Drawing.Size(148, 22)
        Me.cmbIndexCardType.TabIndex = 10
        Me.cmbIndexCardType.Text = "Combo1"
        Me.cmbIndexCardType.Visible = False
        '
        '_Check1_0
        '
        Me._Check1_0.BackColor = System.Drawing.Color.White
        Me._Check1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check1_0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._Check1_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Check1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check1_0.Location = New System.Drawing.Point(8, 30)
        Me._Check1_0.Name = "_Check1_0"
        Me._Check1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check1_0.Size = New System.Drawing.Size(106, 17)
        Me._Check1_0.TabIndex = 9
        Me._Check1_0.Tag = "0"
        Me._Check1_0.Text = "Don't Split Blocks"
        Me._Check1_0.UseVisualStyleBackColor = False
        Me._Check1_0.Visible = False
        '
        '_Check1_1
        '
        Me._Check1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Check1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check1_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Check1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check1_1.Location = New System.Drawing.Point(8, 30)
        Me._Check1_1.Name = "_Check1_1"
        Me._Check1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check1_1.Size = New System.Drawing.Size(86, 17)
        Me._Check1_1.TabIndex = 61
        Me._Check1_1.Tag = "0"
        Me._Check1_1.Text = "Grid lines"
        Me._Check1_1.UseVisualStyleBackColor = False
        Me._Check1_1.Visible = False
        '
        '_Check1_2
        '
        Me._Check1_2.BackColor = System.Drawing.Color.White
        Me._Check1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check1_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._Check1_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Check1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check1_2.Location = New System.Drawing.Point(8, 6)
        Me._Check1_2.Name = "_Check1_2"
        Me._Check1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check1_2.Size = New System.Drawing.Size(104, 17)
        Me._Check1_2.TabIndex = 8
        Me._Check1_2.Tag = "0"
        Me._Check1_2.Text = "Font Override"
        Me._Check1_2.UseVisualStyleBackColor = False
        '
        '_Text99_9
        '
        Me._Text99_9.AcceptsReturn = True
        Me._Text99_9.BackColor = System.Drawing.Color.White
        Me._Text99_9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._Text99_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text99_9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text99_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text99_9.Location = New System.Drawing.Point(232, 213)
        Me._Text99_9.MaxLength = 0
        Me._Text99_9.Name = "_Text99_9"
        Me._Text99_9.ReadOnly = True
        Me._Text99_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text99_9.Size = New System.Drawing.Size(45, 13)
        Me._Text99_9.TabIndex = 99
        Me._Text99_9.TabStop = False
        Me._Text99_9.Text = "Scaling:"
        Me._Text99_9.Visible = False
        '
        '_frm3D_3
        '
        Me._frm3D_3.BackColor = System.Drawing.SystemColors.Control
        Me._frm3D_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._frm3D_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frm3D_3.Location = New System.Drawing.Point(247, 219)
        Me._frm3D_3.Name = "_frm3D_3"
        Me._frm3D_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._frm3D_3.Size = New System.Drawing.Size(149, 2)
        Me._frm3D_3.TabIndex = 98
        Me._frm3D_3.TabStop = False
        Me._frm3D_3.Visible = False
        '
        '_Text1_8
        '
        Me._Text1_8.AcceptsReturn = True
        Me._Text1_8.BackColor = System.Drawing.Color.White
        Me._Text1_8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._Text1_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text1_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_8.Location = New System.Drawing.Point(18, 215)
        Me._Text1_8.MaxLength = 0
        Me._Text1_8.Name = "_Text1_8"
        Me._Text1_8.ReadOnly = True
        Me._Text1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_8.Size = New System.Drawing.Size(45, 13)
        Me._Text1_8.TabIndex = 96
        Me._Text1_8.TabStop = False
        Me._Text1_8.Text = "Options"
        '
        '_frm3D_2
        '
        Me._frm3D_2.BackColor = System.Drawing.SystemColors.Control
        Me._frm3D_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._frm3D_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frm3D_2.Location = New System.Drawing.Point(_layoutOffset, 221)
        Me._frm3D_2.Name = "_frm3D_2"
        Me._frm3D_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._frm3D_2.Size = New System.Drawing.Size(189, 2)
        Me._frm3D_2.TabIndex = 95
        Me._frm3D_2.TabStop = False
        '
        '_Text1_7
        '
        Me._Text1_7.AcceptsReturn = True
        Me._Text1_7.BackColor = System.Drawing.Color.White
        Me._Text1_7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._Text1_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text1_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_7.Location = New System.Drawing.Point(18, 109)
        Me._Text1_7.MaxLength = 0
        Me._Text1_7.Name = "_Text1_7"
        Me._Text1_7.ReadOnly = True
        Me._Text1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_7.Size = New System.Drawing.Size(39, 13)
        Me._Text1_7.TabIndex = 94
        Me._Text1_7.TabStop = False
        Me._Text1_7.Text = "Output"
        '
        '_frm3D_1
        '
        Me._frm3D_1.BackColor = System.Drawing.SystemColors.Control
        Me._frm3D_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._frm3D_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frm3D_1.Location = New System.Drawing.Point(_layoutOffset, 115)
        Me._frm3D_1.Name = "_frm3D_1"
        Me._frm3D_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._frm3D_1.Size = New System.Drawing.Size(189, 2)
        Me._frm3D_1.TabIndex = 93
        Me._frm3D_1.TabStop = False
        '
        '_Picture3_1
        '
        Me._Picture3_1.BackColor = System.Drawing.Color.White
        Me._Picture3_1.Controls.Add(Me._optOrient_2)
        Me._Picture3_1.Controls.Add(Me._optOrient_3)
        Me._Picture3_1.Controls.Add(Me._optOrient_4)
        Me._Picture3_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Picture3_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Picture3_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Picture3_1.Location = New System.Drawing.Point(56, 129)
        Me._Picture3_1.Name = "_Picture3_1"
        Me._Picture3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Picture3_1.Size = New System.Drawing.Size(117, 73)
        Me._Picture3_1.TabIndex = 92
        '
        '_optOrient_2
        '
        Me._optOrient_2.BackColor = System.Drawing.Color.White
        Me._optOrient_2.Checked = True
        Me._optOrient_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optOrient_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._optOrient_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optOrient_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optOrient_2.Location = New System.Drawing.Point(6, 4)
        Me._optOrient_2.Name = "_optOrient_2"
        Me._optOrient_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optOrient_2.Size = New System.Drawing.Size(90, _groupBoxSetUpper2)
        Me._optOrient_2.TabIndex = 5
        Me._optOrient_2.TabStop = True
        Me._optOrient_2.Tag = "0"
        Me._optOrient_2.Text = "Blocks"
        Me._optOrient_2.UseVisualStyleBackColor = False
        '
        '_optOrient_3
        '
        Me._optOrient_3.BackColor = System.Drawing.Color.White
        Me._optOrient_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optOrient_3.Enabled = False
        Me._optOrient_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._optOrient_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optOrient_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optOrient_3.Location = New System.Drawing.Point(6, 52)
        Me._optOrient_3.Name = "_optOrient_3"
        Me._optOrient_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optOrient_3.Size = New System.Drawing.Size(90, _groupBoxSetUpper2)
        Me._optOrient_3.TabIndex = 7
        Me._optOrient_3.TabStop = True
        Me._optOrient_3.Tag = "0"
        Me._optOrient_3.Text = "Outline"
        Me._optOrient_3.UseVisualStyleBackColor = False
        Me._optOrient_3.Visible = False
        '
        '_optOrient_4
        '
        Me._optOrient_4.BackColor = System.Drawing.Color.White
        Me._optOrient_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._optOrient_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._optOrient_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optOrient_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optOrient_4.Location = New System.Drawing.Point(6, 28)
        Me._optOrient_4.Name = "_optOrient_4"
        Me._optOrient_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optOrient_4.Size = New System.Drawing.Size(90, _groupBoxSetUpper2)
        Me._optOrient_4.TabIndex = 6
        Me._optOrient_4.TabStop = True
        Me._optOrient_4.Tag = "0"
        Me._optOrient_4.Text = "Index Cards"
        Me._optOrient_4.UseVisualStyleBackColor = False
        '
        '_Picture3_0
        '
        Me._Picture3_0.BackColor = System.Drawing.Color.White
        Me._Picture3_0.Controls.Add(Me._optOrient_1)
        Me._Picture3_0.Controls.Add(Me._optOrient_0)
        Me._Picture3_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Picture3_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Picture3_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Picture3_0.Location = New System.Drawing.Point(52, 52)
        Me._Picture3_0.Name = "_Picture3_0"
        Me._Picture3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Picture3_0.Size = New System.Drawing.Size(117, 41)
        Me._Picture3_0.TabIndex = 91
        '
        '_optOrient_1
        '
        Me._optOrient_1.BackColor = System.Drawing.Color.White
        Me._optOrient_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optOrient_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._optOrient_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optOrient_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optOrient_1.Location = New System.Drawing.Point(10, 16)
        Me._optOrient_1.Name = "_optOrient_1"
        Me._optOrient_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optOrient_1.Size = New System.Drawing.Size(88, 30)
        Me._optOrient_1.TabIndex = 4
        Me._optOrient_1.TabStop = True
        Me._optOrient_1.Tag = "0"
        Me._optOrient_1.Text = "Portrait"
        Me._optOrient_1.UseVisualStyleBackColor = False
        '
        '_optOrient_0
        '
        Me._optOrient_0.BackColor = System.Drawing.Color.White
        Me._optOrient_0.Checked = True
        Me._optOrient_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optOrient_0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._optOrient_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optOrient_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optOrient_0.Location = New System.Drawing.Point(10, -4)
        Me._optOrient_0.Name = "_optOrient_0"
        Me._optOrient_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optOrient_0.Size = New System.Drawing.Size(86, 22)
        Me._optOrient_0.TabIndex = 3
        Me._optOrient_0.TabStop = True
        Me._optOrient_0.Tag = "0"
        Me._optOrient_0.Text = "Landscape"
        Me._optOrient_0.UseVisualStyleBackColor = False
        '
        '_Text1_6
        '
        Me._Text1_6.AcceptsReturn = True
        Me._Text1_6.BackColor = System.Drawing.Color.White
        Me._Text1_6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._Text1_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text1_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_6.Location = New System.Drawing.Point(18, 28)
        Me._Text1_6.MaxLength = 0
        Me._Text1_6.Name = "_Text1_6"
        Me._Text1_6.ReadOnly = True
        Me._Text1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_6.Size = New System.Drawing.Size(59, 13)
        Me._Text1_6.TabIndex = 90
        Me._Text1_6.TabStop = False
        Me._Text1_6.Text = "Orientation"
        '
        '_frm3D_0
        '
        Me._frm3D_0.BackColor = System.Drawing.SystemColors.Control
        Me._frm3D_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._frm3D_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frm3D_0.Location = New System.Drawing.Point(_layoutOffset, 34)
        Me._frm3D_0.Name = "_frm3D_0"
        Me._frm3D_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._frm3D_0.Size = New System.Drawing.Size(189, 2)
        Me._frm3D_0.TabIndex = 89
        Me._frm3D_0.TabStop = False
        '
        '_SSTab1_TabPage1
        '
        Me._SSTab1_TabPage1.BackColor = System.Drawing.Color.White
        Me._SSTab1_TabPage1.Controls.Add(Me._Text1_11)
        Me._SSTab1_TabPage1.Controls.Add(Me._Text1_10)
        Me._SSTab1_TabPage1.Controls.Add(Me._frm3D_4)
        Me._SSTab1_TabPage1.Controls.Add(Me._Picture3_4)
        Me._SSTab1_TabPage1.Controls.Add(Me._frm3D_5)
        Me._SSTab1_TabPage1.Controls.Add(Me._Picture3_5)
        Me._SSTab1_TabPage1.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage1.Name = "_SSTab1_TabPage1"
        Me._SSTab1_TabPage1.Size = New System.Drawing.Size(415, 342)
        Me._SSTab1_TabPage1.TabIndex = 1
        Me._SSTab1_TabPage1.Text = "Margins"
        '
        '_Text1_11
        '
        Me._Text1_11.AcceptsReturn = True
        Me._Text1_11.BackColor = System.Drawing.Color.White
        Me._Text1_11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._Text1_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text1_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_11.Location = New System.Drawing.Point(18, 196)
        Me._Text1_11.MaxLength = 0
        Me._Text1_11.Name = "_Text1_11"
        Me._Text1_11.ReadOnly = True
        Me._Text1_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_11.Size = New System.Drawing.Size(75, 13)
        Me._Text1_11.TabIndex = 106
        Me._Text1_11.TabStop = False
        Me._Text1_11.Text = "Column Width"
        Me._Text1_11.Visible = False
        '
        '_Text1_10
        '
        Me._Text1_10.AcceptsReturn = True
        Me._Text1_10.BackColor = System.Drawing.Color.White
        Me._Text1_10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._Text1_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text1_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_10.Location = New System.Drawing.Point(18, 28)
        Me._Text1_10.MaxLength = 0
        Me._Text1_10.Name = "_Text1_10"
        Me._Text1_10.ReadOnly = True
        Me._Text1_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_10.Size = New System.Drawing.Size(45, 13)
        Me._Text1_10.TabIndex = 103
        Me._Text1_10.TabStop = False
        Me._Text1_10.Text = "Margins"
        '
        '_frm3D_4
        '
        Me._frm3D_4.BackColor = System.Drawing.SystemColors.Control
        Me._frm3D_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._frm3D_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frm3D_4.Location = New System.Drawing.Point(_layoutOffset, 34)
        Me._frm3D_4.Name = "_frm3D_4"
        Me._frm3D_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._frm3D_4.Size = New System.Drawing.Size(189, 2)
        Me._frm3D_4.TabIndex = 102
        Me._frm3D_4.TabStop = False
        '
        '_Picture3_4
        '
        Me._Picture3_4.BackColor = System.Drawing.Color.White
        Me._Picture3_4.Controls.Add(Me._Text1_0)
        Me._Picture3_4.Controls.Add(Me._HScroll1_0)
        Me._Picture3_4.Controls.Add(Me._HScroll1_1)
        Me._Picture3_4.Controls.Add(Me._Text1_1)
        Me._Picture3_4.Controls.Add(Me._HScroll1_2)
        Me._Picture3_4.Controls.Add(Me._Text1_2)
        Me._Picture3_4.Controls.Add(Me._HScroll1_3)
        Me._Picture3_4.Controls.Add(Me._Text1_3)
        Me._Picture3_4.Controls.Add(Me._Label1_0)
        Me._Picture3_4.Controls.Add(Me._Label1_1)
        Me._Picture3_4.Controls.Add(Me._Label1_2)
        Me._Picture3_4.Controls.Add(Me._Label1_3)
        Me._Picture3_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Picture3_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Picture3_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Picture3_4.Location = New System.Drawing.Point(42, 52)
        Me._Picture3_4.Name = "_Picture3_4"
        Me._Picture3_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Picture3_4.Size = New System.Drawing.Size(145, 127)
        Me._Picture3_4.TabIndex = 104
        '
        '_Text1_0
        '
        Me._Text1_0.AcceptsReturn = True
        Me._Text1_0.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text1_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_0.Location = New System.Drawing.Point(47, 0)
        Me._Text1_0.MaxLength = 0
        Me._Text1_0.Name = "_Text1_0"
        Me._Text1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_0.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me._Text1_0.Size = New System.Drawing.Size(36, 20)
        Me._Text1_0.TabIndex = 13
        Me._Text1_0.Tag = "1"
        Me._Text1_0.Text = "0.75"""
        Me._Text1_0.WordWrap = False
        '
        '_HScroll1_0
        '
        Me._HScroll1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._HScroll1_0.LargeChange = 1
        Me._HScroll1_0.Location = New System.Drawing.Point(93, 3)
        Me._HScroll1_0.Maximum = 40
        Me._HScroll1_0.Minimum = 5
        Me._HScroll1_0.Name = "_HScroll1_0"
        Me._HScroll1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._HScroll1_0.Size = New System.Drawing.Size(43, 16)
        Me._HScroll1_0.TabIndex = 14
        Me._HScroll1_0.Tag = "1"
        Me._HScroll1_0.Value = 5
        '
        '_HScroll1_1
        '
        Me._HScroll1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._HScroll1_1.LargeChange = 1
        Me._HScroll1_1.Location = New System.Drawing.Point(93, 37)
        Me._HScroll1_1.Maximum = 40
        Me._HScroll1_1.Minimum = 5
        Me._HScroll1_1.Name = "_HScroll1_1"
        Me._HScroll1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._HScroll1_1.Size = New System.Drawing.Size(43, 16)
        Me._HScroll1_1.TabIndex = 16
        Me._HScroll1_1.Tag = "1"
        Me._HScroll1_1.Value = 20
        '
        '_Text1_1
        '
        Me._Text1_1.AcceptsReturn = True
        Me._Text1_1.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text1_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_1.Location = New System.Drawing.Point(47, 36)
        Me._Text1_1.MaxLength = 0
        Me._Text1_1.Name = "_Text1_1"
        Me._Text1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me._Text1_1.Size = New System.Drawing.Size(36, 20)
        Me._Text1_1.TabIndex = _groupBoxSetUpper2
        Me._Text1_1.Tag = "1"
        Me._Text1_1.Text = "0.75"""
        Me._Text1_1.WordWrap = False
        '
        '_HScroll1_2
        '
        Me._HScroll1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._HScroll1_2.LargeChange = 1
        Me._HScroll1_2.Location = New System.Drawing.Point(93, 72)
        Me._HScroll1_2.Maximum = 40
        Me._HScroll1_2.Minimum = 5
        Me._HScroll1_2.Name = "_HScroll1_2"
        Me._HScroll1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._HScroll1_2.Size = New System.Drawing.Size(43, 16)
        Me._HScroll1_2.TabIndex = 18
        Me._HScroll1_2.Tag = "1"
        Me._HScroll1_2.Value = 20
        '
        '_Text1_2
        '
        Me._Text1_2.AcceptsReturn = True
        Me._Text1_2.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text1_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_2.Location = New System.Drawing.Point(47, 70)
        Me._Text1_2.MaxLength = 0
        Me._Text1_2.Name = "_Text1_2"
        Me._Text1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_2.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me._Text1_2.Size = New System.Drawing.Size(36, 20)
        Me._Text1_2.TabIndex = 17
        Me._Text1_2.Tag = "1"
        Me._Text1_2.Text = "0.75"""
        Me._Text1_2.WordWrap = False
        '
        '_HScroll1_3
        '
        Me._HScroll1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._HScroll1_3.LargeChange = 1
        Me._HScroll1_3.Location = New System.Drawing.Point(93, 107)
        Me._HScroll1_3.Maximum = 40
        Me._HScroll1_3.Minimum = 5
        Me._HScroll1_3.Name = "_HScroll1_3"
        Me._HScroll1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._HScroll1_3.Size = New System.Drawing.Size(43, 16)
        Me._HScroll1_3.TabIndex = 20
        Me._HScroll1_3.Tag = "1"
        Me._HScroll1_3.Value = 20
        '
        '_Text1_3
        '
        Me._Text1_3.AcceptsReturn = True
        Me._Text1_3.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text1_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text1_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_3.Location = New System.Drawing.Point(47, 105)
        Me._Text1_3.MaxLength = 0
        Me._Text1_3.Name = "_Text1_3"
        Me._Text1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_3.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me._Text1_3.Size = New System.Drawing.Size(36, 20)
        Me._Text1_3.TabIndex = 19
        Me._Text1_3.Tag = "1"
        Me._Text1_3.Text = "0.75"""
        Me._Text1_3.WordWrap = False
        '
        '_Label1_0
        '
        Me._Label1_0.BackColor = System.Drawing.Color.White
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_0.Location = New System.Drawing.Point(0, 3)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(44, 16)
        Me._Label1_0.TabIndex = 62
        Me._Label1_0.Text = "&Top:"
        '
        '_Label1_1
        '
        Me._Label1_1.BackColor = System.Drawing.Color.White
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_1.Location = New System.Drawing.Point(0, 38)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(52, 16)
        Me._Label1_1.TabIndex = 63
        Me._Label1_1.Text = "&Bottom:"
        '
        '_Label1_2
        '
        Me._Label1_2.BackColor = System.Drawing.Color.White
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_2.Location = New System.Drawing.Point(0, 72)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(44, 16)
        Me._Label1_2.TabIndex = 64
        Me._Label1_2.Text = "&Left:"
        '
        '_Label1_3
        '
        Me._Label1_3.BackColor = System.Drawing.Color.White
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_3.Location = New System.Drawing.Point(0, 107)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_3.Size = New System.Drawing.Size(44, 16)
        Me._Label1_3.TabIndex = 65
        Me._Label1_3.Text = "&Right:"
        '
        '_frm3D_5
        '
        Me._frm3D_5.BackColor = System.Drawing.SystemColors.Control
        Me._frm3D_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._frm3D_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frm3D_5.Location = New System.Drawing.Point(_layoutOffset, 202)
        Me._frm3D_5.Name = "_frm3D_5"
        Me._frm3D_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._frm3D_5.Size = New System.Drawing.Size(189, 2)
        Me._frm3D_5.TabIndex = 105
        Me._frm3D_5.TabStop = False
        Me._frm3D_5.Visible = False
        '
        '_Picture3_5
        '
        Me._Picture3_5.BackColor = System.Drawing.Color.White
        Me._Picture3_5.Controls.Add(Me._txtColWidth_1)
        Me._Picture3_5.Controls.Add(Me._hscColWidth_1)
        Me._Picture3_5.Controls.Add(Me._hscColWidth_0)
        Me._Picture3_5.Controls.Add(Me._txtColWidth_0)
        Me._Picture3_5.Controls.Add(Me.lblWidthLinks)
        Me._Picture3_5.Controls.Add(Me.lblWidthTitle)
        Me._Picture3_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Picture3_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Picture3_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Picture3_5.Location = New System.Drawing.Point(42, 220)
        Me._Picture3_5.Name = "_Picture3_5"
        Me._Picture3_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Picture3_5.Size = New System.Drawing.Size(147, 63)
        Me._Picture3_5.TabIndex = 107
        Me._Picture3_5.Visible = False
        '
        '_txtColWidth_1
        '
        Me._txtColWidth_1.AcceptsReturn = True
        Me._txtColWidth_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtColWidth_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtColWidth_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtColWidth_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtColWidth_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtColWidth_1.Location = New System.Drawing.Point(47, 34)
        Me._txtColWidth_1.MaxLength = 0
        Me._txtColWidth_1.Name = "_txtColWidth_1"
        Me._txtColWidth_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtColWidth_1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me._txtColWidth_1.Size = New System.Drawing.Size(36, 20)
        Me._txtColWidth_1.TabIndex = 23
        Me._txtColWidth_1.Tag = "1"
        Me._txtColWidth_1.Text = "1.0"""
        Me._txtColWidth_1.WordWrap = False
        '
        '_hscColWidth_1
        '
        Me._hscColWidth_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._hscColWidth_1.LargeChange = 1
        Me._hscColWidth_1.Location = New System.Drawing.Point(93, 36)
        Me._hscColWidth_1.Maximum = 30
        Me._hscColWidth_1.Minimum = 10
        Me._hscColWidth_1.Name = "_hscColWidth_1"
        Me._hscColWidth_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._hscColWidth_1.Size = New System.Drawing.Size(43, 16)
        Me._hscColWidth_1.TabIndex = 24
        Me._hscColWidth_1.Tag = "1"
        Me._hscColWidth_1.Value = 10
        '
        '_hscColWidth_0
        '
        Me._hscColWidth_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._hscColWidth_0.LargeChange = 1
        Me._hscColWidth_0.Location = New System.Drawing.Point(93, 3)
        Me._hscColWidth_0.Maximum = 30
        Me._hscColWidth_0.Minimum = 10
        Me._hscColWidth_0.Name = "_hscColWidth_0"
        Me._hscColWidth_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._hscColWidth_0.Size = New System.Drawing.Size(43, 16)
        Me._hscColWidth_0.TabIndex = 22
        Me._hscColWidth_0.Tag = "1"
        Me._hscColWidth_0.Value = 10
        '
        '_txtColWidth_0
        '
        Me._txtColWidth_0.AcceptsReturn = True
        Me._txtColWidth_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtColWidth_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtColWidth_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtColWidth_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtColWidth_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtColWidth_0.Location = New System.Drawing.Point(47, 0)
        Me._txtColWidth_0.MaxLength = 0
        Me._txtColWidth_0.Name = "_txtColWidth_0"
        Me._txtColWidth_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtColWidth_0.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me._txtColWidth_0.Size = New System.Drawing.Size(36, 20)
        Me._txtColWidth_0.TabIndex = _layoutOffset
        Me._txtColWidth_0.Tag = "1"
        Me._txtColWidth_0.Text = "1.0"""
        Me._txtColWidth_0.WordWrap = False
        '
        'lblWidthLinks
        '
        Me.lblWidthLinks.BackColor = System.Drawing.Color.White
        Me.lblWidthLinks.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWidthLinks.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWidthLinks.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblWidthLinks.Location = New System.Drawing.Point(0, 38)
        Me.lblWidthLinks.Name = "lblWidthLinks"
        Me.lblWidthLinks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWidthLinks.Size = New System.Drawing.Size(52, 16)
        Me.lblWidthLinks.TabIndex = 67
        Me.lblWidthLinks.Text = "Lin&ks:"
        '
        'lblWidthTitle
        '
        Me.lblWidthTitle.BackColor = System.Drawing.Color.White
        Me.lblWidthTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblWidthTitle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWidthTitle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblWidthTitle.Location = New System.Drawing.Point(0, 3)
        Me.lblWidthTitle.Name = "lblWidthTitle"
        Me.lblWidthTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblWidthTitle.Size = New System.Drawing.Size(44, 16)
        Me.lblWidthTitle.TabIndex = 66
        Me.lblWidthTitle.Text = "Title&s:"
        '
        '_SSTab1_TabPage2
        '
        Me._SSTab1_TabPage2.BackColor = System.Drawing.Color.White
        Me._SSTab1_TabPage2.Controls.Add(Me._Text1_14)
        Me._SSTab1_TabPage2.Controls.Add(Me._Text1_13)
        Me._SSTab1_TabPage2.Controls.Add(Me._frm3D_6)
        Me._SSTab1_TabPage2.Controls.Add(Me._Text1_12)
        Me._SSTab1_TabPage2.Controls.Add(Me._Picture3_6)
        Me._SSTab1_TabPage2.Controls.Add(Me._frm3D_7)
        Me._SSTab1_TabPage2.Controls.Add(Me.Picture5)
        Me._SSTab1_TabPage2.Controls.Add(Me._frm3D_8)
        Me._SSTab1_TabPage2.Controls.Add(Me.Picture6)
        Me._SSTab1_TabPage2.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage2.Name = "_SSTab1_TabPage2"
        Me._SSTab1_TabPage2.Size = New System.Drawing.Size(415, 342)
        Me._SSTab1_TabPage2.TabIndex = 2
        Me._SSTab1_TabPage2.Text = "Header/Footer"
        '
        '_Text1_14
        '
        Me._Text1_14.AcceptsReturn = True
        Me._Text1_14.BackColor = System.Drawing.Color.White
        Me._Text1_14.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._Text1_14.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text1_14.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_14.Location = New System.Drawing.Point(18, 250)
        Me._Text1_14.MaxLength = 0
        Me._Text1_14.Name = "_Text1_14"
        Me._Text1_14.ReadOnly = True
        Me._Text1_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_14.Size = New System.Drawing.Size(63, 13)
        Me._Text1_14.TabIndex = 117
        Me._Text1_14.TabStop = False
        Me._Text1_14.Text = "Justification"
        '
        '_Text1_13
        '
        Me._Text1_13.AcceptsReturn = True
        Me._Text1_13.BackColor = System.Drawing.Color.White
        Me._Text1_13.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._Text1_13.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text1_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_13.Location = New System.Drawing.Point(18, 84)
        Me._Text1_13.MaxLength = 0
        Me._Text1_13.Name = "_Text1_13"
        Me._Text1_13.ReadOnly = True
        Me._Text1_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_13.Size = New System.Drawing.Size(77, 13)
        Me._Text1_13.TabIndex = 112
        Me._Text1_13.TabStop = False
        Me._Text1_13.Text = "Header/Footer"
        '
        '_frm3D_6
        '
        Me._frm3D_6.BackColor = System.Drawing.SystemColors.Control
        Me._frm3D_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._frm3D_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frm3D_6.Location = New System.Drawing.Point(73, 34)
        Me._frm3D_6.Name = "_frm3D_6"
        Me._frm3D_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._frm3D_6.Size = New System.Drawing.Size(319, 2)
        Me._frm3D_6.TabIndex = 108
        Me._frm3D_6.TabStop = False
        '
        '_Text1_12
        '
        Me._Text1_12.AcceptsReturn = True
        Me._Text1_12.BackColor = System.Drawing.Color.White
        Me._Text1_12.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._Text1_12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text1_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_12.Location = New System.Drawing.Point(18, 28)
        Me._Text1_12.MaxLength = 0
        Me._Text1_12.Name = "_Text1_12"
        Me._Text1_12.ReadOnly = True
        Me._Text1_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_12.Size = New System.Drawing.Size(59, 13)
        Me._Text1_12.TabIndex = 109
        Me._Text1_12.TabStop = False
        Me._Text1_12.Text = "From Edge"
        '
        '_Picture3_6
        '
        Me._Picture3_6.BackColor = System.Drawing.Color.White
        Me._Picture3_6.Controls.Add(Me._HScroll1_5)
        Me._Picture3_6.Controls.Add(Me._Text1_5)
        Me._Picture3_6.Controls.Add(Me._HScroll1_4)
        Me._Picture3_6.Controls.Add(Me._Text1_4)
        Me._Picture3_6.Controls.Add(Me._Label1_5)
        Me._Picture3_6.Controls.Add(Me._Label1_4)
        Me._Picture3_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Picture3_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Picture3_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Picture3_6.Location = New System.Drawing.Point(34, 42)
        Me._Picture3_6.Name = "_Picture3_6"
        Me._Picture3_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Picture3_6.Size = New System.Drawing.Size(331, 31)
        Me._Picture3_6.TabIndex = 110
        '
        '_HScroll1_5
        '
        Me._HScroll1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._HScroll1_5.LargeChange = 1
        Me._HScroll1_5.Location = New System.Drawing.Point(265, 12)
        Me._HScroll1_5.Maximum = 20
        Me._HScroll1_5.Minimum = 2
        Me._HScroll1_5.Name = "_HScroll1_5"
        Me._HScroll1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._HScroll1_5.Size = New System.Drawing.Size(43, 16)
        Me._HScroll1_5.TabIndex = 28
        Me._HScroll1_5.Tag = "2"
        Me._HScroll1_5.Value = 5
        '
        '_Text1_5
        '
        Me._Text1_5.AcceptsReturn = True
        Me._Text1_5.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text1_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text1_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_5.Location = New System.Drawing.Point(218, 10)
        Me._Text1_5.MaxLength = 0
        Me._Text1_5.Name = "_Text1_5"
        Me._Text1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_5.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me._Text1_5.Size = New System.Drawing.Size(36, 20)
        Me._Text1_5.TabIndex = 27
        Me._Text1_5.Tag = "2"
        Me._Text1_5.Text = "0.5"""
        Me._Text1_5.WordWrap = False
        '
        '_HScroll1_4
        '
        Me._HScroll1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._HScroll1_4.LargeChange = 1
        Me._HScroll1_4.Location = New System.Drawing.Point(100, 12)
        Me._HScroll1_4.Maximum = 20
        Me._HScroll1_4.Minimum = 2
        Me._HScroll1_4.Name = "_HScroll1_4"
        Me._HScroll1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._HScroll1_4.Size = New System.Drawing.Size(43, 16)
        Me._HScroll1_4.TabIndex = 26
        Me._HScroll1_4.Tag = "2"
        Me._HScroll1_4.Value = 7
        '
        '_Text1_4
        '
        Me._Text1_4.AcceptsReturn = True
        Me._Text1_4.BackColor = System.Drawing.SystemColors.Window
        Me._Text1_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Text1_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text1_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_4.Location = New System.Drawing.Point(56, 10)
        Me._Text1_4.MaxLength = 0
        Me._Text1_4.Name = "_Text1_4"
        Me._Text1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_4.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me._Text1_4.Size = New System.Drawing.Size(36, 20)
        Me._Text1_4.TabIndex = 25
        Me._Text1_4.Tag = "2"
        Me._Text1_4.Text = "0.5"""
        Me._Text1_4.WordWrap = False
        '
        '_Label1_5
        '
        Me._Label1_5.BackColor = System.Drawing.Color.White
        Me._Label1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_5.Location = New System.Drawing.Point(177, 12)
        Me._Label1_5.Name = "_Label1_5"
        Me._Label1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_5.Size = New System.Drawing.Size(44, _groupBoxSetUpper2)
        Me._Label1_5.TabIndex = 69
        Me._Label1_5.Text = "&Footer:"
        '
        '_Label1_4
        '
        Me._Label1_4.BackColor = System.Drawing.Color.White
        Me._Label1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_4.Location = New System.Drawing.Point(10, 12)
        Me._Label1_4.Name = "_Label1_4"
        Me._Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_4.Size = New System.Drawing.Size(44, _groupBoxSetUpper2)
        Me._Label1_4.TabIndex = 68
        Me._Label1_4.Text = "&Header:"
        '
        '_frm3D_7
        '
        Me._frm3D_7.BackColor = System.Drawing.SystemColors.Control
        Me._frm3D_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._frm3D_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frm3D_7.Location = New System.Drawing.Point(73, 90)
        Me._frm3D_7.Name = "_frm3D_7"
        Me._frm3D_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._frm3D_7.Size = New System.Drawing.Size(319, 2)
        Me._frm3D_7.TabIndex = 111
        Me._frm3D_7.TabStop = False
        '
        'Picture5
        '
        Me.Picture5.BackColor = System.Drawing.Color.White
        Me.Picture5.Controls.Add(Me.txtHeader)
        Me.Picture5.Controls.Add(Me.txtFooter)
        Me.Picture5.Controls.Add(Me.picToolbar)
        Me.Picture5.Controls.Add(Me.lblActiveTool)
        Me.Picture5.Controls.Add(Me._Label1_6)
        Me.Picture5.Controls.Add(Me._Label1_7)
        Me.Picture5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture5.Location = New System.Drawing.Point(34, 106)
        Me.Picture5.Name = "Picture5"
        Me.Picture5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture5.Size = New System.Drawing.Size(358, 128)
        Me.Picture5.TabIndex = 113
        '
        'txtHeader
        '
        Me.txtHeader.AcceptsReturn = True
        Me.txtHeader.BackColor = System.Drawing.SystemColors.Window
        Me.txtHeader.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHeader.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHeader.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHeader.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHeader.Location = New System.Drawing.Point(56, 55)
        Me.txtHeader.MaxLength = 0
        Me.txtHeader.Name = "txtHeader"
        Me.txtHeader.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHeader.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtHeader.Size = New System.Drawing.Size(252, 24)
        Me.txtHeader.TabIndex = 29
        Me.txtHeader.Tag = "2"
        Me.txtHeader.WordWrap = False
        '
        'txtFooter
        '
        Me.txtFooter.AcceptsReturn = True
        Me.txtFooter.BackColor = System.Drawing.SystemColors.Window
        Me.txtFooter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFooter.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFooter.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFooter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFooter.Location = New System.Drawing.Point(56, 95)
        Me.txtFooter.MaxLength = 0
        Me.txtFooter.Name = "txtFooter"
        Me.txtFooter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFooter.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtFooter.Size = New System.Drawing.Size(252, 24)
        Me.txtFooter.TabIndex = 30
        Me.txtFooter.Tag = "2"
        Me.txtFooter.WordWrap = False
        '
        'picToolbar
        '
        Me.picToolbar.BackColor = System.Drawing.Color.White
        Me.picToolbar.BackgroundImage = CType(resources.GetObject("picToolbar.BackgroundImage"), System.Drawing.Image)
        Me.picToolbar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picToolbar.Controls.Add(Me.imgFontButton)
        Me.picToolbar.Controls.Add(Me.imgFontButtonDn)
        Me.picToolbar.Controls.Add(Me.imgFontButtonUp)
        Me.picToolbar.Controls.Add(Me.imgTotalButton)
        Me.picToolbar.Controls.Add(Me.imgTotalButtonUp)
        Me.picToolbar.Controls.Add(Me.imgTotalButtonDn)
        Me.picToolbar.Controls.Add(Me.imgTimeButton)
        Me.picToolbar.Controls.Add(Me.imgTimeButtonDn)
        Me.picToolbar.Controls.Add(Me.imgPageButton)
        Me.picToolbar.Controls.Add(Me.imgTimeButtonUp)
        Me.picToolbar.Controls.Add(Me.imgPageButtonDn)
        Me.picToolbar.Controls.Add(Me.imgFilenameButton)
        Me.picToolbar.Controls.Add(Me.imgPageButtonUp)
        Me.picToolbar.Controls.Add(Me.imgDateButton)
        Me.picToolbar.Controls.Add(Me.imgFilenameButtonDn)
        Me.picToolbar.Controls.Add(Me.imgFilenameButtonUp)
        Me.picToolbar.Controls.Add(Me.imgDateButtonUp)
        Me.picToolbar.Controls.Add(Me.imgDateButtonDn)
        Me.picToolbar.Controls.Add(Me._imgToolbarDisabled_0)
        Me.picToolbar.Controls.Add(Me._imgToolbarDisabled_1)
        Me.picToolbar.Cursor = System.Windows.Forms.Cursors.Default
        Me.picToolbar.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picToolbar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picToolbar.Location = New System.Drawing.Point(16, 3)
        Me.picToolbar.Name = "picToolbar"
        Me.picToolbar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picToolbar.Size = New System.Drawing.Size(245, 41)
        Me.picToolbar.TabIndex = 114
        '
        'imgFontButton
        '
        Me.imgFontButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgFontButton.Image = CType(resources.GetObject("imgFontButton.Image"), System.Drawing.Image)
        Me.imgFontButton.Location = New System.Drawing.Point(194, 2)
        Me.imgFontButton.Name = "imgFontButton"
        Me.imgFontButton.Size = New System.Drawing.Size(32, 32)
        Me.imgFontButton.TabIndex = 0
        Me.imgFontButton.TabStop = False
        Me.imgFontButton.Visible = False
        '
        'imgFontButtonDn
        '
        Me.imgFontButtonDn.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgFontButtonDn.Image = CType(resources.GetObject("imgFontButtonDn.Image"), System.Drawing.Image)
        Me.imgFontButtonDn.Location = New System.Drawing.Point(185, 42)
        Me.imgFontButtonDn.Name = "imgFontButtonDn"
        Me.imgFontButtonDn.Size = New System.Drawing.Size(32, 32)
        Me.imgFontButtonDn.TabIndex = 1
        Me.imgFontButtonDn.TabStop = False
        Me.imgFontButtonDn.Visible = False
        '
        'imgFontButtonUp
        '
        Me.imgFontButtonUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgFontButtonUp.Image = CType(resources.GetObject("imgFontButtonUp.Image"), System.Drawing.Image)
        Me.imgFontButtonUp.Location = New System.Drawing.Point(185, 83)
        Me.imgFontButtonUp.Name = "imgFontButtonUp"
        Me.imgFontButtonUp.Size = New System.Drawing.Size(32, 32)
        Me.imgFontButtonUp.TabIndex = 2
        Me.imgFontButtonUp.TabStop = False
        Me.imgFontButtonUp.Visible = False
        '
        'imgTotalButton
        '
        Me.imgTotalButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgTotalButton.Image = CType(resources.GetObject("imgTotalButton.Image"), System.Drawing.Image)
        Me.imgTotalButton.Location = New System.Drawing.Point(154, 2)
        Me.imgTotalButton.Name = "imgTotalButton"
        Me.imgTotalButton.Size = New System.Drawing.Size(32, 32)
        Me.imgTotalButton.TabIndex = 13
        Me.imgTotalButton.TabStop = False
        Me.imgTotalButton.Visible = False
        '
        'imgTotalButtonUp
        '
        Me.imgTotalButtonUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgTotalButtonUp.Image = CType(resources.GetObject("imgTotalButtonUp.Image"), System.Drawing.Image)
        Me.imgTotalButtonUp.Location = New System.Drawing.Point(145, 83)
        Me.imgTotalButtonUp.Name = "imgTotalButtonUp"
        Me.imgTotalButtonUp.Size = New System.Drawing.Size(32, 32)
        Me.imgTotalButtonUp.TabIndex = 3
        Me.imgTotalButtonUp.TabStop = False
        Me.imgTotalButtonUp.Visible = False
        '
        'imgTotalButtonDn
        '
        Me.imgTotalButtonDn.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgTotalButtonDn.Image = CType(resources.GetObject("imgTotalButtonDn.Image"), System.Drawing.Image)
        Me.imgTotalButtonDn.Location = New System.Drawing.Point(145, 42)
        Me.imgTotalButtonDn.Name = "imgTotalButtonDn"
        Me.imgTotalButtonDn.Size = New System.Drawing.Size(32, 32)
        Me.imgTotalButtonDn.TabIndex = 4
        Me.imgTotalButtonDn.TabStop = False
        Me.imgTotalButtonDn.Visible = False
        '
        'imgTimeButton
        '
        Me.imgTimeButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgTimeButton.Image = CType(resources.GetObject("imgTimeButton.Image"), System.Drawing.Image)
        Me.imgTimeButton.Location = New System.Drawing.Point(81, 2)
        Me.imgTimeButton.Name = "imgTimeButton"
        Me.imgTimeButton.Size = New System.Drawing.Size(32, 32)
        Me.imgTimeButton.TabIndex = 14
        Me.imgTimeButton.TabStop = False
        Me.imgTimeButton.Visible = False
        '
        'imgTimeButtonDn
        '
        Me.imgTimeButtonDn.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgTimeButtonDn.Image = CType(resources.GetObject("imgTimeButtonDn.Image"), System.Drawing.Image)
        Me.imgTimeButtonDn.Location = New System.Drawing.Point(73, 42)
        Me.imgTimeButtonDn.Name = "imgTimeButtonDn"
        Me.imgTimeButtonDn.Size = New System.Drawing.Size(32, 32)
        Me.imgTimeButtonDn.TabIndex = 5
        Me.imgTimeButtonDn.TabStop = False
        Me.imgTimeButtonDn.Visible = False
        '
        'imgPageButton
        '
        Me.imgPageButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgPageButton.Image = CType(resources.GetObject("imgPageButton.Image"), System.Drawing.Image)
        Me.imgPageButton.Location = New System.Drawing.Point(118, 2)
        Me.imgPageButton.Name = "imgPageButton"
        Me.imgPageButton.Size = New System.Drawing.Size(32, 32)
        Me.imgPageButton.TabIndex = _groupBoxSetUpper2
        Me.imgPageButton.TabStop = False
        Me.imgPageButton.Visible = False
        '
        'imgTimeButtonUp
        '
        Me.imgTimeButtonUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgTimeButtonUp.Image = CType(resources.GetObject("imgTimeButtonUp.Image"), System.Drawing.Image)
        Me.imgTimeButtonUp.Location = New System.Drawing.Point(73, 83)
        Me.imgTimeButtonUp.Name = "imgTimeButtonUp"
        Me.imgTimeButtonUp.Size = New System.Drawing.Size(32, 32)
        Me.imgTimeButtonUp.TabIndex = 6
        Me.imgTimeButtonUp.TabStop = False
        Me.imgTimeButtonUp.Visible = False
        '
        'imgPageButtonDn
        '
        Me.imgPageButtonDn.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgPageButtonDn.Image = CType(resources.GetObject("imgPageButtonDn.Image"), System.Drawing.Image)
        Me.imgPageButtonDn.Location = New System.Drawing.Point(110, 42)
        Me.imgPageButtonDn.Name = "imgPageButtonDn"
        Me.imgPageButtonDn.Size = New System.Drawing.Size(32, 32)
        Me.imgPageButtonDn.TabIndex = 7
        Me.imgPageButtonDn.TabStop = False
        Me.imgPageButtonDn.Visible = False
        '
        'imgFilenameButton
        '
        Me.imgFilenameButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgFilenameButton.Image = CType(resources.GetObject("imgFilenameButton.Image"), System.Drawing.Image)
        Me.imgFilenameButton.Location = New System.Drawing.Point(7, 2)
        Me.imgFilenameButton.Name = "imgFilenameButton"
        Me.imgFilenameButton.Size = New System.Drawing.Size(32, 32)
        Me.imgFilenameButton.TabIndex = 16
        Me.imgFilenameButton.TabStop = False
        Me.imgFilenameButton.Visible = False
        '
        'imgPageButtonUp
        '
        Me.imgPageButtonUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgPageButtonUp.Image = CType(resources.GetObject("imgPageButtonUp.Image"), System.Drawing.Image)
        Me.imgPageButtonUp.Location = New System.Drawing.Point(110, 83)
        Me.imgPageButtonUp.Name = "imgPageButtonUp"
        Me.imgPageButtonUp.Size = New System.Drawing.Size(32, 32)
        Me.imgPageButtonUp.TabIndex = 8
        Me.imgPageButtonUp.TabStop = False
        Me.imgPageButtonUp.Visible = False
        '
        'imgDateButton
        '
        Me.imgDateButton.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgDateButton.Image = CType(resources.GetObject("imgDateButton.Image"), System.Drawing.Image)
        Me.imgDateButton.Location = New System.Drawing.Point(43, 2)
        Me.imgDateButton.Name = "imgDateButton"
        Me.imgDateButton.Size = New System.Drawing.Size(32, 32)
        Me.imgDateButton.TabIndex = 17
        Me.imgDateButton.TabStop = False
        Me.imgDateButton.Visible = False
        '
        'imgFilenameButtonDn
        '
        Me.imgFilenameButtonDn.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgFilenameButtonDn.Image = CType(resources.GetObject("imgFilenameButtonDn.Image"), System.Drawing.Image)
        Me.imgFilenameButtonDn.Location = New System.Drawing.Point(-1, 42)
        Me.imgFilenameButtonDn.Name = "imgFilenameButtonDn"
        Me.imgFilenameButtonDn.Size = New System.Drawing.Size(32, 32)
        Me.imgFilenameButtonDn.TabIndex = 9
        Me.imgFilenameButtonDn.TabStop = False
        Me.imgFilenameButtonDn.Visible = False
        '
        'imgFilenameButtonUp
        '
        Me.imgFilenameButtonUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgFilenameButtonUp.Image = CType(resources.GetObject("imgFilenameButtonUp.Image"), System.Drawing.Image)
        Me.imgFilenameButtonUp.Location = New System.Drawing.Point(-1, 83)
        Me.imgFilenameButtonUp.Name = "imgFilenameButtonUp"
        Me.imgFilenameButtonUp.Size = New System.Drawing.Size(32, 32)
        Me.imgFilenameButtonUp.TabIndex = 10
        Me.imgFilenameButtonUp.TabStop = False
        Me.imgFilenameButtonUp.Visible = False
        '
        'imgDateButtonUp
        '
        Me.imgDateButtonUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgDateButtonUp.Image = CType(resources.GetObject("imgDateButtonUp.Image"), System.Drawing.Image)
        Me.imgDateButtonUp.Location = New System.Drawing.Point(35, 83)
        Me.imgDateButtonUp.Name = "imgDateButtonUp"
        Me.imgDateButtonUp.Size = New System.Drawing.Size(32, 32)
        Me.imgDateButtonUp.TabIndex = 11
        Me.imgDateButtonUp.TabStop = False
        Me.imgDateButtonUp.Visible = False
        '
        'imgDateButtonDn
        '
        Me.imgDateButtonDn.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgDateButtonDn.Image = CType(resources.GetObject("imgDateButtonDn.Image"), System.Drawing.Image)
        Me.imgDateButtonDn.Location = New System.Drawing.Point(35, 42)
        Me.imgDateButtonDn.Name = "imgDateButtonDn"
        Me.imgDateButtonDn.Size = New System.Drawing.Size(32, 32)
        Me.imgDateButtonDn.TabIndex = 12
        Me.imgDateButtonDn.TabStop = False
        Me.imgDateButtonDn.Visible = False
        '
        '_imgToolbarDisabled_0
        '
        Me._imgToolbarDisabled_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgToolbarDisabled_0.Image = CType(resources.GetObject("_imgToolbarDisabled_0.Image"), System.Drawing.Image)
        Me._imgToolbarDisabled_0.Location = New System.Drawing.Point(0, -50)
        Me._imgToolbarDisabled_0.Name = "_imgToolbarDisabled_0"
        Me._imgToolbarDisabled_0.Size = New System.Drawing.Size(154, 22)
        Me._imgToolbarDisabled_0.TabIndex = 18
        Me._imgToolbarDisabled_0.TabStop = False
        Me._imgToolbarDisabled_0.Visible = False
        '
        '_imgToolbarDisabled_1
        '
        Me._imgToolbarDisabled_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._imgToolbarDisabled_1.Image = CType(resources.GetObject("_imgToolbarDisabled_1.Image"), System.Drawing.Image)
        Me._imgToolbarDisabled_1.Location = New System.Drawing.Point(0, -50)
        Me._imgToolbarDisabled_1.Name = "_imgToolbarDisabled_1"
        Me._imgToolbarDisabled_1.Size = New System.Drawing.Size(160, 22)
        Me._imgToolbarDisabled_1.TabIndex = 19
        Me._imgToolbarDisabled_1.TabStop = False
        Me._imgToolbarDisabled_1.Visible = False
        '
        'lblActiveTool
        '
        Me.lblActiveTool.BackColor = System.Drawing.Color.White
        Me.lblActiveTool.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblActiveTool.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActiveTool.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblActiveTool.Location = New System.Drawing.Point(267, _groupBoxSetUpper2)
        Me.lblActiveTool.Name = "lblActiveTool"
        Me.lblActiveTool.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblActiveTool.Size = New System.Drawing.Size(82, 13)
        Me.lblActiveTool.TabIndex = 115
        Me.lblActiveTool.Text = "Toolbar"
        Me.lblActiveTool.Visible = False
        '
        '_Label1_6
        '
        Me._Label1_6.BackColor = System.Drawing.Color.White
        Me._Label1_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_6.Location = New System.Drawing.Point(0, 60)
        Me._Label1_6.Name = "_Label1_6"
        Me._Label1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_6.Size = New System.Drawing.Size(44, _groupBoxSetUpper2)
        Me._Label1_6.TabIndex = 70
        Me._Label1_6.Text = "&Header:"
        '
        '_Label1_7
        '
        Me._Label1_7.BackColor = System.Drawing.Color.White
        Me._Label1_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_7.Location = New System.Drawing.Point(0, 101)
        Me._Label1_7.Name = "_Label1_7"
        Me._Label1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_7.Size = New System.Drawing.Size(44, _groupBoxSetUpper2)
        Me._Label1_7.TabIndex = 71
        Me._Label1_7.Text = "&Footer:"
        '
        '_frm3D_8
        '
        Me._frm3D_8.BackColor = System.Drawing.SystemColors.Control
        Me._frm3D_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._frm3D_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frm3D_8.Location = New System.Drawing.Point(73, 256)
        Me._frm3D_8.Name = "_frm3D_8"
        Me._frm3D_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._frm3D_8.Size = New System.Drawing.Size(319, 2)
        Me._frm3D_8.TabIndex = 116
        Me._frm3D_8.TabStop = False
        '
        'Picture6
        '
        Me.Picture6.BackColor = System.Drawing.Color.White
        Me.Picture6.Controls.Add(Me._Picture1_0)
        Me.Picture6.Controls.Add(Me._Picture1_1)
        Me.Picture6.Controls.Add(Me._Label1_8)
        Me.Picture6.Controls.Add(Me._Label1_9)
        Me.Picture6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture6.Location = New System.Drawing.Point(34, 276)
        Me.Picture6.Name = "Picture6"
        Me.Picture6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture6.Size = New System.Drawing.Size(343, 58)
        Me.Picture6.TabIndex = 118
        '
        '_Picture1_0
        '
        Me._Picture1_0.BackColor = System.Drawing.Color.White
        Me._Picture1_0.Controls.Add(Me._JustFooter_2)
        Me._Picture1_0.Controls.Add(Me._JustFooter_1)
        Me._Picture1_0.Controls.Add(Me._JustFooter_0)
        Me._Picture1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Picture1_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Picture1_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Picture1_0.Location = New System.Drawing.Point(57, 27)
        Me._Picture1_0.Name = "_Picture1_0"
        Me._Picture1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Picture1_0.Size = New System.Drawing.Size(245, 22)
        Me._Picture1_0.TabIndex = 120
        '
        '_JustFooter_2
        '
        Me._JustFooter_2.BackColor = System.Drawing.Color.White
        Me._JustFooter_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._JustFooter_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._JustFooter_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._JustFooter_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._JustFooter_2.Location = New System.Drawing.Point(171, 1)
        Me._JustFooter_2.Name = "_JustFooter_2"
        Me._JustFooter_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JustFooter_2.Size = New System.Drawing.Size(65, 18)
        Me._JustFooter_2.TabIndex = 36
        Me._JustFooter_2.TabStop = True
        Me._JustFooter_2.Tag = "2"
        Me._JustFooter_2.Text = "Right"
        Me._JustFooter_2.UseVisualStyleBackColor = False
        '
        '_JustFooter_1
        '
        Me._JustFooter_1.BackColor = System.Drawing.Color.White
        Me._JustFooter_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._JustFooter_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._JustFooter_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._JustFooter_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._JustFooter_1.Location = New System.Drawing.Point(85, 1)
        Me._JustFooter_1.Name = "_JustFooter_1"
        Me._JustFooter_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JustFooter_1.Size = New System.Drawing.Size(65, 18)
        Me._JustFooter_1.TabIndex = 35
        Me._JustFooter_1.TabStop = True
        Me._JustFooter_1.Tag = "2"
        Me._JustFooter_1.Text = "Center"
        Me._JustFooter_1.UseVisualStyleBackColor = False
        '
        '_JustFooter_0
        '
        Me._JustFooter_0.BackColor = System.Drawing.Color.White
        Me._JustFooter_0.Checked = True
        Me._JustFooter_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._JustFooter_0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._JustFooter_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._JustFooter_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._JustFooter_0.Location = New System.Drawing.Point(4, 1)
        Me._JustFooter_0.Name = "_JustFooter_0"
        Me._JustFooter_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JustFooter_0.Size = New System.Drawing.Size(65, 18)
        Me._JustFooter_0.TabIndex = 34
        Me._JustFooter_0.TabStop = True
        Me._JustFooter_0.Tag = "2"
        Me._JustFooter_0.Text = "Left"
        Me._JustFooter_0.UseVisualStyleBackColor = False
        '
        '_Picture1_1
        '
        Me._Picture1_1.BackColor = System.Drawing.Color.White
        Me._Picture1_1.Controls.Add(Me._JustHeader_2)
        Me._Picture1_1.Controls.Add(Me._JustHeader_1)
        Me._Picture1_1.Controls.Add(Me._JustHeader_0)
        Me._Picture1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Picture1_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Picture1_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Picture1_1.Location = New System.Drawing.Point(57, 0)
        Me._Picture1_1.Name = "_Picture1_1"
        Me._Picture1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Picture1_1.Size = New System.Drawing.Size(245, 22)
        Me._Picture1_1.TabIndex = 119
        '
        '_JustHeader_2
        '
        Me._JustHeader_2.BackColor = System.Drawing.Color.White
        Me._JustHeader_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._JustHeader_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._JustHeader_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._JustHeader_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._JustHeader_2.Location = New System.Drawing.Point(171, 1)
        Me._JustHeader_2.Name = "_JustHeader_2"
        Me._JustHeader_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JustHeader_2.Size = New System.Drawing.Size(65, 18)
        Me._JustHeader_2.TabIndex = 33
        Me._JustHeader_2.TabStop = True
        Me._JustHeader_2.Tag = "2"
        Me._JustHeader_2.Text = "Right"
        Me._JustHeader_2.UseVisualStyleBackColor = False
        '
        '_JustHeader_1
        '
        Me._JustHeader_1.BackColor = System.Drawing.Color.White
        Me._JustHeader_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._JustHeader_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._JustHeader_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._JustHeader_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._JustHeader_1.Location = New System.Drawing.Point(85, 1)
        Me._JustHeader_1.Name = "_JustHeader_1"
        Me._JustHeader_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JustHeader_1.Size = New System.Drawing.Size(65, 18)
        Me._JustHeader_1.TabIndex = 32
        Me._JustHeader_1.TabStop = True
        Me._JustHeader_1.Tag = "2"
        Me._JustHeader_1.Text = "Center"
        Me._JustHeader_1.UseVisualStyleBackColor = False
        '
        '_JustHeader_0
        '
        Me._JustHeader_0.BackColor = System.Drawing.Color.White
        Me._JustHeader_0.Checked = True
        Me._JustHeader_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._JustHeader_0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._JustHeader_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._JustHeader_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._JustHeader_0.Location = New System.Drawing.Point(4, 1)
        Me._JustHeader_0.Name = "_JustHeader_0"
        Me._JustHeader_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._JustHeader_0.Size = New System.Drawing.Size(65, 18)
        Me._JustHeader_0.TabIndex = 31
        Me._JustHeader_0.TabStop = True
        Me._JustHeader_0.Tag = "2"
        Me._JustHeader_0.Text = "Left"
        Me._JustHeader_0.UseVisualStyleBackColor = False
        '
        '_Label1_8
        '
        Me._Label1_8.BackColor = System.Drawing.Color.White
        Me._Label1_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_8.Location = New System.Drawing.Point(0, 27)
        Me._Label1_8.Name = "_Label1_8"
        Me._Label1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_8.Size = New System.Drawing.Size(44, _groupBoxSetUpper2)
        Me._Label1_8.TabIndex = 73
        Me._Label1_8.Text = "&Footer:"
        '
        '_Label1_9
        '
        Me._Label1_9.BackColor = System.Drawing.Color.White
        Me._Label1_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_9.Location = New System.Drawing.Point(1, 1)
        Me._Label1_9.Name = "_Label1_9"
        Me._Label1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_9.Size = New System.Drawing.Size(44, 16)
        Me._Label1_9.TabIndex = 72
        Me._Label1_9.Text = "&Header:"
        '
        '_SSTab1_TabPage3
        '
        Me._SSTab1_TabPage3.BackColor = System.Drawing.Color.White
        Me._SSTab1_TabPage3.Controls.Add(Me.cmdColumnFont)
        Me._SSTab1_TabPage3.Controls.Add(Me.cmdFootnoteFont)
        Me._SSTab1_TabPage3.Controls.Add(Me.Picture7)
        Me._SSTab1_TabPage3.Controls.Add(Me.frmBlockPreview)
        Me._SSTab1_TabPage3.Controls.Add(Me._Text1_16)
        Me._SSTab1_TabPage3.Controls.Add(Me.TextGroup)
        Me._SSTab1_TabPage3.Controls.Add(Me._Text1_15)
        Me._SSTab1_TabPage3.Controls.Add(Me.FootnoteGroup)
        Me._SSTab1_TabPage3.Controls.Add(Me.cmdTextFont)
        Me._SSTab1_TabPage3.Controls.Add(Me.cmdTitleFont)
        Me._SSTab1_TabPage3.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage3.Name = "_SSTab1_TabPage3"
        Me._SSTab1_TabPage3.Size = New System.Drawing.Size(415, 342)
        Me._SSTab1_TabPage3.TabIndex = 3
        Me._SSTab1_TabPage3.Text = "Font Overrides"
        '
        'cmdColumnFont
        '
        Me.cmdColumnFont.BackColor = System.Drawing.SystemColors.Control
        Me.cmdColumnFont.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdColumnFont.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdColumnFont.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdColumnFont.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdColumnFont.Location = New System.Drawing.Point(319, 304)
        Me.cmdColumnFont.Name = "cmdColumnFont"
        Me.cmdColumnFont.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdColumnFont.Size = New System.Drawing.Size(84, 25)
        Me.cmdColumnFont.TabIndex = 39
        Me.cmdColumnFont.Tag = "3"
        Me.cmdColumnFont.Text = "&Column Font"
        Me.cmdColumnFont.UseVisualStyleBackColor = False
        '
        'cmdFootnoteFont
        '
        Me.cmdFootnoteFont.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFootnoteFont.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdFootnoteFont.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdFootnoteFont.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFootnoteFont.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFootnoteFont.Location = New System.Drawing.Point(319, 274)
        Me.cmdFootnoteFont.Name = "cmdFootnoteFont"
        Me.cmdFootnoteFont.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFootnoteFont.Size = New System.Drawing.Size(84, 25)
        Me.cmdFootnoteFont.TabIndex = 150
        Me.cmdFootnoteFont.Tag = "3"
        Me.cmdFootnoteFont.Text = "&Footnote Font"
        Me.cmdFootnoteFont.UseVisualStyleBackColor = False
        '
        'Picture7
        '
        Me.Picture7.BackColor = System.Drawing.Color.White
        Me.Picture7.Controls.Add(Me.LblFootnote)
        Me.Picture7.Controls.Add(Me.LblText)
        Me.Picture7.Controls.Add(Me.LblTitle)
        Me.Picture7.Controls.Add(Me.lblColumn)
        Me.Picture7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture7.Location = New System.Drawing.Point(30, 214)
        Me.Picture7.Name = "Picture7"
        Me.Picture7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture7.Size = New System.Drawing.Size(285, 115)
        Me.Picture7.TabIndex = 129
        '
        'LblFootnote
        '
        Me.LblFootnote.BackColor = System.Drawing.Color.White
        Me.LblFootnote.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblFootnote.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblFootnote.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LblFootnote.Location = New System.Drawing.Point(0, 66)
        Me.LblFootnote.Name = "LblFootnote"
        Me.LblFootnote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblFootnote.Size = New System.Drawing.Size(289, 13)
        Me.LblFootnote.TabIndex = 149
        Me.LblFootnote.Text = "Footnote Font: Arial , 12 pt"
        '
        'LblText
        '
        Me.LblText.BackColor = System.Drawing.Color.White
        Me.LblText.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblText.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LblText.Location = New System.Drawing.Point(0, 36)
        Me.LblText.Name = "LblText"
        Me.LblText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblText.Size = New System.Drawing.Size(289, 13)
        Me.LblText.TabIndex = 132
        Me.LblText.Text = "Text Font: Arial , 12 pt"
        '
        'LblTitle
        '
        Me.LblTitle.BackColor = System.Drawing.Color.White
        Me.LblTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblTitle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTitle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LblTitle.Location = New System.Drawing.Point(0, 6)
        Me.LblTitle.Name = "LblTitle"
        Me.LblTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblTitle.Size = New System.Drawing.Size(289, 13)
        Me.LblTitle.TabIndex = 131
        Me.LblTitle.Text = "Title Font: Arial, 12 pt"
        '
        'lblColumn
        '
        Me.lblColumn.BackColor = System.Drawing.Color.White
        Me.lblColumn.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblColumn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColumn.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblColumn.Location = New System.Drawing.Point(0, 96)
        Me.lblColumn.Name = "lblColumn"
        Me.lblColumn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblColumn.Size = New System.Drawing.Size(289, 13)
        Me.lblColumn.TabIndex = 130
        Me.lblColumn.Text = "Column Font: Arial, 12 pt"
        '
        'frmBlockPreview
        '
        Me.frmBlockPreview.BackColor = System.Drawing.Color.White
        Me.frmBlockPreview.Controls.Add(Me.lblBlockTitle)
        Me.frmBlockPreview.Controls.Add(Me.lblBlockColumn)
        Me.frmBlockPreview.Controls.Add(Me.shpColumn)
        Me.frmBlockPreview.Controls.Add(Me.Label5)
        Me.frmBlockPreview.Controls.Add(Me._Shape1_2)
        Me.frmBlockPreview.Cursor = System.Windows.Forms.Cursors.Default
        Me.frmBlockPreview.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmBlockPreview.ForeColor = System.Drawing.SystemColors.WindowText
        Me.frmBlockPreview.Location = New System.Drawing.Point(58, 48)
        Me.frmBlockPreview.Name = "frmBlockPreview"
        Me.frmBlockPreview.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmBlockPreview.Size = New System.Drawing.Size(323, 129)
        Me.frmBlockPreview.TabIndex = 125
        Me.frmBlockPreview.TabStop = True
        '
        'lblBlockTitle
        '
        Me.lblBlockTitle.BackColor = System.Drawing.Color.White
        Me.lblBlockTitle.Controls.Add(Me.lblFootnoteText)
        Me.lblBlockTitle.Controls.Add(Me.lblBlockText)
        Me.lblBlockTitle.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBlockTitle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblBlockTitle.Location = New System.Drawing.Point(109, 26)
        Me.lblBlockTitle.Name = "lblBlockTitle"
        Me.lblBlockTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBlockTitle.Size = New System.Drawing.Size(102, 85)
        Me.lblBlockTitle.TabIndex = 126
        Me.lblBlockTitle.TabStop = False
        Me.lblBlockTitle.Text = "Block 1"
        '
        'lblFootnoteText
        '
        Me.lblFootnoteText.BackColor = System.Drawing.SystemColors.Window
        Me.lblFootnoteText.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFootnoteText.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFootnoteText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblFootnoteText.Location = New System.Drawing.Point(6, 56)
        Me.lblFootnoteText.Name = "lblFootnoteText"
        Me.lblFootnoteText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFootnoteText.Size = New System.Drawing.Size(85, 24)
        Me.lblFootnoteText.TabIndex = 151
        Me.lblFootnoteText.Text = "Anderson, Martin; 1960; 'The Time of Man', Painter Hall"
        '
        'lblBlockText
        '
        Me.lblBlockText.BackColor = System.Drawing.SystemColors.Window
        Me.lblBlockText.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBlockText.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBlockText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblBlockText.Location = New System.Drawing.Point(6, 18)
        Me.lblBlockText.Name = "lblBlockText"
        Me.lblBlockText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBlockText.Size = New System.Drawing.Size(85, 34)
        Me.lblBlockText.TabIndex = 127
        Me.lblBlockText.Text = "Jake was born in Austin, Texas in 1941 during the greatest drought."
        '
        'lblBlockColumn
        '
        Me.lblBlockColumn.BackColor = System.Drawing.Color.White
        Me.lblBlockColumn.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBlockColumn.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBlockColumn.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblBlockColumn.Location = New System.Drawing.Point(118, 6)
        Me.lblBlockColumn.Name = "lblBlockColumn"
        Me.lblBlockColumn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBlockColumn.Size = New System.Drawing.Size(87, 17)
        Me.lblBlockColumn.TabIndex = 148
        Me.lblBlockColumn.Text = "Column"
        Me.lblBlockColumn.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'shpColumn
        '
        Me.shpColumn.BackColor = System.Drawing.Color.White
        Me.shpColumn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.shpColumn.Location = New System.Drawing.Point(88, 14)
        Me.shpColumn.Name = "shpColumn"
        Me.shpColumn.Size = New System.Drawing.Size(147, 107)
        Me.shpColumn.TabIndex = 149
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(105, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(112, 19)
        Me.Label5.TabIndex = 128
        Me.Label5.Text = "Column 1"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Shape1_2
        '
        Me._Shape1_2.BackColor = System.Drawing.SystemColors.Window
        Me._Shape1_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._Shape1_2.Location = New System.Drawing.Point(0, 2)
        Me._Shape1_2.Name = "_Shape1_2"
        Me._Shape1_2.Size = New System.Drawing.Size(304, 123)
        Me._Shape1_2.TabIndex = 150
        '
        '_Text1_16
        '
        Me._Text1_16.AcceptsReturn = True
        Me._Text1_16.BackColor = System.Drawing.Color.White
        Me._Text1_16.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._Text1_16.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text1_16.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_16.Location = New System.Drawing.Point(18, 191)
        Me._Text1_16.MaxLength = 0
        Me._Text1_16.Name = "_Text1_16"
        Me._Text1_16.ReadOnly = True
        Me._Text1_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_16.Size = New System.Drawing.Size(61, 13)
        Me._Text1_16.TabIndex = 124
        Me._Text1_16.TabStop = False
        Me._Text1_16.Text = "Description"
        '
        'TextGroup
        '
        Me.TextGroup.BackColor = System.Drawing.Color.White
        Me.TextGroup.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextGroup.Location = New System.Drawing.Point(_layoutOffset, 197)
        Me.TextGroup.Name = "_frm3D_10"
        Me.TextGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextGroup.Size = New System.Drawing.Size(385, 2)
        Me.TextGroup.TabIndex = 123
        Me.TextGroup.TabStop = False
        '
        '_Text1_15
        '
        Me._Text1_15.AcceptsReturn = True
        Me._Text1_15.BackColor = System.Drawing.Color.White
        Me._Text1_15.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._Text1_15.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text1_15.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_15.Location = New System.Drawing.Point(18, 28)
        Me._Text1_15.MaxLength = 0
        Me._Text1_15.Name = "_Text1_15"
        Me._Text1_15.ReadOnly = True
        Me._Text1_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_15.Size = New System.Drawing.Size(77, 13)
        Me._Text1_15.TabIndex = 122
        Me._Text1_15.TabStop = False
        Me._Text1_15.Text = "Block Preview"
        '
        'FootnoteGroup
        '
        Me.FootnoteGroup.BackColor = System.Drawing.Color.White
        Me.FootnoteGroup.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FootnoteGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FootnoteGroup.Location = New System.Drawing.Point(_layoutOffset, 34)
        Me.FootnoteGroup.Name = "_frm3D_9"
        Me.FootnoteGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FootnoteGroup.Size = New System.Drawing.Size(385, 2)
        Me.FootnoteGroup.TabIndex = 121
        Me.FootnoteGroup.TabStop = False
        '
        'cmdTextFont
        '
        Me.cmdTextFont.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTextFont.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTextFont.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdTextFont.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTextFont.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTextFont.Location = New System.Drawing.Point(319, 244)
        Me.cmdTextFont.Name = "cmdTextFont"
        Me.cmdTextFont.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTextFont.Size = New System.Drawing.Size(84, 25)
        Me.cmdTextFont.TabIndex = 37
        Me.cmdTextFont.Tag = "3"
        Me.cmdTextFont.Text = "&Text Font"
        Me.cmdTextFont.UseVisualStyleBackColor = False
        '
        'cmdTitleFont
        '
        Me.cmdTitleFont.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTitleFont.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTitleFont.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdTitleFont.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTitleFont.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTitleFont.Location = New System.Drawing.Point(319, 214)
        Me.cmdTitleFont.Name = "cmdTitleFont"
        Me.cmdTitleFont.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTitleFont.Size = New System.Drawing.Size(84, 25)
        Me.cmdTitleFont.TabIndex = 38
        Me.cmdTitleFont.Tag = "3"
        Me.cmdTitleFont.Text = "Tit&le Font"
        Me.cmdTitleFont.UseVisualStyleBackColor = False
        '
        '_SSTab1_TabPage4
        '
        Me._SSTab1_TabPage4.BackColor = System.Drawing.Color.White
        Me._SSTab1_TabPage4.Controls.Add(Me._chkIndexCard_7)
        Me._SSTab1_TabPage4.Controls.Add(Me.pnlMoreIndexCardOptions)
        Me._SSTab1_TabPage4.Controls.Add(Me._Text1_18)
        Me._SSTab1_TabPage4.Controls.Add(Me._Text1_17)
        Me._SSTab1_TabPage4.Controls.Add(Me._Text1_21)
        Me._SSTab1_TabPage4.Controls.Add(Me.frmIndexCard)
        Me._SSTab1_TabPage4.Controls.Add(Me._Picture3_7)
        Me._SSTab1_TabPage4.Controls.Add(Me.IndexMarginGroup)
        Me._SSTab1_TabPage4.Controls.Add(Me._Picture3_8)
        Me._SSTab1_TabPage4.Controls.Add(Me.ColumnGroup)
        Me._SSTab1_TabPage4.Controls.Add(Me.Picture8)
        Me._SSTab1_TabPage4.Controls.Add(Me.TitleGroup)
        Me._SSTab1_TabPage4.Location = New System.Drawing.Point(4, 22)
        Me._SSTab1_TabPage4.Name = "_SSTab1_TabPage4"
        Me._SSTab1_TabPage4.Size = New System.Drawing.Size(415, 342)
        Me._SSTab1_TabPage4.TabIndex = 4
        Me._SSTab1_TabPage4.Text = "Index Card"
        '
        '_chkIndexCard_7
        '
        Me._chkIndexCard_7.BackColor = System.Drawing.Color.White
        Me._chkIndexCard_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkIndexCard_7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chkIndexCard_7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkIndexCard_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkIndexCard_7.Location = New System.Drawing.Point(256, 295)
        Me._chkIndexCard_7.Name = "_chkIndexCard_7"
        Me._chkIndexCard_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkIndexCard_7.Size = New System.Drawing.Size(150, 17)
        Me._chkIndexCard_7.TabIndex = 54
        Me._chkIndexCard_7.Tag = "4"
        Me._chkIndexCard_7.Text = "Shrink block text to fit"
        Me._chkIndexCard_7.UseVisualStyleBackColor = False
        '
        'pnlMoreIndexCardOptions
        '
        Me.pnlMoreIndexCardOptions.BackColor = System.Drawing.Color.White
        Me.pnlMoreIndexCardOptions.Controls.Add(Me.lblMoreOptions)
        Me.pnlMoreIndexCardOptions.Controls.Add(Me.opt1BlocksPerPage)
        Me.pnlMoreIndexCardOptions.Controls.Add(Me.opt3BlocksPerPage)
        Me.pnlMoreIndexCardOptions.Location = New System.Drawing.Point(216, 196)
        Me.pnlMoreIndexCardOptions.Name = "pnlMoreIndexCardOptions"
        Me.pnlMoreIndexCardOptions.Size = New System.Drawing.Size(196, 93)
        Me.pnlMoreIndexCardOptions.TabIndex = 142
        '
        'lblMoreOptions
        '
        Me.lblMoreOptions.AutoSize = True
        Me.lblMoreOptions.Location = New System.Drawing.Point(39, 16)
        Me.lblMoreOptions.Name = "lblMoreOptions"
        Me.lblMoreOptions.Size = New System.Drawing.Size(95, 14)
        Me.lblMoreOptions.TabIndex = 4
        Me.lblMoreOptions.Text = "Index Card Layout"
        '
        'opt1BlocksPerPage
        '
        Me.opt1BlocksPerPage.AutoSize = True
        Me.opt1BlocksPerPage.Checked = True
        Me.opt1BlocksPerPage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.opt1BlocksPerPage.Location = New System.Drawing.Point(42, 39)
        Me.opt1BlocksPerPage.Name = "opt1BlocksPerPage"
        Me.opt1BlocksPerPage.Size = New System.Drawing.Size(111, 18)
        Me.opt1BlocksPerPage.TabIndex = 1
        Me.opt1BlocksPerPage.TabStop = True
        Me.opt1BlocksPerPage.Text = "1 Blocks Per Page"
        Me.opt1BlocksPerPage.UseVisualStyleBackColor = True
        '
        'opt3BlocksPerPage
        '
        Me.opt3BlocksPerPage.AutoSize = True
        Me.opt3BlocksPerPage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.opt3BlocksPerPage.Location = New System.Drawing.Point(42, 63)
        Me.opt3BlocksPerPage.Name = "opt3BlocksPerPage"
        Me.opt3BlocksPerPage.Size = New System.Drawing.Size(111, 18)
        Me.opt3BlocksPerPage.TabIndex = 0
        Me.opt3BlocksPerPage.Text = "3 Blocks Per page"
        Me.opt3BlocksPerPage.UseVisualStyleBackColor = True
        '
        '_Text1_18
        '
        Me._Text1_18.AcceptsReturn = True
        Me._Text1_18.BackColor = System.Drawing.Color.White
        Me._Text1_18.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._Text1_18.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text1_18.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_18.Location = New System.Drawing.Point(232, 196)
        Me._Text1_18.MaxLength = 0
        Me._Text1_18.Name = "_Text1_18"
        Me._Text1_18.ReadOnly = True
        Me._Text1_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_18.Size = New System.Drawing.Size(45, 13)
        Me._Text1_18.TabIndex = 141
        Me._Text1_18.TabStop = False
        Me._Text1_18.Text = "Scaling:"
        Me._Text1_18.Visible = False
        '
        '_Text1_17
        '
        Me._Text1_17.AcceptsReturn = True
        Me._Text1_17.BackColor = System.Drawing.Color.White
        Me._Text1_17.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._Text1_17.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text1_17.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_17.Location = New System.Drawing.Point(18, 176)
        Me._Text1_17.MaxLength = 0
        Me._Text1_17.Name = "_Text1_17"
        Me._Text1_17.ReadOnly = True
        Me._Text1_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_17.Size = New System.Drawing.Size(59, 13)
        Me._Text1_17.TabIndex = 138
        Me._Text1_17.TabStop = False
        Me._Text1_17.Text = "Print Items"
        '
        '_Text1_21
        '
        Me._Text1_21.AcceptsReturn = True
        Me._Text1_21.BackColor = System.Drawing.Color.White
        Me._Text1_21.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._Text1_21.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1_21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text1_21.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1_21.Location = New System.Drawing.Point(18, 28)
        Me._Text1_21.MaxLength = 0
        Me._Text1_21.Name = "_Text1_21"
        Me._Text1_21.ReadOnly = True
        Me._Text1_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1_21.Size = New System.Drawing.Size(99, 13)
        Me._Text1_21.TabIndex = 135
        Me._Text1_21.TabStop = False
        Me._Text1_21.Text = "Index Card Margins"
        '
        'frmIndexCard
        '
        Me.frmIndexCard.BackColor = System.Drawing.Color.White
        Me.frmIndexCard.Controls.Add(Me.picIndexCard)
        Me.frmIndexCard.Controls.Add(Me.shpIndexCard)
        Me.frmIndexCard.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmIndexCard.ForeColor = System.Drawing.SystemColors.WindowText
        Me.frmIndexCard.Location = New System.Drawing.Point(234, 28)
        Me.frmIndexCard.Name = "frmIndexCard"
        Me.frmIndexCard.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmIndexCard.Size = New System.Drawing.Size(161, 156)
        Me.frmIndexCard.TabIndex = 79
        Me.frmIndexCard.TabStop = False
        Me.frmIndexCard.Text = "Index Card Print"
        '
        'picIndexCard
        '
        Me.picIndexCard.BackColor = System.Drawing.Color.White
        Me.picIndexCard.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picIndexCard.Controls.Add(Me._lblIndexCard_0)
        Me.picIndexCard.Controls.Add(Me._lblIndexCard_4)
        Me.picIndexCard.Controls.Add(Me._lblIndexCard_1)
        Me.picIndexCard.Controls.Add(Me._lblIndexCard_3)
        Me.picIndexCard.Controls.Add(Me._lblIndexCard_2)
        Me.picIndexCard.Controls.Add(Me._lblIndexCard_5)
        Me.picIndexCard.Cursor = System.Windows.Forms.Cursors.Default
        Me.picIndexCard.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picIndexCard.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picIndexCard.Location = New System.Drawing.Point(16, 32)
        Me.picIndexCard.Name = "picIndexCard"
        Me.picIndexCard.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picIndexCard.Size = New System.Drawing.Size(129, 97)
        Me.picIndexCard.TabIndex = 80
        '
        '_lblIndexCard_0
        '
        Me._lblIndexCard_0.BackColor = System.Drawing.SystemColors.Window
        Me._lblIndexCard_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIndexCard_0.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIndexCard_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblIndexCard_0.Location = New System.Drawing.Point(1, 1)
        Me._lblIndexCard_0.Name = "_lblIndexCard_0"
        Me._lblIndexCard_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIndexCard_0.Size = New System.Drawing.Size(125, 9)
        Me._lblIndexCard_0.TabIndex = 86
        Me._lblIndexCard_0.Text = "Header"
        '
        '_lblIndexCard_4
        '
        Me._lblIndexCard_4.BackColor = System.Drawing.SystemColors.Window
        Me._lblIndexCard_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIndexCard_4.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIndexCard_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblIndexCard_4.Location = New System.Drawing.Point(1, 72)
        Me._lblIndexCard_4.Name = "_lblIndexCard_4"
        Me._lblIndexCard_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIndexCard_4.Size = New System.Drawing.Size(125, 9)
        Me._lblIndexCard_4.TabIndex = 85
        Me._lblIndexCard_4.Text = "Linked To: Block 2, Block 7"
        '
        '_lblIndexCard_1
        '
        Me._lblIndexCard_1.BackColor = System.Drawing.SystemColors.Window
        Me._lblIndexCard_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIndexCard_1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIndexCard_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblIndexCard_1.Location = New System.Drawing.Point(1, 10)
        Me._lblIndexCard_1.Name = "_lblIndexCard_1"
        Me._lblIndexCard_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIndexCard_1.Size = New System.Drawing.Size(125, 9)
        Me._lblIndexCard_1.TabIndex = 84
        Me._lblIndexCard_1.Text = "Column 1"
        '
        '_lblIndexCard_3
        '
        Me._lblIndexCard_3.BackColor = System.Drawing.SystemColors.Window
        Me._lblIndexCard_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIndexCard_3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIndexCard_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblIndexCard_3.Location = New System.Drawing.Point(1, 33)
        Me._lblIndexCard_3.Name = "_lblIndexCard_3"
        Me._lblIndexCard_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIndexCard_3.Size = New System.Drawing.Size(125, 38)
        Me._lblIndexCard_3.TabIndex = 83
        Me._lblIndexCard_3.Text = "Jake goes to the window and looks outside.  The man in the green hat is there."
        '
        '_lblIndexCard_2
        '
        Me._lblIndexCard_2.BackColor = System.Drawing.SystemColors.Window
        Me._lblIndexCard_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIndexCard_2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIndexCard_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblIndexCard_2.Location = New System.Drawing.Point(1, _layoutOffset)
        Me._lblIndexCard_2.Name = "_lblIndexCard_2"
        Me._lblIndexCard_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIndexCard_2.Size = New System.Drawing.Size(125, 9)
        Me._lblIndexCard_2.TabIndex = 82
        Me._lblIndexCard_2.Text = "Block 1"
        '
        '_lblIndexCard_5
        '
        Me._lblIndexCard_5.BackColor = System.Drawing.SystemColors.Window
        Me._lblIndexCard_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblIndexCard_5.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblIndexCard_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._lblIndexCard_5.Location = New System.Drawing.Point(1, 84)
        Me._lblIndexCard_5.Name = "_lblIndexCard_5"
        Me._lblIndexCard_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblIndexCard_5.Size = New System.Drawing.Size(125, 9)
        Me._lblIndexCard_5.TabIndex = 81
        Me._lblIndexCard_5.Text = "Footer"
        Me._lblIndexCard_5.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'shpIndexCard
        '
        Me.shpIndexCard.BackColor = System.Drawing.Color.Black
        Me.shpIndexCard.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.shpIndexCard.Location = New System.Drawing.Point(18, 34)
        Me.shpIndexCard.Name = "shpIndexCard"
        Me.shpIndexCard.Size = New System.Drawing.Size(129, 97)
        Me.shpIndexCard.TabIndex = 81
        '
        '_Picture3_7
        '
        Me._Picture3_7.BackColor = System.Drawing.Color.White
        Me._Picture3_7.Controls.Add(Me._txtIndexMargin_3)
        Me._Picture3_7.Controls.Add(Me._scrIndexMargin_3)
        Me._Picture3_7.Controls.Add(Me._txtIndexMargin_2)
        Me._Picture3_7.Controls.Add(Me._scrIndexMargin_2)
        Me._Picture3_7.Controls.Add(Me._txtIndexMargin_1)
        Me._Picture3_7.Controls.Add(Me._scrIndexMargin_1)
        Me._Picture3_7.Controls.Add(Me._scrIndexMargin_0)
        Me._Picture3_7.Controls.Add(Me._txtIndexMargin_0)
        Me._Picture3_7.Controls.Add(Me._Label1_10)
        Me._Picture3_7.Controls.Add(Me._Label1_11)
        Me._Picture3_7.Controls.Add(Me._Label1_12)
        Me._Picture3_7.Controls.Add(Me._Label1_13)
        Me._Picture3_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Picture3_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Picture3_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Picture3_7.Location = New System.Drawing.Point(42, 52)
        Me._Picture3_7.Name = "_Picture3_7"
        Me._Picture3_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Picture3_7.Size = New System.Drawing.Size(145, 107)
        Me._Picture3_7.TabIndex = 133
        '
        '_txtIndexMargin_3
        '
        Me._txtIndexMargin_3.AcceptsReturn = True
        Me._txtIndexMargin_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtIndexMargin_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtIndexMargin_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtIndexMargin_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtIndexMargin_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtIndexMargin_3.Location = New System.Drawing.Point(47, 81)
        Me._txtIndexMargin_3.MaxLength = 0
        Me._txtIndexMargin_3.Name = "_txtIndexMargin_3"
        Me._txtIndexMargin_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtIndexMargin_3.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me._txtIndexMargin_3.Size = New System.Drawing.Size(36, 20)
        Me._txtIndexMargin_3.TabIndex = 46
        Me._txtIndexMargin_3.Tag = "4"
        Me._txtIndexMargin_3.Text = "0.25"""
        Me._txtIndexMargin_3.WordWrap = False
        '
        '_scrIndexMargin_3
        '
        Me._scrIndexMargin_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._scrIndexMargin_3.LargeChange = 1
        Me._scrIndexMargin_3.Location = New System.Drawing.Point(93, 83)
        Me._scrIndexMargin_3.Maximum = 40
        Me._scrIndexMargin_3.Name = "_scrIndexMargin_3"
        Me._scrIndexMargin_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._scrIndexMargin_3.Size = New System.Drawing.Size(43, 16)
        Me._scrIndexMargin_3.TabIndex = 47
        Me._scrIndexMargin_3.Tag = "4"
        Me._scrIndexMargin_3.Value = 2
        '
        '_txtIndexMargin_2
        '
        Me._txtIndexMargin_2.AcceptsReturn = True
        Me._txtIndexMargin_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtIndexMargin_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtIndexMargin_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtIndexMargin_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtIndexMargin_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtIndexMargin_2.Location = New System.Drawing.Point(47, 54)
        Me._txtIndexMargin_2.MaxLength = 0
        Me._txtIndexMargin_2.Name = "_txtIndexMargin_2"
        Me._txtIndexMargin_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtIndexMargin_2.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me._txtIndexMargin_2.Size = New System.Drawing.Size(36, 20)
        Me._txtIndexMargin_2.TabIndex = 44
        Me._txtIndexMargin_2.Tag = "4"
        Me._txtIndexMargin_2.Text = "0.25"""
        Me._txtIndexMargin_2.WordWrap = False
        '
        '_scrIndexMargin_2
        '
        Me._scrIndexMargin_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._scrIndexMargin_2.LargeChange = 1
        Me._scrIndexMargin_2.Location = New System.Drawing.Point(93, 56)
        Me._scrIndexMargin_2.Maximum = 40
        Me._scrIndexMargin_2.Name = "_scrIndexMargin_2"
        Me._scrIndexMargin_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._scrIndexMargin_2.Size = New System.Drawing.Size(43, 16)
        Me._scrIndexMargin_2.TabIndex = 45
        Me._scrIndexMargin_2.Tag = "4"
        Me._scrIndexMargin_2.Value = 2
        '
        '_txtIndexMargin_1
        '
        Me._txtIndexMargin_1.AcceptsReturn = True
        Me._txtIndexMargin_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtIndexMargin_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtIndexMargin_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtIndexMargin_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtIndexMargin_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtIndexMargin_1.Location = New System.Drawing.Point(47, 28)
        Me._txtIndexMargin_1.MaxLength = 0
        Me._txtIndexMargin_1.Name = "_txtIndexMargin_1"
        Me._txtIndexMargin_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtIndexMargin_1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me._txtIndexMargin_1.Size = New System.Drawing.Size(36, 20)
        Me._txtIndexMargin_1.TabIndex = 42
        Me._txtIndexMargin_1.Tag = "4"
        Me._txtIndexMargin_1.Text = "0.25"""
        Me._txtIndexMargin_1.WordWrap = False
        '
        '_scrIndexMargin_1
        '
        Me._scrIndexMargin_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._scrIndexMargin_1.LargeChange = 1
        Me._scrIndexMargin_1.Location = New System.Drawing.Point(93, 29)
        Me._scrIndexMargin_1.Maximum = 40
        Me._scrIndexMargin_1.Name = "_scrIndexMargin_1"
        Me._scrIndexMargin_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._scrIndexMargin_1.Size = New System.Drawing.Size(43, 16)
        Me._scrIndexMargin_1.TabIndex = 43
        Me._scrIndexMargin_1.Tag = "4"
        Me._scrIndexMargin_1.Value = 2
        '
        '_scrIndexMargin_0
        '
        Me._scrIndexMargin_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._scrIndexMargin_0.LargeChange = 1
        Me._scrIndexMargin_0.Location = New System.Drawing.Point(93, 3)
        Me._scrIndexMargin_0.Maximum = 40
        Me._scrIndexMargin_0.Name = "_scrIndexMargin_0"
        Me._scrIndexMargin_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._scrIndexMargin_0.Size = New System.Drawing.Size(43, 16)
        Me._scrIndexMargin_0.TabIndex = 41
        Me._scrIndexMargin_0.Tag = "4"
        Me._scrIndexMargin_0.Value = 2
        '
        '_txtIndexMargin_0
        '
        Me._txtIndexMargin_0.AcceptsReturn = True
        Me._txtIndexMargin_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtIndexMargin_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._txtIndexMargin_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtIndexMargin_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtIndexMargin_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtIndexMargin_0.Location = New System.Drawing.Point(47, 0)
        Me._txtIndexMargin_0.MaxLength = 0
        Me._txtIndexMargin_0.Name = "_txtIndexMargin_0"
        Me._txtIndexMargin_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtIndexMargin_0.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me._txtIndexMargin_0.Size = New System.Drawing.Size(36, 20)
        Me._txtIndexMargin_0.TabIndex = 40
        Me._txtIndexMargin_0.Tag = "4"
        Me._txtIndexMargin_0.Text = "0.25"""
        Me._txtIndexMargin_0.WordWrap = False
        '
        '_Label1_10
        '
        Me._Label1_10.BackColor = System.Drawing.Color.White
        Me._Label1_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_10.Location = New System.Drawing.Point(0, 83)
        Me._Label1_10.Name = "_Label1_10"
        Me._Label1_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_10.Size = New System.Drawing.Size(44, 16)
        Me._Label1_10.TabIndex = 77
        Me._Label1_10.Text = "&Right:"
        '
        '_Label1_11
        '
        Me._Label1_11.BackColor = System.Drawing.Color.White
        Me._Label1_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_11.Location = New System.Drawing.Point(0, 56)
        Me._Label1_11.Name = "_Label1_11"
        Me._Label1_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_11.Size = New System.Drawing.Size(44, 16)
        Me._Label1_11.TabIndex = 76
        Me._Label1_11.Text = "&Left:"
        '
        '_Label1_12
        '
        Me._Label1_12.BackColor = System.Drawing.Color.White
        Me._Label1_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_12.Location = New System.Drawing.Point(0, 30)
        Me._Label1_12.Name = "_Label1_12"
        Me._Label1_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_12.Size = New System.Drawing.Size(52, 16)
        Me._Label1_12.TabIndex = 75
        Me._Label1_12.Text = "&Bottom:"
        '
        '_Label1_13
        '
        Me._Label1_13.BackColor = System.Drawing.Color.White
        Me._Label1_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_13.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Label1_13.Location = New System.Drawing.Point(0, 3)
        Me._Label1_13.Name = "_Label1_13"
        Me._Label1_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_13.Size = New System.Drawing.Size(44, 16)
        Me._Label1_13.TabIndex = 74
        Me._Label1_13.Text = "&Top:"
        '
        'IndexMarginGroup
        '
        Me.IndexMarginGroup.BackColor = System.Drawing.Color.White
        Me.IndexMarginGroup.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IndexMarginGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.IndexMarginGroup.Location = New System.Drawing.Point(_layoutOffset, 34)
        Me.IndexMarginGroup.Name = "_frm3D_11"
        Me.IndexMarginGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.IndexMarginGroup.Size = New System.Drawing.Size(189, 2)
        Me.IndexMarginGroup.TabIndex = 134
        Me.IndexMarginGroup.TabStop = False
        '
        '_Picture3_8
        '
        Me._Picture3_8.BackColor = System.Drawing.Color.White
        Me._Picture3_8.Controls.Add(Me._chkIndexCard_5)
        Me._Picture3_8.Controls.Add(Me._chkIndexCard_6)
        Me._Picture3_8.Controls.Add(Me._chkIndexCard_3)
        Me._Picture3_8.Controls.Add(Me._chkIndexCard_4)
        Me._Picture3_8.Controls.Add(Me._chkIndexCard_2)
        Me._Picture3_8.Controls.Add(Me._chkIndexCard_0)
        Me._Picture3_8.Controls.Add(Me._chkIndexCard_1)
        Me._Picture3_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._Picture3_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Picture3_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Picture3_8.Location = New System.Drawing.Point(42, 195)
        Me._Picture3_8.Name = "_Picture3_8"
        Me._Picture3_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Picture3_8.Size = New System.Drawing.Size(147, 144)
        Me._Picture3_8.TabIndex = 136
        '
        '_chkIndexCard_5
        '
        Me._chkIndexCard_5.BackColor = System.Drawing.Color.White
        Me._chkIndexCard_5.Checked = True
        Me._chkIndexCard_5.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkIndexCard_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkIndexCard_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chkIndexCard_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkIndexCard_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkIndexCard_5.Location = New System.Drawing.Point(3, 80)
        Me._chkIndexCard_5.Name = "_chkIndexCard_5"
        Me._chkIndexCard_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkIndexCard_5.Size = New System.Drawing.Size(68, 17)
        Me._chkIndexCard_5.TabIndex = 54
        Me._chkIndexCard_5.Tag = "4"
        Me._chkIndexCard_5.Text = "Footnote"
        Me._chkIndexCard_5.UseVisualStyleBackColor = False
        '
        '_chkIndexCard_6
        '
        Me._chkIndexCard_6.BackColor = System.Drawing.Color.White
        Me._chkIndexCard_6.Checked = True
        Me._chkIndexCard_6.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkIndexCard_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkIndexCard_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chkIndexCard_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkIndexCard_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkIndexCard_6.Location = New System.Drawing.Point(3, 120)
        Me._chkIndexCard_6.Name = "_chkIndexCard_6"
        Me._chkIndexCard_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkIndexCard_6.Size = New System.Drawing.Size(68, 17)
        Me._chkIndexCard_6.TabIndex = 53
        Me._chkIndexCard_6.Tag = "4"
        Me._chkIndexCard_6.Text = "Footer"
        Me._chkIndexCard_6.UseVisualStyleBackColor = False
        '
        '_chkIndexCard_3
        '
        Me._chkIndexCard_3.BackColor = System.Drawing.Color.White
        Me._chkIndexCard_3.Checked = True
        Me._chkIndexCard_3.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkIndexCard_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkIndexCard_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chkIndexCard_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkIndexCard_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkIndexCard_3.Location = New System.Drawing.Point(3, 20)
        Me._chkIndexCard_3.Name = "_chkIndexCard_3"
        Me._chkIndexCard_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkIndexCard_3.Size = New System.Drawing.Size(68, 17)
        Me._chkIndexCard_3.TabIndex = 49
        Me._chkIndexCard_3.Tag = "4"
        Me._chkIndexCard_3.Text = "Column"
        Me._chkIndexCard_3.UseVisualStyleBackColor = False
        '
        '_chkIndexCard_4
        '
        Me._chkIndexCard_4.BackColor = System.Drawing.Color.White
        Me._chkIndexCard_4.Checked = True
        Me._chkIndexCard_4.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkIndexCard_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkIndexCard_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chkIndexCard_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkIndexCard_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkIndexCard_4.Location = New System.Drawing.Point(3, 100)
        Me._chkIndexCard_4.Name = "_chkIndexCard_4"
        Me._chkIndexCard_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkIndexCard_4.Size = New System.Drawing.Size(68, 17)
        Me._chkIndexCard_4.TabIndex = 51
        Me._chkIndexCard_4.Tag = "4"
        Me._chkIndexCard_4.Text = "Links"
        Me._chkIndexCard_4.UseVisualStyleBackColor = False
        '
        '_chkIndexCard_2
        '
        Me._chkIndexCard_2.BackColor = System.Drawing.Color.White
        Me._chkIndexCard_2.Checked = True
        Me._chkIndexCard_2.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkIndexCard_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkIndexCard_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chkIndexCard_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkIndexCard_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkIndexCard_2.Location = New System.Drawing.Point(3, 0)
        Me._chkIndexCard_2.Name = "_chkIndexCard_2"
        Me._chkIndexCard_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkIndexCard_2.Size = New System.Drawing.Size(68, 17)
        Me._chkIndexCard_2.TabIndex = 52
        Me._chkIndexCard_2.Tag = "4"
        Me._chkIndexCard_2.Text = "Header"
        Me._chkIndexCard_2.UseVisualStyleBackColor = False
        '
        '_chkIndexCard_0
        '
        Me._chkIndexCard_0.BackColor = System.Drawing.Color.White
        Me._chkIndexCard_0.Checked = True
        Me._chkIndexCard_0.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkIndexCard_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkIndexCard_0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chkIndexCard_0.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkIndexCard_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkIndexCard_0.Location = New System.Drawing.Point(3, 40)
        Me._chkIndexCard_0.Name = "_chkIndexCard_0"
        Me._chkIndexCard_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkIndexCard_0.Size = New System.Drawing.Size(68, 17)
        Me._chkIndexCard_0.TabIndex = 48
        Me._chkIndexCard_0.Tag = "4"
        Me._chkIndexCard_0.Text = "Title"
        Me._chkIndexCard_0.UseVisualStyleBackColor = False
        '
        '_chkIndexCard_1
        '
        Me._chkIndexCard_1.BackColor = System.Drawing.Color.White
        Me._chkIndexCard_1.Checked = True
        Me._chkIndexCard_1.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkIndexCard_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkIndexCard_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me._chkIndexCard_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkIndexCard_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkIndexCard_1.Location = New System.Drawing.Point(3, 60)
        Me._chkIndexCard_1.Name = "_chkIndexCard_1"
        Me._chkIndexCard_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkIndexCard_1.Size = New System.Drawing.Size(68, 17)
        Me._chkIndexCard_1.TabIndex = 50
        Me._chkIndexCard_1.Tag = "4"
        Me._chkIndexCard_1.Text = "Text"
        Me._chkIndexCard_1.UseVisualStyleBackColor = False
        '
        'ColumnGroup
        '
        Me.ColumnGroup.BackColor = System.Drawing.Color.White
        Me.ColumnGroup.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColumnGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ColumnGroup.Location = New System.Drawing.Point(_layoutOffset, 182)
        Me.ColumnGroup.Name = "_frm3D_12"
        Me.ColumnGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ColumnGroup.Size = New System.Drawing.Size(189, 2)
        Me.ColumnGroup.TabIndex = 137
        Me.ColumnGroup.TabStop = False
        '
        'Picture8
        '
        Me.Picture8.BackColor = System.Drawing.Color.White
        Me.Picture8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Picture8.Location = New System.Drawing.Point(258, 224)
        Me.Picture8.Name = "Picture8"
        Me.Picture8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture8.Size = New System.Drawing.Size(121, 45)
        Me.Picture8.TabIndex = 139
        '
        'TitleGroup
        '
        Me.TitleGroup.BackColor = System.Drawing.Color.White
        Me.TitleGroup.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TitleGroup.Location = New System.Drawing.Point(247, 202)
        Me.TitleGroup.Name = "_frm3D_13"
        Me.TitleGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TitleGroup.Size = New System.Drawing.Size(149, 2)
        Me.TitleGroup.TabIndex = 140
        Me.TitleGroup.TabStop = False
        Me.TitleGroup.Visible = False
        '
        '_frmBase_UltraFormManager_Dock_Area_Left
        '
        Me._frmBase_UltraFormManager_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmBase_UltraFormManager_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmBase_UltraFormManager_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Left
        Me._frmBase_UltraFormManager_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.WindowText
        Me._frmBase_UltraFormManager_Dock_Area_Left.FormManager = Me.UltraFormManager1
        Me._frmBase_UltraFormManager_Dock_Area_Left.InitialResizeAreaExtent = 8
        Me._frmBase_UltraFormManager_Dock_Area_Left.Location = New System.Drawing.Point(0, 31)
        Me._frmBase_UltraFormManager_Dock_Area_Left.Name = "_frmBase_UltraFormManager_Dock_Area_Left"
        Me._frmBase_UltraFormManager_Dock_Area_Left.Size = New System.Drawing.Size(8, 416)
        '
        'UltraFormManager1
        '
        Me.UltraFormManager1.Form = Me
        '
        '_frmBase_UltraFormManager_Dock_Area_Right
        '
        Me._frmBase_UltraFormManager_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmBase_UltraFormManager_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmBase_UltraFormManager_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Right
        Me._frmBase_UltraFormManager_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.WindowText
        Me._frmBase_UltraFormManager_Dock_Area_Right.FormManager = Me.UltraFormManager1
        Me._frmBase_UltraFormManager_Dock_Area_Right.InitialResizeAreaExtent = 8
        Me._frmBase_UltraFormManager_Dock_Area_Right.Location = New System.Drawing.Point(431, 31)
        Me._frmBase_UltraFormManager_Dock_Area_Right.Name = "_frmBase_UltraFormManager_Dock_Area_Right"
        Me._frmBase_UltraFormManager_Dock_Area_Right.Size = New System.Drawing.Size(8, 416)
        '
        '_frmBase_UltraFormManager_Dock_Area_Top
        '
        Me._frmBase_UltraFormManager_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmBase_UltraFormManager_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmBase_UltraFormManager_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Top
        Me._frmBase_UltraFormManager_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.WindowText
        Me._frmBase_UltraFormManager_Dock_Area_Top.FormManager = Me.UltraFormManager1
        Me._frmBase_UltraFormManager_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmBase_UltraFormManager_Dock_Area_Top.Name = "_frmBase_UltraFormManager_Dock_Area_Top"
        Me._frmBase_UltraFormManager_Dock_Area_Top.Size = New System.Drawing.Size(439, 31)
        '
        '_frmBase_UltraFormManager_Dock_Area_Bottom
        '
        Me._frmBase_UltraFormManager_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmBase_UltraFormManager_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmBase_UltraFormManager_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinForm.DockedPosition.Bottom
        Me._frmBase_UltraFormManager_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.WindowText
        Me._frmBase_UltraFormManager_Dock_Area_Bottom.FormManager = Me.UltraFormManager1
        Me._frmBase_UltraFormManager_Dock_Area_Bottom.InitialResizeAreaExtent = 8
        Me._frmBase_UltraFormManager_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 447)
        Me._frmBase_UltraFormManager_Dock_Area_Bottom.Name = "_frmBase_UltraFormManager_Dock_Area_Bottom"
        Me._frmBase_UltraFormManager_Dock_Area_Bottom.Size = New System.Drawing.Size(439, 8)
        '
        'CardSettingsForm
        '
        Me.AcceptButton = Me.Command1
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.Command2
        Me.ClientSize = New System.Drawing.Size(439, 455)
        Me.Controls.Add(Me.frmBase_Fill_Panel)
        Me.Controls.Add(Me._frmBase_UltraFormManager_Dock_Area_Left)
        Me.Controls.Add(Me._frmBase_UltraFormManager_Dock_Area_Right)
        Me.Controls.Add(Me._frmBase_UltraFormManager_Dock_Area_Top)
        Me.Controls.Add(Me._frmBase_UltraFormManager_Dock_Area_Bottom)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(-3, 39)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MyActiveControl = Me.cmdTextFont
        Me.Name = "frmPageSetup"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Page Setup"
        Me.frmBase_Fill_Panel.ResumeLayout(False)
        Me.frmBase_Fill_Panel.PerformLayout()
        Me._Picture3_9.ResumeLayout(False)
        Me._Picture3_10.ResumeLayout(False)
        CType(Me._Thumbnail_4x, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me._SSTab1_TabPage0.ResumeLayout(False)
        Me._SSTab1_TabPage0.PerformLayout()
        Me._Frame1_0.ResumeLayout(False)
        Me._Picture2_0.ResumeLayout(False)
        Me.picMargins.ResumeLayout(False)
        CType(Me._Thumbnail_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Thumbnail_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Thumbnail_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Thumbnail_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgColWidth_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgColWidth_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgColWidth_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgColWidth_0, System.ComponentModel.ISupportInitialize).EndInit()
        Me._Picture3_3.ResumeLayout(False)
        Me._Picture3_3.PerformLayout()
        Me._Picture3_2.ResumeLayout(False)
        Me._Picture3_1.ResumeLayout(False)
        Me._Picture3_0.ResumeLayout(False)
        Me._SSTab1_TabPage1.ResumeLayout(False)
        Me._SSTab1_TabPage1.PerformLayout()
        Me._Picture3_4.ResumeLayout(False)
        Me._Picture3_4.PerformLayout()
        Me._Picture3_5.ResumeLayout(False)
        Me._Picture3_5.PerformLayout()
        Me._SSTab1_TabPage2.ResumeLayout(False)
        Me._SSTab1_TabPage2.PerformLayout()
        Me._Picture3_6.ResumeLayout(False)
        Me._Picture3_6.PerformLayout()
        Me.Picture5.ResumeLayout(False)
        Me.Picture5.PerformLayout()
        Me.picToolbar.ResumeLayout(False)
        CType(Me.imgFontButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgFontButtonDn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgFontButtonUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgTotalButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgTotalButtonUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgTotalButtonDn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgTimeButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgTimeButtonDn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgPageButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgTimeButtonUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgPageButtonDn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgFilenameButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgPageButtonUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgDateButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgFilenameButtonDn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgFilenameButtonUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgDateButtonUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgDateButtonDn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgToolbarDisabled_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._imgToolbarDisabled_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture6.ResumeLayout(False)
        Me._Picture1_0.ResumeLayout(False)
        Me._Picture1_1.ResumeLayout(False)
        Me._SSTab1_TabPage3.ResumeLayout(False)
        Me._SSTab1_TabPage3.PerformLayout()
        Me.Picture7.ResumeLayout(False)
        Me.frmBlockPreview.ResumeLayout(False)
        Me.lblBlockTitle.ResumeLayout(False)
        Me._SSTab1_TabPage4.ResumeLayout(False)
        Me._SSTab1_TabPage4.PerformLayout()
        Me.pnlMoreIndexCardOptions.ResumeLayout(False)
        Me.pnlMoreIndexCardOptions.PerformLayout()
        Me.frmIndexCard.ResumeLayout(False)
        Me.picIndexCard.ResumeLayout(False)
        Me._Picture3_7.ResumeLayout(False)
        Me._Picture3_7.PerformLayout()
        Me._Picture3_8.ResumeLayout(False)
        CType(Me.UltraFormManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
End Namespace
