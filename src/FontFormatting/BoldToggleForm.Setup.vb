Option Strict Off
Option Explicit On

Namespace FontFormatting
Partial Friend Class BoldToggleForm
    Inherits WB_4014D.frmBase

    Private components As System.ComponentModel.IContainer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Command3D1 As System.Windows.Forms.PictureBox
    Public WithEvents Command3D3 As System.Windows.Forms.PictureBox
    Public WithEvents Command3D4 As System.Windows.Forms.PictureBox
    Public WithEvents Command3D6 As System.Windows.Forms.PictureBox
    Public WithEvents Command3D7 As System.Windows.Forms.PictureBox
    Public WithEvents txtTabCatcher As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' The active blocks window that ToggleBoldFont works on (set by SyncBoldTargetWindow).
    ''' </summary>
    Private _boldTargetWindow As Object
    ''' <summary>
    ''' The panel menu's commands (the ContextMenu's items).
    ''' </summary>
    Friend mnuPopupFirst, mnuQuickLast, mnuQuickIfError, mnuSplitter, mnuCopyTo, mnuPasteReplace, mnuPasteAfter, mnuCut, mnuZoomIn, mnuZoomOut, mnuCancel As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Builds the panel: its designed controls, the title/text/footnote boxes in the splitter's two
    ''' halves, the panel menu, and the handlers of its controls; the panel and its Quick View take
    ''' dropped text; the zoom starts at the shared one.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Timer_FormMove = New System.Windows.Forms.Timer(components)
        ppSplitter.Panel1.Controls.Add(Text1)
        ppSplitter.Panel2.Controls.Add(Text1f)
        Text1.Dock = DockStyle.Fill
        Text1f.Dock = DockStyle.Fill
        ResizeRedraw = True
        mnuPopupFirst = AddMenuItem("mnuPopupFirst", "Show &First", AddressOf mnuPopupFirst_Click)
        mnuQuickLast = AddMenuItem("mnuQuickLast", "Show &Last", AddressOf mnuQuickLast_Click)
        mnuQuickIfError = AddMenuItem("mnuQuickIfError", "Show If &Error", AddressOf mnuQuickIfError_Click)
        mnuSplitter = AddMenuItem("mnuSplitter", "Hide &Footnote", AddressOf mnuSplitter_Click)
        ContextMenu.Items.Add(New ToolStripSeparator)
        mnuCopyTo = AddMenuItem("mnuCopyTo", "&Copy Block Text", AddressOf mnuCopyTo_Click)
        mnuCut = AddMenuItem("mnuCut", "Cu&t", AddressOf mnuCut_Click)
        mnuPasteReplace = AddMenuItem("mnuPasteReplace", "Paste &Replace", AddressOf mnuPasteReplace_Click)
        mnuPasteAfter = AddMenuItem("mnuPasteAfter", "Paste &After", AddressOf mnuPasteAfter_Click)
        ContextMenu.Items.Add(New ToolStripSeparator)
        mnuZoomIn = AddMenuItem("mnuZoomIn", "Zoom &In", AddressOf mnuZoomIn_Click)
        mnuZoomOut = AddMenuItem("mnuZoomOut", "Zoom &Out", AddressOf mnuZoomOut_Click)
        mnuCancel = AddMenuItem("mnuCancel", "&Close Panel", AddressOf mnuCancel_Click)
        AddHandler Text1.MouseDown, AddressOf Text1_MouseDown
        AddHandler Text1.DragDrop, AddressOf Text1_DragDrop
        AddHandler Text1.MouseWheel, AddressOf StoreZoomFactor
        AddHandler Text1.LinkClicked, AddressOf QuickView_LinkClicked
        AddHandler Text1f.LinkClicked, AddressOf QuickView_LinkClicked
        AddHandler Text1.Invalidated, AddressOf Text1_Invalidated
        AddHandler Text1.Leave, AddressOf Text1_Leave
        AddHandler Text2.LostFocus, AddressOf Text2_LostFocus
        AddHandler Timer5.Tick, AddressOf Timer5_Tick
        AddHandler Command3D2.MouseLeave, AddressOf SetNextButtonImage
        AddHandler Me.DragDrop, AddressOf Form_DragDrop
        AllowDrop = True
        Text1.AllowDrop = True
        AddHandler Me.DragEnter, AddressOf AcceptTextDrag
        AddHandler Text1.DragEnter, AddressOf AcceptTextDrag
        AddHandler Me.VisibleChanged, AddressOf Form_VisibleChanged
        AddHandler Me.FormClosing, AddressOf ConfirmClose
        AddHandler Me.Paint, AddressOf PaintPage
        AddHandler Me.Activated, AddressOf RefreshToolbarState
        PanelZoomPercent = WritersBlocks.State.AppSettings.ZoomLevel * 100
    End Sub

    ''' <summary>
    ''' The active form: the one the system reports, else the main window, whose toolbar gives the
    ''' panel's commands (without a window manager Mono reports no active form).
    ''' </summary>
    Private Shadows ReadOnly Property ActiveForm() As Form
        Get
            Return If(Form.ActiveForm, AppContext.MainFormAccessor.MainForm())
        End Get
    End Property

    ''' <summary>
    ''' Makes a panel menu item with its name, caption and click handler, at the end of the menu.
    ''' </summary>
    Private Function AddMenuItem(ByVal name As String, ByVal caption As String, ByVal onClick As EventHandler) As ToolStripMenuItem
        AddMenuItem = New ToolStripMenuItem(caption, Nothing, onClick, name)
        ContextMenu.Items.Add(AddMenuItem)
    End Function

    ''' <summary>
    ''' Takes text dragged over the panel or its Quick View as a copy, so that its drop arrives.
    ''' </summary>
    Private Sub AcceptTextDrag(ByVal sender As Object, ByVal e As DragEventArgs)
        If e.Data.GetDataPresent(DataFormats.Text) Then e.Effect = DragDropEffects.Copy
    End Sub

    ''' <summary>
    ''' Takes the active blocks window as the one the panel works on; closing the panel then hides it
    ''' through that window.
    ''' </summary>
    Private Sub SyncActiveForm()
        _owningForm = AppContext.MainFormAccessor.GetBlocksForm()
        _hostPanel = _owningForm
    End Sub

    ''' <summary>
    ''' Before a format command: the active blocks window is the target editor, and the alignment
    ''' to apply is the main window's current one.
    ''' </summary>
    Private Sub InitializeFormatting()
        SyncActiveForm()
        _targetEditor = _owningForm
        _alignmentValue = AppContext.MainFormAccessor.MainEditor().CurrentAlignment
    End Sub

    ''' <summary>
    ''' Before ToggleBoldFont: the active blocks window is the one whose fields it sets.
    ''' </summary>
    Private Sub SyncBoldTargetWindow()
        _boldTargetWindow = AppContext.MainFormAccessor.GetBlocksForm()
    End Sub

    ''' <summary>
    ''' Before a font or size change (ApplyFontChange, the toolbar's font tools): keeps the selection
    ''' of the panel's rich text in the shared selection values, which the change puts back afterwards.
    ''' </summary>
    Private Sub PrepareFontChange()
        If TypeOf MyActiveControl Is RichTextBox Then
            WritersBlocks.State.AppSettings.SavedSelectionStart = CType(MyActiveControl, RichTextBox).SelectionStart
            WritersBlocks.State.AppSettings.SavedSelectionLength = CType(MyActiveControl, RichTextBox).SelectionLength
        End If
    End Sub

    ''' <summary>
    ''' Keeps the caret of the active rich text for RestoreSelection.
    ''' </summary>
    Private Sub SaveSelection()
        _savedSelectionStart = CType(MyActiveControl, RichTextBox).SelectionStart
    End Sub

    ''' <summary>
    ''' When the panel is activated: takes the active blocks window and shows its active field's
    ''' font in the toolbar.
    ''' </summary>
    Private Sub UpdateToolbarFont()
        SyncActiveForm()
        If Not _owningForm Is Nothing Then CObj(_owningForm).UpdateToolbar()
    End Sub

    ''' <summary>
    ''' Shows the zoom in percent.
    ''' </summary>
    Private Sub UpdateZoomLabel()
        Label5.Text = PanelZoomPercent & "%"
    End Sub

    ''' <summary>
    ''' Colours the selected text of the panel's active field (the whole field when it is not rich
    ''' text) with an OLE colour.
    ''' </summary>
    Private Sub SetSelectionColor(ByVal oleColor As Integer)
        If TypeOf MyActiveControl Is RichTextBox Then
            CType(MyActiveControl, RichTextBox).SelectionColor = System.Drawing.ColorTranslator.FromOle(oleColor)
        Else
            MyActiveControl.ForeColor = System.Drawing.ColorTranslator.FromOle(oleColor)
        End If
    End Sub

    ''' <summary>
    ''' Shows the panel menu below the menu button.
    ''' </summary>
    Private Sub ShowOptionsMenu()
        ContextMenu.Show(cmdMenu, New System.Drawing.Point(0, cmdMenu.Height))
    End Sub

    ''' <summary>
    ''' Lays the panel out for its size: the title box along the top with the close button at the
    ''' right, the block buttons in a strip at the right, the splitter with the text and footnote
    ''' filling the rest, the grips on the edges.
    ''' </summary>
    Private Sub LayoutPanel()
        Dim w As Integer = ClientSize.Width, h As Integer = ClientSize.Height
        cmdClose.Location = New System.Drawing.Point(w - cmdClose.Width - 4, 2)
        Panel1.SetBounds(cmdMenu.Width + 4, 2, Math.Max(0, w - cmdMenu.Width - cmdClose.Width - 12), 16)
        Text2.Width = Panel1.Width - 2
        LeftR.SetBounds(0, 18, 3, h - 18)
        UpR.SetBounds(0, 0, w, 0)
        RightR.SetBounds(w - 4, 18, 4, h - 22)
        DownR.SetBounds(0, h - 4, w - 4, 4)
        CornerR.SetBounds(w - 8, h - 8, 8, 8)
        Dim dx As Integer = w - 110 - Command3D1.Left
        For Each c As Control In New Control() {Command3D1, Command3D2, Command3D3, Command3D4, Command3D6, Command3D7}
            c.Left += dx
        Next
        ppSplitter.SetBounds(4, 20, Math.Max(1, w - 118), Math.Max(1, h - 24))
    End Sub

    ''' <summary>
    ''' Draws the panel's frame (it has no window border).
    ''' </summary>
    Private Sub DrawFrame(ByVal g As System.Drawing.Graphics)
        g.DrawRectangle(System.Drawing.Pens.DimGray, 0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
    End Sub

End Class
End Namespace
