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
    Public EyLfBRFfRa As Boolean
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
    ''' The active control of the active blocks window (ParentForm), or this window's own when no
    ''' blocks window is open.
    ''' </summary>
    Public Overrides Property MyActiveControl() As Control
        Get
            If ParentForm Is Nothing Then Return MyBase.MyActiveControl
            Return ParentForm.MyActiveControl
        End Get
        Set(ByVal value As Control)
            If ParentForm Is Nothing Then MyBase.MyActiveControl = value Else ParentForm.MyActiveControl = value
        End Set
    End Property

    ''' <summary>
    ''' Builds the given main window's controls and toolbars (its InitializeComponent); the
    ''' constructor calls it first.
    ''' </summary>
    Private Sub magiclx(ByVal frm As BlockEditorForm)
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
    ''' Names the running system; "Vista/Win2008Server" for Windows NT 6.0.
    ''' </summary>
    Private Function osVersionInfo() As String
        Dim os As OperatingSystem = Environment.OSVersion
        If os.Platform = PlatformID.Win32NT And os.Version.Major = 6 And os.Version.Minor = 0 Then Return "Vista/Win2008Server"
        Return os.VersionString
    End Function

    ''' <summary>
    ''' Keeps ParentForm on the active blocks window before a command reads its fonts and controls.
    ''' </summary>
    Private Sub fontMonitoring()
        If TypeOf ActiveMdiChild Is WB_4014D.frmBlocksNew Then ParentForm = ActiveMdiChild
    End Sub

    ''' <summary>
    ''' Reads the page size and zoom of the attached text control again, so the pages drawn next
    ''' follow the document.
    ''' </summary>
    Private Sub H1KaPokYW8()
        If _textControl Is Nothing Then Exit Sub
        o6mfnEFSLE = _textControl.PageSize.Width
        _pageHeight = _textControl.PageSize.Height
        _zoomFactor = _textControl.ZoomFactor
    End Sub

    ''' <summary>
    ''' Keeps CurrentPage within the document's pages and shows it in lblPage, before the pages
    ''' are laid out or refreshed.
    ''' </summary>
    Private Sub VqfaiIE43y()
        Dim pages As Integer = 1
        If _textControl IsNot Nothing Then pages = Math.Max(1, _textControl.Pages)
        CurrentPage = Math.Min(Math.Max(CurrentPage, 1), pages)
        lblPage.Text = "Page " & CurrentPage & " of " & pages
    End Sub

    ''' <summary>
    ''' Sets the page header text that Page Setup keeps for the active blocks window (BlockMetadata
    ''' row 6) and marks the document modified.
    ''' </summary>
    Private Sub W8l1rO3uV(ByVal text As String)
        ConfigState.BlockMetadata(6, AppSettings.FontSizeIndex) = text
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
        ParentForm = AppSettings.mdiChildBlocks(AppSettings.FontSizeIndex)
        RestoreToolbarLayout()
    End Sub

    ''' <summary>
    ''' The blocks window just activated becomes ParentForm, the window the commands act on.
    ''' </summary>
    Private Sub BlockEditorForm_MdiChildActivate(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.MdiChildActivate
        fontMonitoring()
        If ParentForm IsNot Nothing Then CType(SSActiveToolBars1New.Tools("id_DisplayManuscript"), StateButtonTool).Checked = (ParentForm.ModeBOS = 3)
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
        Select Case Convert.ToString(e.Tool.Key).ToUpper()
            Case "ID_ZOOM", "ID_DISPLAYZOOM", "ID_STYLE"
                SavedEditText = CType(e.Tool, ComboBoxTool).Text
        End Select
    End Sub

    ''' <summary>
    ''' Hands each toolbar tool's key on to the code that serves it.
    ''' </summary>
    Private Sub OnToolClick(ByVal sender As Object, ByVal e As ToolClickEventArgs) Handles SSActiveToolBars1New.ToolClick
        fontMonitoring()
        Select Case Convert.ToString(e.Tool.Key).ToUpper()
            Case "ID_FONT", "ID_FONTSIZE", "ID_COLORTEXT", "ID_STYLE"
                If AppContext.MainFormAccessor.PowerPanelForm().Visible Then AppContext.MainFormAccessor.PowerPanelForm().HandleToolClick(sender, e)
            Case "ID_DISPLAYHIDEPOWERPANEL"
                If AppContext.MainFormAccessor.PowerPanelForm().Visible Then AppContext.MainFormAccessor.PowerPanelForm().Hide() Else AppContext.MainFormAccessor.PowerPanelForm().Show()
            Case "ID_BOLD"
                AppContext.MainFormAccessor.PowerPanelForm().ToggleBoldFont()
            Case "ID_LEFT"
                CurrentAlignment = HorizontalAlignment.Left
                ApplyBlockFormatting()
            Case "ID_CENTER"
                CurrentAlignment = HorizontalAlignment.Center
                ApplyBlockFormatting()
            Case "ID_RIGHT"
                CurrentAlignment = HorizontalAlignment.Right
                ApplyBlockFormatting()
            Case "ID_CUT"
                WriterBlocks.DocumentCommands.CutSelection()
            Case "ID_COPY"
                WriterBlocks.DocumentCommands.CopySelection()
            Case "ID_PASTE"
                WriterBlocks.DocumentCommands.PasteSelection()
            Case "ID_SAVE"
                WriterBlocks.DocumentCommands.SaveDocument()
            Case "ID_FILENEW"
                WriterBlocks.DocumentCommands.OpenNewDocumentWindow()
            Case "ID_FILEOPEN"
                WriterBlocks.DocumentCommands.PromptImportFile("")
                AppContext.MainFormAccessor.GetBlocksForm().ShowView(3)
                CType(SSActiveToolBars1New.Tools("id_DisplayManuscript"), StateButtonTool).Checked = True
            Case "ID_FILESAVEAS"
                WriterBlocks.DocumentCommands.SaveDocumentAs()
            Case "ID_FIND"
                WriterBlocks.DocumentCommands.ApplyReplaceForMode(0)
            Case "ID_DISPLAYMANUSCRIPT"
                CType(e.Tool, StateButtonTool).Checked = (AppContext.MainFormAccessor.GetBlocksForm().ModeBOS = 1)
                AppContext.MainFormAccessor.GetBlocksForm().ShowView(If(CType(e.Tool, StateButtonTool).Checked, 3, 1))
                AppContext.MainFormAccessor.GetBlocksForm().MenuVisibility()
            Case "ID_ZOOM", "ID_DISPLAYZOOM"
                AppSettings.ZoomLevel = Val(CType(e.Tool, ComboBoxTool).Text) / 100
                AppContext.MainFormAccessor.PowerPanelForm().ApplyZoom()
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
                UpdateViewModeButtons(ByteValueRange)
            Case "ID_DISPLAYLAYOUTPRINT"
                UpdateViewModeButtons(0)
        End Select
    End Sub

End Class
End Namespace
