Namespace FontFormatting
Partial Friend Class BoldToggleForm
    Inherits WB_4014D.frmBase
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BoldToggleForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdMenu = New System.Windows.Forms.PictureBox
        Me.cmdClose = New System.Windows.Forms.PictureBox
        Me.Command3D7 = New System.Windows.Forms.PictureBox
        Me.Command3D6 = New System.Windows.Forms.PictureBox
        Me.Command3D4 = New System.Windows.Forms.PictureBox
        Me.Command3D3 = New System.Windows.Forms.PictureBox
        Me.Command3D2 = New System.Windows.Forms.PictureBox
        Me.Command3D1 = New System.Windows.Forms.PictureBox
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.UpR = New System.Windows.Forms.PictureBox
        Me.CornerR = New System.Windows.Forms.PictureBox
        Me.DownR = New System.Windows.Forms.PictureBox
        Me.RightR = New System.Windows.Forms.PictureBox
        Me.LeftR = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Text2 = New System.Windows.Forms.TextBox
        Me.txtTabCatcher = New System.Windows.Forms.TextBox
        Me.Text1 = New System.Windows.Forms.RichTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Text1f = New System.Windows.Forms.RichTextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ppSplitter = New System.Windows.Forms.SplitContainer
        CType(Me.cmdMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Command3D7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Command3D6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Command3D4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Command3D3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Command3D2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Command3D1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CornerR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DownR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RightR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LeftR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.ppSplitter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ppSplitter.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdMenu
        '
        Me.cmdMenu.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMenu.Image = My.Resources.Resources.power_panel_menu_button5
        Me.cmdMenu.Location = New System.Drawing.Point(0, 0)
        Me.cmdMenu.MinimumSize = New System.Drawing.Size(1, 1)
        Me.cmdMenu.Name = "cmdMenu"
        Me.cmdMenu.Size = New System.Drawing.Size(18, 10)
        Me.cmdMenu.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.cmdMenu.TabIndex = 23
        Me.cmdMenu.TabStop = False
        Me.cmdMenu.Tag = "Image"
        Me.ToolTip1.SetToolTip(Me.cmdMenu, "Panel Menu")
        '
        'cmdClose
        '
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.Image = My.Resources.Resources.power_panel_close
        Me.cmdClose.Location = New System.Drawing.Point(574, 74)
        Me.cmdClose.MinimumSize = New System.Drawing.Size(1, 1)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(14, 14)
        Me.cmdClose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.cmdClose.TabIndex = 22
        Me.cmdClose.TabStop = False
        Me.cmdClose.Tag = "Image"
        Me.ToolTip1.SetToolTip(Me.cmdClose, "Close Panel")
        '
        'Command3D7
        '
        Me.Command3D7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3D7.Image = CType(resources.GetObject("Command3D7.Image"), System.Drawing.Image)
        Me.Command3D7.Location = New System.Drawing.Point(520, 38)
        Me.Command3D7.MaximumSize = New System.Drawing.Size(32, 32)
        Me.Command3D7.MinimumSize = New System.Drawing.Size(32, 32)
        Me.Command3D7.Name = "Command3D7"
        Me.Command3D7.Size = New System.Drawing.Size(32, 32)
        Me.Command3D7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Command3D7.TabIndex = 11
        Me.Command3D7.TabStop = False
        Me.Command3D7.Tag = "Image"
        Me.ToolTip1.SetToolTip(Me.Command3D7, "Home")
        '
        'Command3D6
        '
        Me.Command3D6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3D6.Image = CType(resources.GetObject("Command3D6.Image"), System.Drawing.Image)
        Me.Command3D6.InitialImage = CType(resources.GetObject("Command3D6.InitialImage"), System.Drawing.Image)
        Me.Command3D6.Location = New System.Drawing.Point(487, 38)
        Me.Command3D6.MinimumSize = New System.Drawing.Size(32, 32)
        Me.Command3D6.Name = "Command3D6"
        Me.Command3D6.Size = New System.Drawing.Size(32, 32)
        Me.Command3D6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Command3D6.TabIndex = 12
        Me.Command3D6.TabStop = False
        Me.Command3D6.Tag = "Image"
        Me.ToolTip1.SetToolTip(Me.Command3D6, "Arrange Blocks")
        '
        'Command3D4
        '
        Me.Command3D4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3D4.Image = CType(resources.GetObject("Command3D4.Image"), System.Drawing.Image)
        Me.Command3D4.InitialImage = CType(resources.GetObject("Command3D4.InitialImage"), System.Drawing.Image)
        Me.Command3D4.Location = New System.Drawing.Point(454, 71)
        Me.Command3D4.MaximumSize = New System.Drawing.Size(32, 32)
        Me.Command3D4.MinimumSize = New System.Drawing.Size(32, 32)
        Me.Command3D4.Name = "Command3D4"
        Me.Command3D4.Size = New System.Drawing.Size(32, 32)
        Me.Command3D4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Command3D4.TabIndex = 13
        Me.Command3D4.TabStop = False
        Me.Command3D4.Tag = "Image"
        Me.ToolTip1.SetToolTip(Me.Command3D4, "Previous Block")
        '
        'Command3D3
        '
        Me.Command3D3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3D3.Image = My.Resources.Resources.panel_renumber1
        Me.Command3D3.Location = New System.Drawing.Point(490, 71)
        Me.Command3D3.MaximumSize = New System.Drawing.Size(32, 32)
        Me.Command3D3.MinimumSize = New System.Drawing.Size(32, 32)
        Me.Command3D3.Name = "Command3D3"
        Me.Command3D3.Size = New System.Drawing.Size(32, 32)
        Me.Command3D3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Command3D3.TabIndex = 14
        Me.Command3D3.TabStop = False
        Me.Command3D3.Tag = "Image"
        Me.ToolTip1.SetToolTip(Me.Command3D3, "Renumber")
        '
        'Command3D2
        '
        Me.Command3D2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3D2.Image = CType(resources.GetObject("Command3D2.Image"), System.Drawing.Image)
        Me.Command3D2.Location = New System.Drawing.Point(521, 71)
        Me.Command3D2.MaximumSize = New System.Drawing.Size(32, 32)
        Me.Command3D2.MinimumSize = New System.Drawing.Size(32, 32)
        Me.Command3D2.Name = "Command3D2"
        Me.Command3D2.Size = New System.Drawing.Size(32, 32)
        Me.Command3D2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Command3D2.TabIndex = 15
        Me.Command3D2.TabStop = False
        Me.Command3D2.Tag = "Image"
        Me.ToolTip1.SetToolTip(Me.Command3D2, "Next Block")
        '
        'Command3D1
        '
        Me.Command3D1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3D1.Image = CType(resources.GetObject("Command3D1.Image"), System.Drawing.Image)
        Me.Command3D1.InitialImage = CType(resources.GetObject("Command3D1.InitialImage"), System.Drawing.Image)
        Me.Command3D1.Location = New System.Drawing.Point(454, 38)
        Me.Command3D1.MaximumSize = New System.Drawing.Size(32, 32)
        Me.Command3D1.MinimumSize = New System.Drawing.Size(32, 32)
        Me.Command3D1.Name = "Command3D1"
        Me.Command3D1.Size = New System.Drawing.Size(32, 32)
        Me.Command3D1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Command3D1.TabIndex = 16
        Me.Command3D1.TabStop = False
        Me.Command3D1.Tag = "Image"
        Me.ToolTip1.SetToolTip(Me.Command3D1, "Add Block")
        '
        'ContextMenu
        '
        Me.ContextMenu.Name = "ContextMenu"
        Me.ContextMenu.Size = New System.Drawing.Size(61, 4)
        '
        'UpR
        '
        Me.UpR.BackColor = System.Drawing.Color.Peru
        Me.UpR.Cursor = System.Windows.Forms.Cursors.Default
        Me.UpR.Location = New System.Drawing.Point(156, 57)
        Me.UpR.Name = "UpR"
        Me.UpR.Size = New System.Drawing.Size(154, 13)
        Me.UpR.TabIndex = 26
        Me.UpR.TabStop = False
        '
        'CornerR
        '
        Me.CornerR.BackColor = System.Drawing.Color.Crimson
        Me.CornerR.Cursor = System.Windows.Forms.Cursors.SizeNWSE
        Me.CornerR.Image = My.Resources.Resources.PowerPanelCornerDragSizeImage3
        Me.CornerR.Location = New System.Drawing.Point(361, 100)
        Me.CornerR.Name = "CornerR"
        Me.CornerR.Size = New System.Drawing.Size(14, 14)
        Me.CornerR.TabIndex = 29
        Me.CornerR.TabStop = False
        '
        'DownR
        '
        Me.DownR.BackColor = System.Drawing.Color.Peru
        Me.DownR.Cursor = System.Windows.Forms.Cursors.SizeNS
        Me.DownR.Location = New System.Drawing.Point(208, 208)
        Me.DownR.Name = "DownR"
        Me.DownR.Size = New System.Drawing.Size(154, 13)
        Me.DownR.TabIndex = 28
        Me.DownR.TabStop = False
        '
        'RightR
        '
        Me.RightR.BackColor = System.Drawing.Color.Peru
        Me.RightR.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.RightR.Location = New System.Drawing.Point(684, 28)
        Me.RightR.Name = "RightR"
        Me.RightR.Size = New System.Drawing.Size(14, 112)
        Me.RightR.TabIndex = 27
        Me.RightR.TabStop = False
        '
        'LeftR
        '
        Me.LeftR.BackColor = System.Drawing.Color.Peru
        Me.LeftR.Cursor = System.Windows.Forms.Cursors.Default
        Me.LeftR.Location = New System.Drawing.Point(0, 0)
        Me.LeftR.Name = "LeftR"
        Me.LeftR.Size = New System.Drawing.Size(14, 112)
        Me.LeftR.TabIndex = 25
        Me.LeftR.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Text2)
        Me.Panel1.Location = New System.Drawing.Point(24, -4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(316, 35)
        Me.Panel1.TabIndex = 24
        '
        'Text2
        '
        Me.Text2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text2.ContextMenuStrip = Me.ContextMenu
        Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.Location = New System.Drawing.Point(1, 1)
        Me.Text2.MaxLength = 0
        Me.Text2.Name = "Text2"
        Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text2.Size = New System.Drawing.Size(145, 13)
        Me.Text2.TabIndex = 6
        Me.Text2.TabStop = False
        Me.Text2.Tag = "Text2box"
        '
        'txtTabCatcher
        '
        Me.txtTabCatcher.AcceptsReturn = True
        Me.txtTabCatcher.BackColor = System.Drawing.SystemColors.Window
        Me.txtTabCatcher.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTabCatcher.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTabCatcher.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTabCatcher.Location = New System.Drawing.Point(357, -1000)
        Me.txtTabCatcher.MaxLength = 0
        Me.txtTabCatcher.Name = "txtTabCatcher"
        Me.txtTabCatcher.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTabCatcher.Size = New System.Drawing.Size(34, 20)
        Me.txtTabCatcher.TabIndex = 5
        Me.txtTabCatcher.Text = "TabSensor"
        '
        'Text1
        '
        Me.Text1.BackColor = System.Drawing.Color.White
        Me.Text1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text1.EnableAutoDragDrop = True
        Me.Text1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text1.HideSelection = False
        Me.Text1.Location = New System.Drawing.Point(33, 96)
        Me.Text1.Name = "Text1"
        Me.Text1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.Text1.Size = New System.Drawing.Size(379, 55)
        Me.Text1.TabIndex = 7
        Me.Text1.TabStop = False
        Me.Text1.Text = ""
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(458, 7)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(57, 15)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "AutoType"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label6.Visible = False
        '
        'Text1f
        '
        Me.Text1f.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Text1f.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text1f.EnableAutoDragDrop = True
        Me.Text1f.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text1f.HideSelection = False
        Me.Text1f.Location = New System.Drawing.Point(33, 147)
        Me.Text1f.Name = "Text1f"
        Me.Text1f.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.Text1f.Size = New System.Drawing.Size(379, 55)
        Me.Text1f.TabIndex = 9
        Me.Text1f.TabStop = False
        Me.Text1f.Text = ""
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(235, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(0, 14)
        Me.Label5.TabIndex = 4
        Me.Label5.Visible = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(330, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(69, 15)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "AutoNumber"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label4.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(262, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(60, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "AutoCenter"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label1.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(403, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(53, 15)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "AutoSize"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label3.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(174, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(70, 14)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "AutoArrange"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label2.Visible = False
        '
        'ppSplitter
        '
        Me.ppSplitter.BackColor = System.Drawing.Color.DarkGray
        Me.ppSplitter.Location = New System.Drawing.Point(400, 175)
        Me.ppSplitter.Name = "ppSplitter"
        Me.ppSplitter.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'ppSplitter.Panel1
        '
        Me.ppSplitter.Panel1.BackColor = System.Drawing.Color.DarkGray
        Me.ppSplitter.Panel1MinSize = 0
        '
        'ppSplitter.Panel2
        '
        Me.ppSplitter.Panel2.BackColor = System.Drawing.Color.DarkGray
        Me.ppSplitter.Panel2MinSize = 0
        Me.ppSplitter.Size = New System.Drawing.Size(150, 54)
        Me.ppSplitter.SplitterDistance = 25
        Me.ppSplitter.SplitterWidth = 3
        Me.ppSplitter.TabIndex = 21
        Me.ppSplitter.TabStop = False
        '
        'frmPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkGray
        Me.ClientSize = New System.Drawing.Size(760, 231)
        Me.ContextMenuStrip = Me.ContextMenu
        Me.ControlBox = False
        Me.Controls.Add(Me.UpR)
        Me.Controls.Add(Me.CornerR)
        Me.Controls.Add(Me.DownR)
        Me.Controls.Add(Me.RightR)
        Me.Controls.Add(Me.LeftR)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmdMenu)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.txtTabCatcher)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Command3D7)
        Me.Controls.Add(Me.Text1f)
        Me.Controls.Add(Me.Command3D6)
        Me.Controls.Add(Me.Command3D4)
        Me.Controls.Add(Me.Command3D3)
        Me.Controls.Add(Me.Command3D2)
        Me.Controls.Add(Me.Command3D1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ppSplitter)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(MinimumFormWidth, 16)
        Me.Name = "frmPanel"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.cmdMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Command3D7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Command3D6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Command3D4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Command3D3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Command3D2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Command3D1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CornerR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DownR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RightR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LeftR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.ppSplitter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ppSplitter.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
	Friend WithEvents ContextMenu As System.Windows.Forms.ContextMenuStrip
    Public WithEvents ppSplitter As System.Windows.Forms.SplitContainer
#End Region 
End Class
End Namespace
