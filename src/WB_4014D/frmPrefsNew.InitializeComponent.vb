Option Strict Off
Option Explicit On
Namespace WB_4014D
Partial Public Class frmPrefsNew
    Inherits WB_4014D.frmBase

    ''' <summary>
    ''' Creates a control of type T on parent at (x, y), w wide and h high, with the given text, and
    ''' returns it. The tab order follows the order of creation, so a caption label comes just
    ''' before the field it names.
    ''' </summary>
    Private Function Place(Of T As {Control, New})(ByVal parent As Control, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, Optional ByVal text As String = "", Optional ByVal h As Integer = 21) As T
        Dim ctl As New T
        ctl.SetBounds(x, y, w, h)
        ctl.Text = text
        ' The index is the parent's child count before the add, so numbering restarts at 0 in each
        ' parent: on General, ChkAutoSave gets 0, AutoSaveText 1 and the "minutes" label 2.
        ctl.TabIndex = parent.Controls.Count
        parent.Controls.Add(ctl)
        Return ctl
    End Function

    ''' <summary>
    ''' Fills a list with the "|"-separated items; a drop-down list only takes one of them, while
    ''' an editable one also takes typed text.
    ''' </summary>
    Private Sub FillList(ByVal list As ComboBox, ByVal items As String, Optional ByVal editable As Boolean = False)
        ' Editable lists keep the ComboBox default, DropDown, so cmbZoomPref also accepts a typed
        ' zoom that is not in its list.
        If Not editable Then list.DropDownStyle = ComboBoxStyle.DropDownList
        ' Splitting "" would give one blank item, so this guard leaves lists such as
        ' cboMaxBlockSize empty.
        If items <> "" Then list.Items.AddRange(items.Split("|"c))
    End Sub

    ''' <summary>
    ''' Makes a swatch: a framed panel at (x, y) filled by a picture box whose BackColor shows the colour.
    ''' </summary>
    Private Function Swatch(ByVal parent As Control, ByVal x As Integer, ByVal y As Integer, ByRef frame As Panel) As PictureBox
        ' The frame is 40 wide and 21 high by default, and it goes back through the ByRef
        ' argument, so the caller's field (Panel1, Picture4 and the rest) holds it.
        frame = Place(Of Panel)(parent, x, y, 40)
        frame.BorderStyle = BorderStyle.FixedSingle
        Swatch = Place(Of PictureBox)(frame, 0, 0, 38, , 19)
        ' Fill docking sizes the picture to the frame's client area, inside the single border.
        Swatch.Dock = DockStyle.Fill
    End Function

    ''' <summary>
    ''' Draws the link preview line: dash style, pen width and end cap as the link lists offer them.
    ''' </summary>
    Private Shared Function LinkLine(ByVal dash As Drawing2D.DashStyle, ByVal width As Single, ByVal cap As Drawing2D.LineCap) As Bitmap
        LinkLine = New Bitmap(130, 20)
        ' Only the Graphics and Pen are disposed here; the bitmap goes back to the caller as a
        ' control's Image.
        Using g As Graphics = Graphics.FromImage(LinkLine), pen As New Pen(Color.Black, width)
            pen.DashStyle = dash
            pen.EndCap = cap
            ' The line runs at mid-height of the 20-pixel image and ends 15 pixels short of its
            ' right edge, so an end cap drawn there still fits inside.
            g.DrawLine(pen, 4, 10, 115, 10)
        End Using
    End Function

    ''' <summary>
    ''' Creates the dialog's controls: the page buttons on the left, the six pages (only the chosen
    ''' one shows), and OK, Cancel, Restore and Help below them. Controls that hold no setting are
    ''' created last, hidden; every control is named after its field.
    ''' </summary>
    Private Sub InitializeComponent()
        _components = New System.ComponentModel.Container()
        Me.SuspendLayout()
        Me.Text = "Options"
        Me.ClientSize = New Size(610, 460)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ShowInTaskbar = False

        UltraFormManager1 = New Infragistics.Win.UltraWinForm.UltraFormManager(_components)
        UltraFormManager1.Form = Me
        frmBase_Fill_Panel = Place(Of Panel)(Me, 0, 0, 610, , 460)
        frmBase_Fill_Panel.Dock = DockStyle.Fill
        _frmBase_UltraFormManager_Dock_Area_Left = Place(Of Infragistics.Win.UltraWinForm.UltraFormDockArea)(Me, 0, 0, 0)
        _frmBase_UltraFormManager_Dock_Area_Left.Dock = DockStyle.Left
        _frmBase_UltraFormManager_Dock_Area_Right = Place(Of Infragistics.Win.UltraWinForm.UltraFormDockArea)(Me, 0, 0, 0)
        _frmBase_UltraFormManager_Dock_Area_Right.Dock = DockStyle.Right
        _frmBase_UltraFormManager_Dock_Area_Top = Place(Of Infragistics.Win.UltraWinForm.UltraFormDockArea)(Me, 0, 0, 0, , 0)
        _frmBase_UltraFormManager_Dock_Area_Top.Dock = DockStyle.Top
        _frmBase_UltraFormManager_Dock_Area_Bottom = Place(Of Infragistics.Win.UltraWinForm.UltraFormDockArea)(Me, 0, 0, 0, , 0)
        _frmBase_UltraFormManager_Dock_Area_Bottom.Dock = DockStyle.Bottom
        Dim fp As Panel = frmBase_Fill_Panel

        ' Page buttons: PicButtonN holds picLabelN; both carry the page number N in Tag.
        Panel2 = Place(Of Panel)(fp, 5, 5, 110, , 405)
        Dim pageNames() As String = {"General", "Blocks", "Columns", "Numbering", "Notes && Links", "Size"}
        Dim buttons(5) As Panel, labels(5) As Label, pages(5) As Panel
        For i As Integer = 0 To 5
            buttons(i) = Place(Of Panel)(Panel2, 5, 5 + i * 64, 100, , 58)
            labels(i) = Place(Of Label)(buttons(i), 0, 0, 100, pageNames(i), 58)
            labels(i).Dock = DockStyle.Fill
            labels(i).TextAlign = ContentAlignment.MiddleCenter
            buttons(i).Tag = i + 1
            labels(i).Tag = i + 1
            pages(i) = Place(Of Panel)(fp, 120, 40, 480, , 370)
            pages(i).Visible = (i = 0)
        Next
        PicButton1 = buttons(0)
        PicButton2 = buttons(1)
        PicButton3 = buttons(2)
        PicButton4 = buttons(3)
        PicButton5 = buttons(4)
        PicButton6 = buttons(5)
        picLabel1 = labels(0)
        picLabel2 = labels(1)
        picLabel3 = labels(2)
        picLabel4 = labels(3)
        picLabel5 = labels(4)
        picLabel6 = labels(5)
        picPanel1 = pages(0)
        picPanel2 = pages(1)
        picPanel3 = pages(2)
        picPanel4 = pages(3)
        picPanel5 = pages(4)
        picPanel6 = pages(5)
        lblSelectedTab = Place(Of Label)(fp, 120, 10, 480, pageNames(0), 25)
        lblSelectedTab.Font = New Font(Me.Font, FontStyle.Bold)

        ' Page 1: General.
        Dim p As Panel = picPanel1
        ChkAutoSave = Place(Of CheckBox)(p, 10, 10, 150, "Auto save every")
        AutoSaveText = Place(Of TextBox)(p, 170, 10, 50, "10")
        _Text1_4 = Place(Of Label)(p, 230, 13, 80, "minutes")
        _Text1_13 = Place(Of Label)(p, 10, 97, 150, "Zoom (%):")
        cmbZoomPref = Place(Of ComboBox)(p, 170, 94, 80)
        FillList(cmbZoomPref, "50|75|100|125|150|200", True)
        cmbZoomPref.Text = "100"
        lblScrollSpeed = Place(Of Label)(p, 10, 125, 150, "Scroll speed:")
        cmbScrollSpeed = Place(Of ComboBox)(p, 170, 122, 120)
        FillList(cmbScrollSpeed, "Slow|Medium|Fast")
        ChkAutoScroll = Place(Of CheckBox)(p, 300, 122, 150, "Auto scroll")
        Label9 = Place(Of Label)(p, 10, 153, 150, "Theme:")
        cmbAppStyleTheme = Place(Of ComboBox)(p, 170, 150, 120)
        FillList(cmbAppStyleTheme, "Light|Medium|Dark")
        ImageLight = Place(Of PictureBox)(p, 300, 150, 60, , 40)
        ImageLight.BackColor = Color.WhiteSmoke
        ImageMedium = Place(Of PictureBox)(p, 300, 150, 60, , 40)
        ImageMedium.BackColor = Color.Silver
        ImageDark = Place(Of PictureBox)(p, 300, 150, 60, , 40)
        ImageDark.BackColor = Color.DimGray
        ChkStandardTool = Place(Of CheckBox)(p, 10, 228, 150, "Standard toolbar")
        ChkFormatTool = Place(Of CheckBox)(p, 170, 228, 150, "Format toolbar")

        ' Page 2: Blocks.
        p = picPanel2
        lblDisplayTabTitle = Place(Of Label)(p, 10, 10, 300, "Block titles, text and colours")
        lblTitleFont = Place(Of Label)(p, 10, 41, 310, "Title Font:")
        CmdFontTitles = Place(Of Button)(p, 330, 38, 90, "Font...", 25)
        lblTextFont = Place(Of Label)(p, 10, 71, 310, "Text Font:")
        CmdFontText = Place(Of Button)(p, 330, 68, 90, "Font...", 25)
        CmdFontEditor = Place(Of Button)(p, 330, 98, 90, "Editor...", 25)
        Label1 = Place(Of Label)(p, 10, 131, 150, "Block colour:")
        shpColorBlock = Swatch(p, 170, 128, Panel1)
        CmdColorBlocks = Place(Of Button)(p, 330, 128, 90, "Colour...", 25)
        Label2 = Place(Of Label)(p, 10, 161, 150, "Background colour:")
        shpBackgroundColor = Swatch(p, 170, 158, Picture4)
        cmdBackgroundColor = Place(Of Button)(p, 330, 158, 90, "Colour...", 25)
        Label4 = Place(Of Label)(p, 10, 191, 150, "Shadow colour:")
        shpColorShadow = Swatch(p, 170, 188, Picture5)
        cmdColorShadow = Place(Of Button)(p, 330, 188, 90, "Colour...", 25)
        Label6 = Place(Of Label)(p, 10, 221, 150, "Block border:")
        cmbBlockWeight = Place(Of ComboBox)(p, 170, 218, 120)
        FillList(cmbBlockWeight, "Thin|Medium|Thick")

        ' Page 3: Columns.
        p = picPanel3
        lblColumnsTab = Place(Of Label)(p, 10, 10, 300, "Columns")
        Label14 = Place(Of Label)(p, 10, 41, 150, "Column title:")
        TextColumn = Place(Of TextBox)(p, 170, 38, 200, "Column")
        Label15 = Place(Of Label)(p, 10, 69, 150, "First column:")
        TextFirstColumn = Place(Of TextBox)(p, 170, 66, 50, "1")
        Label16 = Place(Of Label)(p, 240, 69, 90, "Last column:")
        TextLastColumn = Place(Of TextBox)(p, 330, 66, 50, "10")
        _Text1_5 = Place(Of Label)(p, 10, 97, 150, "Blocks per column:")
        TextBlocksPerColumn = Place(Of TextBox)(p, 170, 94, 50, "5")
        lblColumnFont = Place(Of Label)(p, 10, 128, 310, "Column Font:")
        CmdFontGuides = Place(Of Button)(p, 330, 125, 90, "Font...", 25)
        _Text1_6 = Place(Of Label)(p, 10, 158, 150, "Column colour:")
        shpColorColumn = Swatch(p, 170, 155, Picture2)
        CmdColorGuides = Place(Of Button)(p, 330, 155, 90, "Colour...", 25)
        _Label4_2 = Place(Of Label)(p, 10, 188, 150, "Column line:")
        cmbColWeight = Place(Of ComboBox)(p, 170, 185, 120)
        FillList(cmbColWeight, "Thin|Medium|Thick")
        ChkAutoArrange = Place(Of CheckBox)(p, 10, 243, 150, "Auto arrange")
        ChkAutoCen = Place(Of CheckBox)(p, 170, 243, 150, "Auto centre")

        ' Page 4: Numbering.
        p = picPanel4
        ChkAutoNumber = Place(Of CheckBox)(p, 10, 10, 300, "Number blocks automatically")
        _Text1_7 = Place(Of Label)(p, 10, 41, 150, "Prefix:")
        TextPrefix = Place(Of TextBox)(p, 170, 38, 100, "")
        _Text1_8 = Place(Of Label)(p, 10, 69, 150, "First number:")
        TextFirstBlock = Place(Of TextBox)(p, 170, 66, 50, "1")
        _Text1_9 = Place(Of Label)(p, 10, 97, 150, "Increment:")
        TextIncrement = Place(Of TextBox)(p, 170, 94, 50, "1")
        _Text1_10 = Place(Of Label)(p, 10, 125, 150, "Suffix:")
        TextSuffix = Place(Of TextBox)(p, 170, 122, 100, ".")

        ' Page 5: Footnotes and links, with the link preview.
        p = picPanel5
        chkShowFootnotes = Place(Of CheckBox)(p, 10, 10, 150, "Show footnotes")
        CmdFoot2 = Place(Of Button)(p, 330, 8, 90, "Font...", 25)
        lblFootnoteFont = Place(Of Label)(p, 10, 71, 310, "Footnote Font:")
        CmdFontFootnote = Place(Of Button)(p, 330, 68, 90, "Font...", 25)
        _Text1_18 = Place(Of Label)(p, 10, 101, 150, "Footnote colour:")
        shpColorFootnote = Swatch(p, 170, 98, Picture6)
        CmdColorFootNote = Place(Of Button)(p, 330, 98, 90, "Colour...", 25)
        _frm3D_23 = Place(Of GroupBox)(p, 10, 128, 440, "Footnote marks", 50)
        TextFoot1 = Place(Of TextBox)(_frm3D_23, 10, 20, 50, "1")
        TextFoot2 = Place(Of TextBox)(_frm3D_23, 70, 20, 50, "a")
        TextFoot3 = Place(Of TextBox)(_frm3D_23, 130, 20, 50, "*")
        TextFoot4 = Place(Of TextBox)(_frm3D_23, 190, 20, 50, "i")
        Label17 = Place(Of Label)(p, 10, 191, 150, "Link style:")
        cmbLinkStyle = Place(Of ComboBox)(p, 170, 188, 120)
        FillList(cmbLinkStyle, "Solid|Dashed|Dotted")
        Label18 = Place(Of Label)(p, 10, 219, 150, "Link weight:")
        cmbLinkWeight = Place(Of ComboBox)(p, 170, 216, 120)
        FillList(cmbLinkWeight, "Thin|Medium|Thick")
        _Text1_19 = Place(Of Label)(p, 10, 247, 150, "Link arrow:")
        cmbLinkArrow = Place(Of ComboBox)(p, 170, 244, 120)
        FillList(cmbLinkArrow, "None|Arrow|Round|Diamond|Square")
        picArrowBox = Place(Of Panel)(p, 300, 188, 150, , 76)
        picArrowBox.BorderStyle = BorderStyle.FixedSingle
        picArrowBox.BackColor = Color.White
        Dim dashes() As Drawing2D.DashStyle = {Drawing2D.DashStyle.Solid, Drawing2D.DashStyle.Dash, Drawing2D.DashStyle.Dot}
        Dim caps() As Drawing2D.LineCap = {Drawing2D.LineCap.Flat, Drawing2D.LineCap.ArrowAnchor, Drawing2D.LineCap.RoundAnchor, Drawing2D.LineCap.DiamondAnchor, Drawing2D.LineCap.SquareAnchor}
        Dim styles(LastLinkStyle) As Label, weights(LastLinkWeight) As Label, arrows(LastArrowImage) As PictureBox
        For i As Integer = 0 To LastArrowImage
            If i <= 2 Then
                styles(i) = Place(Of Label)(picArrowBox, 5, 2, 135, , 20)
                styles(i).Image = LinkLine(dashes(i), 1, Drawing2D.LineCap.Flat)
                weights(i) = Place(Of Label)(picArrowBox, 5, 26, 135, , 20)
                weights(i).Image = LinkLine(Drawing2D.DashStyle.Solid, 1 + 2 * i, Drawing2D.LineCap.Flat)
            End If
            arrows(i) = Place(Of PictureBox)(picArrowBox, 5, 50, 135, , 20)
            arrows(i).Image = LinkLine(Drawing2D.DashStyle.Solid, 3, caps(i))
        Next
        _lineLinkStyle_0 = styles(0)
        _lineLinkStyle_1 = styles(1)
        _lineLinkStyle_2 = styles(2)
        _lineLinkWeight_0 = weights(0)
        _lineLinkWeight_1 = weights(1)
        _lineLinkWeight_2 = weights(2)
        _imgArrow_0 = arrows(0)
        _imgArrow_1 = arrows(1)
        _imgArrow_2 = arrows(2)
        _imgArrow_3 = arrows(3)
        _imgArrow_4 = arrows(4)
        lblLinkFont = Place(Of Label)(p, 10, 278, 310, "Link Font:")
        CmdFontLink = Place(Of Button)(p, 330, 275, 90, "Font...", 25)
        _Text1_21 = Place(Of Label)(p, 10, 308, 150, "Link colour:")
        shpColorLink = Swatch(p, 170, 305, Picture3)
        cmdColorLink = Place(Of Button)(p, 330, 305, 90, "Colour...", 25)

        ' Page 6: Block size and auto-type.
        p = picPanel6
        chkAutoSize = Place(Of CheckBox)(p, 10, 10, 300, "Size blocks to their text")
        chkEnlargeOnly = Place(Of CheckBox)(p, 330, 10, 140, "Enlarge only")
        cboAutoMaxSize = Place(Of ComboBox)(p, 170, 38, 120)
        FillList(cboAutoMaxSize, "")
        lblMaxBlockSize = Place(Of Label)(p, 10, 69, 150, "Maximum block size:")
        cboMaxBlockSize = Place(Of ComboBox)(p, 170, 66, 120)
        FillList(cboMaxBlockSize, "")
        Label19 = Place(Of Label)(p, 10, 153, 150, "Aspect ratio:")
        cmbAspectRatio = Place(Of ComboBox)(p, 170, 150, 120)
        FillList(cmbAspectRatio, "4:3|16:9|1:1")
        chkAutoType = Place(Of CheckBox)(p, 10, 185, 150, "Auto type")
        cmdAutoTypeSettings = Place(Of Button)(p, 170, 182, 150, "Auto-type list...", 25)

        ' The dialog's buttons.
        CmdOK = Place(Of Button)(fp, 280, 420, 75, "OK", 25)
        CmdCancel = Place(Of Button)(fp, 360, 420, 75, "Cancel", 25)
        CmdRestore = Place(Of Button)(fp, 440, 420, 75, "Restore", 25)
        cmdHelp = Place(Of Button)(fp, 520, 420, 75, "Help", 25)
        Me.CancelButton = CmdCancel
        ' These lists start on their first item; LoadOptions then shows a stored choice.
        For Each list As ComboBox In New ComboBox() {cmbAppStyleTheme, cmbAspectRatio}
            list.SelectedIndex = 0
        Next

        ' The rest hold no setting: they are created hidden, and every control gets its field's name.
        For Each prop As System.Reflection.PropertyInfo In GetType(frmPrefsNew).GetProperties(System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.DeclaredOnly)
            If GetType(Control).IsAssignableFrom(prop.PropertyType) AndAlso prop.CanWrite Then
                Dim ctl As Control = prop.GetValue(Me, Nothing)
                If ctl Is Nothing Then
                    ctl = Activator.CreateInstance(prop.PropertyType)
                    ctl.Visible = False
                    fp.Controls.Add(ctl)
                    prop.SetValue(Me, ctl, Nothing)
                End If
                ctl.Name = prop.Name
            End If
        Next
        Me.ResumeLayout(False)
    End Sub
End Class
End Namespace
