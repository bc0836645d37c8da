Option Strict Off
Option Explicit On

Imports Infragistics.Win.UltraWinToolbars
Imports WritersBlocks.State
Imports ApiState

Namespace PageViewer
Partial Friend Class BlockEditorForm
    Inherits WB_4014D.frmBase

    ''' <summary>
    ''' Name of the export format button pressed last in the backstage.
    ''' </summary>
    Private mudExportButtonPressed As String
    ''' <summary>
    ''' Name of the import format button pressed last in the backstage.
    ''' </summary>
    Private mudImportButtonPressed As String
    ''' <summary>
    ''' 1 while a blocks print preview asked for from the main window is being built; the blocks
    ''' window sets it back to 0 once the preview shows.
    ''' </summary>
    Public mucPrintPreview As Short
    ''' <summary>
    ''' Set True just before the replace dialog of the active blocks window opens.
    ''' </summary>
    Public ReplaceDialogOpened As Boolean
    ''' <summary>
    ''' While False every close of the power panel is cancelled; it is set True when the main
    ''' window closes, so the panel can close with it.
    ''' </summary>
    Public AllowChildClose As Boolean
    ''' <summary>
    ''' Selection the power panel keeps to restore; it sets it back to 0 when restored.
    ''' </summary>
    Public PendingSelection As Integer
    ''' <summary>
    ''' Metric asked of GetScreenMetric for the scroll bars: the caption height (SM_CYCAPTION).
    ''' </summary>
    Private Const ScreenMetricIndex As Integer = 4

    ''' <summary>
    ''' The font size chosen in the toolbar's ID_FontSize list.
    ''' </summary>
    Public ReadOnly Property FontSize() As Single
        Get
            Return Val(CType(SSActiveToolBars1New.Tools("ID_FontSize"), ComboBoxTool).Text)
        End Get
    End Property

    ''' <summary>
    ''' The active control of the active blocks window (ActiveBlocksForm), or this window's own when no
    ''' blocks window is open.
    ''' </summary>
    Public Overrides Property MyActiveControl() As Control
        Get
            If ActiveBlocksForm Is Nothing Then Return MyBase.MyActiveControl
            Return ActiveBlocksForm.MyActiveControl
        End Get
        Set(ByVal value As Control)
            If ActiveBlocksForm Is Nothing Then MyBase.MyActiveControl = value Else ActiveBlocksForm.MyActiveControl = value
        End Set
    End Property

    ''' <summary>
    ''' Builds the given main window's controls and toolbars (its InitializeComponent); the
    ''' constructor calls it first.
    ''' </summary>
    Private Sub InitializeForm(ByVal frm As BlockEditorForm)
        frm.InitializeComponent()
    End Sub

    ''' <summary>
    ''' Puts the preview pane and the backstage panels in front of the MDI client area, so that
    ''' when shown they cover the blocks windows; the toolbars stay docked outermost.
    ''' </summary>
    Private Sub MyZorder()
        For Each ctl As Control In New Control() {pnlBStage1New, pnlBStage2Open, pnlBStage3Save, pnlBStage4SaveAs, pnlBStage5Export, pnlBStage6Import, pnlBStage7PrintPreview, pnlBStage8, PrevBox}
            ctl.BringToFront()
        Next
    End Sub

    ''' <summary>
    ''' Shows the backstage page over the blocks windows and hides the other pages; Nothing hides
    ''' them all.
    ''' </summary>
    Private Sub ShowBackstagePage(ByVal page As Panel)
        For Each ctl As Panel In New Panel() {pnlBStage2Open, pnlBStage5Export, pnlBStage6Import, pnlBStage7PrintPreview}
            ctl.Visible = ctl Is page
        Next
        If page IsNot Nothing Then page.BringToFront()
    End Sub

    ''' <summary>
    ''' Names the running system; "Vista/Win2008Server" for Windows NT 6.0.
    ''' </summary>
    Private Function osVersionInfo() As String
        Dim os As OperatingSystem = Environment.OSVersion
        If os.Platform = PlatformID.Win32NT And os.Version.Major = 6 And os.Version.Minor = 0 Then Return "Vista/Win2008Server"
        Return os.VersionString
    End Function

    ''' <summary>
    ''' Keeps ActiveBlocksForm on the active blocks window before a command reads its fonts and controls.
    ''' </summary>
    Private Sub TrackActiveBlocksForm()
        If TypeOf ActiveMdiChild Is WB_4014D.frmBlocksNew Then ActiveBlocksForm = ActiveMdiChild
    End Sub

    ''' <summary>
    ''' Reads the page size and zoom of the attached text control again, so the pages drawn next
    ''' follow the document.
    ''' </summary>
    Private Sub ReloadPageSize()
        If _textControl Is Nothing Then Exit Sub
        _pageWidth = _textControl.PageSize.Width
        _pageHeight = _textControl.PageSize.Height
        _zoomFactor = _textControl.ZoomFactor
    End Sub

    ''' <summary>
    ''' Keeps CurrentPage within the document's pages and shows it in lblPage, before the pages
    ''' are laid out or refreshed.
    ''' </summary>
    Private Sub ShowCurrentPage()
        Dim pages As Integer = 1
        If _textControl IsNot Nothing Then pages = Math.Max(1, _textControl.Pages)
        CurrentPage = Math.Min(Math.Max(CurrentPage, 1), pages)
        lblPage.Text = "Page " & CurrentPage & " of " & pages
    End Sub

    ''' <summary>
    ''' Sets the page header text that Page Setup keeps for the active blocks window (BlockMetadata
    ''' row 6) and marks the document modified.
    ''' </summary>
    Private Sub SetPageHeaderText(ByVal text As String)
        ConfigState.BlockMetadata(6, AppSettings.BlockWindowIndex) = text
        IsModified = True
    End Sub

    ''' <summary>
    ''' A system metric in pixels: 4 = caption height (SM_CYCAPTION), the one the scroll bars ask for.
    ''' </summary>
    Private Function GetScreenMetric(ByVal index As Integer) As Integer
        If index = ScreenMetricIndex Then Return SystemInformation.CaptionHeight
        Return 0
    End Function

    ''' <summary>
    ''' At start: fills the toolbar lists, opens the first blocks window and restores the toolbar
    ''' layout.
    ''' </summary>
    Private Sub BlockEditorForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        SystemPaths.DirectoryPaths.EnsureDataFolder()
        PopulateFontSizes()
        AddStyleItems()
        SetPopupColor(SSActiveToolBars1New.Tools("ID_ColorText"), 0)
        OpenNewChildWindow()
        ActiveBlocksForm = AppSettings.mdiChildBlocks(AppSettings.BlockWindowIndex)
        RestoreToolbarLayout()
    End Sub

    ''' <summary>
    ''' The blocks window just activated becomes ActiveBlocksForm, the window the commands act on; the
    ''' tools follow its view.
    ''' </summary>
    Private Sub BlockEditorForm_MdiChildActivate(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.MdiChildActivate
        TrackActiveBlocksForm()
        If ActiveBlocksForm IsNot Nothing Then ActiveBlocksForm.MenuVisibility()
    End Sub

    ''' <summary>
    ''' On closing, lets the power panel close too and saves the startup options.
    ''' </summary>
    Private Sub BlockEditorForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        AllowChildClose = True
        LoadStartupOptions()
    End Sub

    ''' <summary>
    ''' Before a zoom or style list opens, keeps the combo's text, which AfterToolCloseup gives
    ''' back when the list closes leaving the combo empty.
    ''' </summary>
    Private Sub OnBeforeToolDropdown(ByVal sender As Object, ByVal e As ToolDropdownEventArgs) Handles SSActiveToolBars1New.BeforeToolDropdown
        Select Case e.Tool.Key.ToUpper()
            Case "ID_ZOOM", "ID_DISPLAYZOOM", "ID_STYLE"
                SavedEditText = CType(e.Tool, ComboBoxTool).Text
        End Select
    End Sub

    ''' <summary>
    ''' True while one of the power panel's fields has the focus (the panel takes the typed keys).
    ''' </summary>
    Private Function PanelHasFocus() As Boolean
        Return AppContext.MainFormAccessor.PowerPanelForm().Visible AndAlso AppContext.MainFormAccessor.PowerPanelForm().ContainsFocus
    End Function

    ''' <summary>
    ''' Sends an edit message (WM_CUT, WM_COPY, WM_PASTE) to the focused field: the power panel's
    ''' while it has the focus, else the focused block field in the blocks view. False in views 2
    ''' and 3, whose text the document commands edit.
    ''' </summary>
    Private Function SendEditMessage(ByVal message As Integer) As Boolean
        If PanelHasFocus() Then
            AppContext.MainFormAccessor.PowerPanelForm().SendMessageToActiveControl(message)
        ElseIf ActiveBlocksForm.ModeBOS = 1 Then
            Win32.NativeMethods.SendMessageLong(MyActiveControl.Handle.ToInt32(), message, 0, 0)
        Else
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The tools that run while no blocks window is open; the others act on the active one.
    ''' </summary>
    Private Shared ReadOnly WindowFreeTools() As String = {"ID_FILENEW", "ID_EXIT", "ID_OPTIONS", "ID_PAGESETUP", "ID_DISPLAYHIDEPOWERPANEL", _
        "ID_DISPLAYHIDESTANDARDTOOLBAR", "ID_DISPLAYHIDEFORMATTINGTOOLBAR", "ID_BSTAGEOPEN", "ID_BSTAGEEXPORT", "ID_BSTAGEIMPORT", "ID_BSTAGEPRINTPREVIEW"}

    ''' <summary>
    ''' Hands each toolbar tool's key on to the code that serves it; while no blocks window is open,
    ''' only the tools that need none run.
    ''' </summary>
    Private Sub OnToolClick(ByVal sender As Object, ByVal e As ToolClickEventArgs) Handles SSActiveToolBars1New.ToolClick
        TrackActiveBlocksForm()
        ShowBackstagePage(Nothing)
        If AppContext.MainFormAccessor.GetBlocksForm() Is Nothing AndAlso Array.IndexOf(WindowFreeTools, e.Tool.Key.ToUpper()) < 0 Then Exit Sub
        Select Case e.Tool.Key.ToUpper()
            Case "ID_FONT", "ID_FONTSIZE", "ID_COLORTEXT", "ID_STYLE"
                If AppContext.MainFormAccessor.PowerPanelForm().Visible Then AppContext.MainFormAccessor.PowerPanelForm().HandleToolClick(sender, e)
            Case "ID_DISPLAYHIDEPOWERPANEL"
                If AppContext.MainFormAccessor.PowerPanelForm().Visible Then AppContext.MainFormAccessor.PowerPanelForm().Hide() Else AppContext.MainFormAccessor.PowerPanelForm().Show()
            Case "ID_BOLD"
                AppContext.MainFormAccessor.PowerPanelForm().ToggleBoldFont()
            Case "ID_LEFT"
                CurrentAlignment = HorizontalAlignment.Left
                If PanelHasFocus() Then AppContext.MainFormAccessor.PowerPanelForm().ApplyAlignment() Else ApplyBlockFormatting()
            Case "ID_CENTER"
                CurrentAlignment = HorizontalAlignment.Center
                If PanelHasFocus() Then AppContext.MainFormAccessor.PowerPanelForm().ApplyAlignment() Else ApplyBlockFormatting()
            Case "ID_RIGHT"
                CurrentAlignment = HorizontalAlignment.Right
                If PanelHasFocus() Then AppContext.MainFormAccessor.PowerPanelForm().ApplyAlignment() Else ApplyBlockFormatting()
            Case "ID_CUT"
                If Not SendEditMessage(App.Interop.GdiNative.WM_CUT) Then WriterBlocks.DocumentCommands.CutSelection()
            Case "ID_COPY"
                If Not SendEditMessage(App.Interop.GdiNative.WM_COPY) Then WriterBlocks.DocumentCommands.CopySelection()
            Case "ID_PASTE"
                If Not SendEditMessage(App.Interop.GdiNative.WM_PASTE) Then WriterBlocks.DocumentCommands.PasteSelection()
            Case "ID_EDITUNDO"
                Dim undo = AppContext.MainFormAccessor.GetBlocksForm().UndoList
                If undo.Count > 0 Then
                    undo.Last().Item1.Font = undo.Last().Item2
                    If undo.Last().Item3 IsNot Nothing Then CType(undo.Last().Item1, RichTextBox).Rtf = undo.Last().Item3
                    undo.RemoveAt(undo.Count - 1)
                End If
            Case "ID_EDITSELECTALL"
                WriterBlocks.DocumentCommands.ResetSelectionPointer()
            Case "ID_EDITPASTETEXT"
                WriterBlocks.DocumentCommands.PasteClipboardText()
            Case "ID_SAVE"
                WriterBlocks.DocumentCommands.SaveDocumentAs()
            Case "ID_FILENEW"
                WriterBlocks.DocumentCommands.OpenNewDocumentWindow()
            Case "ID_FILEOPEN"
                Dim openName As String = ""
                WriterBlocks.DocumentCommands.PromptImportFile(openName)
                If openName = "" Then Exit Sub
                AppContext.MainFormAccessor.GetBlocksForm().ShowView(3)
            Case "ID_FILESAVEAS"
                WriterBlocks.DocumentCommands.SaveDocument()
            Case "ID_FIND"
                WriterBlocks.DocumentCommands.ApplyReplaceForMode(0)
            Case "ID_DISPLAYMANUSCRIPT"
                CType(e.Tool, StateButtonTool).Checked = (AppContext.MainFormAccessor.GetBlocksForm().ModeBOS = 1)
                AppContext.MainFormAccessor.GetBlocksForm().ShowView(If(CType(e.Tool, StateButtonTool).Checked, 3, 1))
            Case "ID_ZOOM", "ID_DISPLAYZOOM"
                AppSettings.ZoomLevel = Val(CType(e.Tool, ComboBoxTool).Text) / 100
                AppContext.MainFormAccessor.PowerPanelForm().ApplyZoom()
            Case "ID_BSTAGEOPEN"
                ShowBackstagePage(pnlBStage2Open)
            Case "ID_BSTAGEEXPORT"
                ShowBackstagePage(pnlBStage5Export)
            Case "ID_BSTAGEIMPORT"
                ShowBackstagePage(pnlBStage6Import)
            Case "ID_BSTAGEPRINTPREVIEW"
                ShowBackstagePage(pnlBStage7PrintPreview)
            Case "ID_OPTIONS"
                OnSettingsClick(sender, e)
            Case "ID_PAGESETUP"
                Dim pageSetup As New App.PageSetup.CardSettingsForm
                pageSetup.ShowDialog(Me)
            Case "ID_PRINT"
                OnPrintPreviewClick(sender, e)
            Case "ID_CLEARHEADER"
                OnClearHeaderClick(sender, e)
            Case "ID_EXIT"
                ExitApplication(sender, e)
            Case "ID_DISPLAYHIDESTANDARDTOOLBAR", "ID_DISPLAYHIDEFORMATTINGTOOLBAR"
                ApplyToolbarVisibility()
            Case "ID_DISPLAYLAYOUTNORMAL"
                UpdateViewModeButtons(NormalViewMode)
            Case "ID_DISPLAYLAYOUTPAGE"
                UpdateViewModeButtons(PageViewMode)
            Case "ID_DISPLAYLAYOUTPRINT"
                UpdateViewModeButtons(0)
            Case "ID_DISPLAYOUTLINEMODE"
                AppContext.MainFormAccessor.GetBlocksForm().ShowView(If(AppContext.MainFormAccessor.GetBlocksForm().ModeBOS = 2, 1, 2))
            Case "ID_DISPLAYRULER"
                WriterBlocks.DocumentCommands.ToggleRuler(AppContext.MainFormAccessor.GetBlocksForm())
            Case "ID_DISPLAYSTATUSBAR"
                WriterBlocks.DocumentCommands.ToggleStatusBar(AppContext.MainFormAccessor.GetBlocksForm())
            Case "ID_TOOLSTEXTCOLOR"
                WriterBlocks.DocumentCommands.ChooseColor(1)
            Case "ID_TOOLSHIGHLIGHTCOLOR"
                WriterBlocks.DocumentCommands.ChooseColor(2)
            Case "ID_TOOLSPAGECOLOR"
                WriterBlocks.DocumentCommands.ChooseColor(3)
        End Select
    End Sub

End Class
End Namespace
