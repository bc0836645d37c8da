Option Strict Off
Option Explicit On

Imports System.Reflection
Imports Infragistics.Win.UltraWinToolbars
Imports ApiState
Imports WritersBlocks.State

''' <summary>
''' The start (J0) and the main window's jobs (W1-W14), on the main window and blocks window the
''' program opens.
''' </summary>
Public Class MainWindowTests

    ''' <summary>
    ''' Starts the program: shows the main window, which opens its first blocks window.
    ''' </summary>
    Private Shared Function Main() As PageViewer.BlockEditorForm
        ' The same main window instance is returned on every call and is shown only once.
        Dim frm = AppContext.MainFormAccessor.MainForm()
        If Not frm.Visible Then frm.Show()
        ' BlockWindowIndex is reset to 0 because some tests move it, and the commands use it to
        ' find their blocks window.
        AppSettings.BlockWindowIndex = 0
        ' Activating the first child makes the main window's commands act on it; DoEvents lets the
        ' activation settle first.
        AppSettings.mdiChildBlocks(0).Activate()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>
    ''' The blocks window in slot 0, the one the program opens at its start.
    ''' </summary>
    Private Shared Function Blocks() As WB_4014D.frmBlocksNew
        Return AppSettings.mdiChildBlocks(0)
    End Function

    ''' <summary>
    ''' The ToolStrip item that shows a tool on a toolbar.
    ''' </summary>
    Private Shared Function Item(ByVal frm As Form, ByVal toolbar As String, ByVal key As String) As ToolStripItem
        ' Each toolbar is a ToolStrip control found by name on the form, and each tool is an item
        ' found by its key.
        Return CType(frm.Controls(toolbar), ToolStrip).Items(key)
    End Function

    ''' <summary>
    ''' Raises a control's event the way a user's action does (OnClick, OnDropDownClosed...).
    ''' </summary>
    Private Shared Sub Raise(ByVal target As Object, ByVal onEvent As String)
        ' Finds the non-public instance method named onEvent whose only parameter is EventArgs and
        ' calls it with EventArgs.Empty, so the control's own handlers run as on a user's action;
        ' it throws when no such overload exists, so mouse events are raised directly in the code.
        target.GetType().GetMethod(onEvent, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, New Type() {GetType(EventArgs)}, Nothing).Invoke(target, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Opens a menu of the menu bar and clicks one of its entries.
    ''' </summary>
    Private Shared Sub ClickMenu(ByVal frm As Form, ByVal menu As String, ByVal key As String)
        ' Menus are ToolStripDropDownButtons on the id_MenuBar strip, and each entry is keyed in
        ' DropDownItems.
        Dim dropDown = CType(Item(frm, "id_MenuBar", menu), ToolStripDropDownButton)
        dropDown.ShowDropDown()
        dropDown.DropDownItems(key).PerformClick()
    End Sub

    <Fact>
    Public Sub J0_StartOpensTheMainWindowWithToolbarsAndABlocksWindow()
        Dim frm = Main()
        Assert.True(frm.IsMdiContainer)
        Assert.True(frm.Controls("id_Standard").Visible)
        Assert.True(frm.Controls("id_Formatting").Visible)
        Assert.False(frm.PrevBox.Visible)
        Assert.False(frm.pnlBStage5Export.Visible)
        ' The first MDI child must be the blocks window, named with the suffix of its slot 0 and
        ' maximized.
        Dim child = Assert.IsType(Of WB_4014D.frmBlocksNew)(frm.MdiChildren(0))
        Assert.Equal("frmBlocksNew_0", child.Name)
        Assert.Equal(FormWindowState.Maximized, child.WindowState)
        Assert.True(child.Visible)
        ' RestoreToolbarLayout at the start shows ID_Zoom and ID_Style, hides their twins.
        Assert.True(frm.SSActiveToolBars1New.Tools("ID_Zoom").SharedProps.Visible)
        Assert.False(frm.SSActiveToolBars1New.Tools("id_StyleTX").SharedProps.Visible)
        ' A data folder holding rtf.atb but no wblocks.atb restores the layout all the same.
        Dim folder As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments) & "\Writer's Blocks\"
        IO.File.WriteAllText(folder & "rtf.atb", "")
        ' Deleting wblocks.atb leaves rtf.atb as the only layout file, the case this step checks.
        IO.File.Delete(folder & "wblocks.atb")
        Try
            ' RestoreToolbarLayout is private, so it is called through reflection.
            frm.GetType().GetMethod("RestoreToolbarLayout", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, Nothing)
        Finally
            ' Finally removes the empty rtf.atb even when the restore throws, so later tests do
            ' not find it.
            IO.File.Delete(folder & "rtf.atb")
        End Try
        Assert.True(frm.SSActiveToolBars1New.Tools("ID_Style").SharedProps.Visible)
    End Sub

    <Fact>
    Public Sub W1_AlignmentGoesToTheFocusedBlockText()
        Dim frm = Main()
        ' ModeBOS 2 is set while formatting and set back to 1 before the checks; MyActiveControl
        ' tells ApplyBlockFormatting which block text to change.
        Blocks().ModeBOS = 2
        Blocks().Text3(1).Text = "Block one"
        Blocks().MyActiveControl = Blocks().Text3(1)
        AppSettings.BlockStyleIndex = 0
        frm.CurrentAlignment = HorizontalAlignment.Center
        frm.ApplyBlockFormatting()
        Blocks().ModeBOS = 1
        Assert.Equal(HorizontalAlignment.Center, Blocks().Text3(1).SelectionAlignment)
        ' Applying formatting also sets the font and changed flags of window 0 in ToggleStateList.
        Assert.True(AppSettings.ToggleStateList(0).IsFontSet)
        Assert.True(AppSettings.ToggleStateList(0).IsChanged)
    End Sub

    <Fact>
    Public Sub W1_FromBlockStyle3TheBlocksFormsControlIsAligned()
        Dim frm = Main()
        Blocks().ModeBOS = 2
        Blocks().Text3(2).Text = "Block two"
        Blocks().MyActiveControl = Blocks().Text3(2)
        ' Block style 3 takes another path to the same alignment; the index is set back to 0 so
        ' later tests start from style 0.
        AppSettings.BlockStyleIndex = 3
        frm.CurrentAlignment = HorizontalAlignment.Right
        frm.ApplyBlockFormatting()
        AppSettings.BlockStyleIndex = 0
        Blocks().ModeBOS = 1
        Assert.Equal(HorizontalAlignment.Right, Blocks().Text3(2).SelectionAlignment)
    End Sub

    <Fact>
    Public Sub W1_InMultiBlockModeOnlyTheOnRowsTakeTheChosenAlignment()
        Dim frm = Main()
        Dim b = Blocks()
        b.ModeBOS = 1
        For n As Integer = 1 To 3
            b.Text3(n).Text = "Block " & n
            b.Text3(n).SelectAll()
            b.Text3(n).SelectionAlignment = HorizontalAlignment.Center
            ' Every block is centred across its whole text and its row in column 2 of CellValues
            ' is set to "off".
            ConfigState.CellValues(2, n) = "off"
        Next
        b.MyActiveControl = b.Text3(2)
        frm.CurrentAlignment = HorizontalAlignment.Right
        ' With every row off, the focused block 2 is still expected to turn Right, while block 3
        ' keeps Center.
        frm.ApplyBlockFormatting()
        ' Putting the caret at 0 makes SelectionAlignment report the first paragraph's alignment.
        b.Text3(2).SelectionStart = 0
        b.Text3(3).SelectionStart = 0
        Assert.Equal(HorizontalAlignment.Right, b.Text3(2).SelectionAlignment)
        Assert.Equal(HorizontalAlignment.Center, b.Text3(3).SelectionAlignment)
    End Sub

    <Fact>
    Public Sub W2_EditCommandsAreSwitchedTogether()
        Dim frm = Main()
        ' One call switches tools from different toolbars, such as ID_Cut and ID_Center, off
        ' together; True switches ID_Save back on.
        frm.SetEditCommandsEnabled(False)
        Assert.False(frm.SSActiveToolBars1New.Tools("ID_Cut").SharedProps.Enabled)
        Assert.False(frm.SSActiveToolBars1New.Tools("ID_Center").SharedProps.Enabled)
        frm.SetEditCommandsEnabled(True)
        Assert.True(Item(frm, "id_Standard", "ID_Save").Enabled)
    End Sub

    <Fact>
    Public Sub W3_ThemeColoursFollowTheStyleFile()
        Dim frm = Main()
        ' A bare style file name selects that style's colours (146, 96 and 154 here), while the
        ' full path below falls back to 125 and 75.
        frm.set_BlockFilePath("Golden Sunrise.isl")
        frm.ApplyThemeColors()
        Assert.Equal(146, AppSettings.ThemeColor1Red)
        Assert.Equal(96, AppSettings.ThemeColor1Green)
        Assert.Equal(154, AppSettings.ThemeColor3Green)
        ' A full path matches no style file name: the default colours.
        frm.set_BlockFilePath("/themes/Golden Sunrise.isl")
        frm.ApplyThemeColors()
        Assert.Equal(125, AppSettings.ThemeColor1Red)
        Assert.Equal(75, AppSettings.ThemeColor3Green)
    End Sub

    <Fact>
    Public Sub W4_PagePreviewSizesPagesAndFollowsTheButtons()
        Dim frm = Main()
        Blocks().ModeBOS = 3
        ' The preview is opened from view mode 3; ModeBOS is put back to 1 before the checks.
        Blocks().TXmnuFile_PrintPreview()
        Blocks().ModeBOS = 1
        Dim tx = Blocks().TXText1
        Assert.True(frm.PrevBox.Visible)
        ' The preview page must keep the paper's width to height ratio within 0.05.
        Assert.InRange(frm.picPage1.Width / frm.picPage1.Height, tx.PageSize.Width / tx.PageSize.Height - 0.05, tx.PageSize.Width / tx.PageSize.Height + 0.05)
        ' The first click shows two pages and relabels the button "One Page"; the second click
        ' goes back to one page.
        frm.btnPages.PerformClick()
        Assert.Equal("One Page", frm.btnPages.Text)
        Assert.True(frm.picPage2.Visible)
        frm.btnPages.PerformClick()
        ' Zoom modes run 0..2: out of mode 0 nothing changes, in shows the scroll bars.
        frm.btnZoomOut.PerformClick()
        Assert.False(frm.scrollH.Visible)
        frm.btnZoomIn.PerformClick()
        frm.btnZoomIn.PerformClick()
        frm.btnZoomIn.PerformClick()
        Assert.True(frm.scrollH.Visible)
        ' At the deepest zoom the page is drawn at full size: its width in twips converted to
        ' pixels.
        Assert.Equal(CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(tx.PageSize.Width)), frm.picPage1.Width)
        ' Scrolling to the bottom moves the page up, so its Top becomes negative.
        frm.scrollV.Value = frm.scrollV.Maximum
        Assert.True(frm.picPage1.Top < 0)
        Raise(frm.cmdHidePrev, "OnClick")
        Assert.False(frm.PrevBox.Visible)
    End Sub

    <Fact>
    Public Sub W5_PrinterSetupComputesThePrintableArea()
        Dim frm = Main()
        ' A clone of BlockMetadata is kept and put back after the call, so other tests see the
        ' original values.
        Dim saved = ConfigState.BlockMetadata.Clone()
        For row As Integer = 0 To 3
            ' Sets rows 0 to 3 and row 12 of column 0 to 1 before the printer is configured.
            ConfigState.BlockMetadata(row, 0) = 1
        Next
        ConfigState.BlockMetadata(12, 0) = 1
        frm.ConfigurePrinter()
        ConfigState.BlockMetadata = saved
        ' A 297 mm page height is A4 upright; the printable height of 246.2 is 297 less 50.8 mm,
        ' two inches, compared to three decimals.
        Assert.Equal(297.0, frm.VpePrinter.PageHeight)
        Assert.Equal(246.2, ConfigState.cdlgHeight, 3)
        Assert.Equal(159, ConfigState.ExportDpi)
    End Sub

    <Fact>
    Public Sub W5_LandscapeSwapsThePageAndPrintState1OpensThePreview()
        Dim frm = Main()
        Blocks().ModeBOS = 1
        Dim saved = ConfigState.BlockMetadata.Clone()
        ' Row 12 set to 2 for the current window is expected to swap the page to 297 by 210 mm;
        ' print state 1 makes ConfigurePrinter open the preview, and both values are reset
        ' afterwards.
        ConfigState.BlockMetadata(12, AppSettings.BlockWindowIndex) = 2
        frm._printState = 1
        frm.ConfigurePrinter()
        frm._printState = 0
        ConfigState.BlockMetadata = saved
        Assert.Equal(297.0, frm.VpePrinter.PageWidth)
        Assert.Equal(210.0, frm.VpePrinter.PageHeight)
        Assert.True(frm.PrevBox.Visible)
        ' The first preview page's right edge must lie within the primary screen.
        Assert.InRange(frm.PrevPage(0).Right, frm.PrevPage(0).Width, Screen.PrimaryScreen.Bounds.Width)
        Raise(frm.cmdHidePrev, "OnClick")
    End Sub

    <Fact>
    Public Sub W6_ToolbarListsHoldSizesAndScriptStyles()
        Dim frm = Main()
        ' The size list holds 16 entries, and the first, 8, becomes both the combo's text and the
        ' FontSize.
        frm.PopulateFontSizes()
        Dim sizes As ComboBoxTool = frm.SSActiveToolBars1New.Tools("ID_FontSize")
        Assert.Equal(16, sizes.ValueList.ValueListItems.Count)
        Assert.Equal("8", sizes.Text)
        Assert.Equal(8.0F, frm.FontSize)
        Dim styles As ComboBoxTool = frm.SSActiveToolBars1New.Tools("id_StyleTX")
        ' The style list shows "Scene/Action" first and holds "TRANSITION" as the data value of
        ' its fourth entry.
        Assert.Equal("Scene/Action", styles.ValueList.ValueListItems(0).DisplayText)
        Assert.Equal("TRANSITION", styles.ValueList.ValueListItems(3).DataValue)
    End Sub

    <Fact>
    Public Sub W7_StartupOptionsAreWrittenToTheIniFile()
        Dim frm = Main()
        frm.set_LastBlockName("chapter1.wbm")
        ' LoadStartupOptions is expected to write the last block name and LoadTutorial=0 to the
        ' [Options] section of WBLOCKS_Startup.INI in the data folder.
        frm.LoadStartupOptions()
        Dim ini As String = IO.File.ReadAllText(Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments) & "\Writer's Blocks\WBLOCKS_Startup.INI")
        Assert.Contains("[Options]", ini)
        Assert.Contains("LastAccessedDocumentName=chapter1.wbm", ini)
        Assert.Contains("LoadTutorial=0", ini)
    End Sub

    <Fact>
    Public Sub W8_LayoutButtonsFollowTheViewMode()
        Dim frm = Main()
        Dim tools = frm.SSActiveToolBars1New.Tools
        ' Both buttons are ticked first, so the check shows that Normal view clears them.
        CType(tools("id_DisplayLayoutPage"), StateButtonTool).Checked = True
        CType(tools("id_DisplayLayoutPrint"), StateButtonTool).Checked = True
        frm.UpdateViewModeButtons(TXTextControl.ViewMode.Normal)
        Assert.False(CType(tools("id_DisplayLayoutPage"), StateButtonTool).Checked)
        Assert.False(CType(tools("id_DisplayLayoutPrint"), StateButtonTool).Checked)
    End Sub

    <Fact>
    Public Sub W9_ANewBlocksWindowIsAMaximizedMdiChild()
        Dim frm = Main()
        ' BlockWindowIndex 1 makes OpenNewChildWindow fill slot 1, whose window gets the matching
        ' name and Tag; the index goes back to 0 and the child is closed afterwards.
        AppSettings.BlockWindowIndex = 1
        frm.OpenNewChildWindow()
        AppSettings.BlockWindowIndex = 0
        Dim child = AppSettings.mdiChildBlocks(1)
        Assert.Equal("frmBlocksNew_1", child.Name)
        Assert.Equal(1, child.Tag)
        Assert.Same(frm, child.MdiParent)
        Assert.Equal(FormWindowState.Maximized, child.WindowState)
        child.Close()
    End Sub

    <Fact>
    Public Sub W10_ScrollBarsArePlacedRoundTheBlocks()
        Dim frm = Main()
        ' Expected layout: HScroll1 sits beside Command3D5 on the same row, ends where VScroll1
        ' begins, and is the splitter distance less the button's width wide.
        frm.ArrangeScrollBars()
        Dim b = Blocks()
        Assert.True(b.HScroll1.Visible)
        Assert.Equal(b.HScroll1.Right, b.VScroll1.Left)
        Assert.Equal(b.HScroll1.Top, b.Command3D5.Top)
        Assert.Equal(b.Splitter.SplitterDistance - b.Command3D5.Width, b.HScroll1.Width)
    End Sub

    <Fact>
    Public Sub W12_ToolbarsFollowTheDisplayMenuAndEmptyCombosGetTheirText()
        Dim frm = Main()
        Dim display = CType(Item(frm, "id_MenuBar", "id_Display"), ToolStripDropDownButton)
        display.ShowDropDown()
        ' The entry toggles the standard toolbar: the first click hides it, the second shows it
        ' again.
        display.DropDownItems("id_DisplayHideStandardToolbar").PerformClick()
        Assert.False(frm.SSActiveToolBars1New.Toolbars("id_Standard").Visible)
        display.ShowDropDown()
        display.DropDownItems("id_DisplayHideStandardToolbar").PerformClick()
        Assert.True(frm.SSActiveToolBars1New.Toolbars("id_Standard").Visible)
        Dim zoom As ComboBoxTool = frm.SSActiveToolBars1New.Tools("ID_Zoom")
        ' With the zoom combo left empty, closing its drop-down must put the saved "150%" back and
        ' clear SavedEditText.
        frm.SavedEditText = "150%"
        zoom.Text = ""
        Raise(Item(frm, "id_Standard", "ID_Zoom"), "OnDropDownClosed")
        Assert.Equal("150%", zoom.Text)
        Assert.Equal("", frm.SavedEditText)
    End Sub

    <Fact>
    Public Sub W13_ToolClicksReachTheCodeThatServesThem()
        Dim frm = Main()
        Blocks().ModeBOS = 2
        Blocks().Text3(3).Text = "Block three"
        Blocks().MyActiveControl = Blocks().Text3(3)
        ' The Right tool reaches ApplyBlockFormatting for the focused block, as in W1.
        Item(frm, "id_Formatting", "ID_Right").PerformClick()
        Blocks().ModeBOS = 1
        Assert.Equal(HorizontalAlignment.Right, Blocks().Text3(3).SelectionAlignment)
        ' The Print tool opens the preview and switches the edit tools off until the preview is
        ' closed.
        Item(frm, "id_Standard", "ID_Print").PerformClick()
        Assert.True(frm.PrevBox.Visible)
        Assert.False(frm.SSActiveToolBars1New.Tools("ID_Cut").SharedProps.Enabled)
        Raise(frm.cmdHidePrev, "OnClick")
        Assert.True(frm.SSActiveToolBars1New.Tools("ID_Cut").SharedProps.Enabled)
    End Sub

    <Fact>
    Public Sub W14_SmallCommands()
        Dim frm = Main()
        frm._pageNumber = 5
        frm.ResetPageNumber()
        Assert.Equal(0, frm._pageNumber)
        Assert.False(frm.runningOnVistaOr2008Server())
        Assert.True(frm.UseLegacyRendering)
        ' GetThesaurusEngine must return the same object on each call.
        Assert.Same(PageViewer.BlockEditorForm.GetThesaurusEngine(), PageViewer.BlockEditorForm.GetThesaurusEngine())
        ConfigState.HeaderText = "Draft"
        ' Clearing the header empties HeaderText and marks the document modified.
        frm.OnClearHeaderClick(Nothing, EventArgs.Empty)
        Assert.Equal("", ConfigState.HeaderText)
        Assert.True(frm.get_IsModified())
        ' Settings opens the options dialog (closed here as soon as it shows).
        Dim opened As Boolean = False
        ' OnSettingsClick blocks while the options dialog is modal, so this timer closes the
        ' dialog when it appears and records that it opened.
        Dim closer As New Timer With {.Interval = 300}
        AddHandler closer.Tick, Sub()
                                    For Each f In Application.OpenForms.OfType(Of WB_4014D.frmPrefsNew)().ToList()
                                        opened = True
                                        f.Close()
                                    Next
                                End Sub
        closer.Start()
        frm.OnSettingsClick(Nothing, EventArgs.Empty)
        closer.Stop()
        Assert.True(opened)
    End Sub

    <Fact>
    Public Sub Edit_CutPasteAndAlignActOnTheFocusedTextOfItsView()
        Dim frm = Main()
        Dim b = Blocks()
        Dim panel = AppContext.MainFormAccessor.PowerPanelForm()
        b.ShowView(1)
        b.TXText1.Text = "manuscript"
        b.Text3(1).Text = "alpha beta"
        b.Text3(1).Focus()
        ' Selects the six characters "alpha " in block 1; Cut leaves "beta" and puts them on the
        ' clipboard.
        b.Text3(1).Select(0, 6)
        Item(frm, "id_Standard", "ID_Cut").PerformClick()
        Assert.Equal("beta", b.Text3(1).Text)
        ' The power panel's field while it has the focus: Paste, and Right aligns it.
        panel.Show()
        panel.Text1.Text = "panel"
        panel.Text1.Focus()
        ' With the panel field focused and the caret at 0, Paste gives "alpha panel" and Right
        ' aligns that field, leaving the block text alone.
        panel.Text1.Select(0, 0)
        Item(frm, "id_Standard", "ID_Paste").PerformClick()
        Item(frm, "id_Formatting", "ID_Right").PerformClick()
        Assert.Equal("alpha panel", panel.Text1.Text.TrimEnd())
        Assert.Equal(HorizontalAlignment.Right, panel.Text1.SelectionAlignment)
        Assert.Equal("beta", b.Text3(1).Text)
        ' The manuscript in view 3.
        b.ShowView(3)
        b.TXText1.Focus()
        b.TXText1.Selection.Start = 0
        b.TXText1.Selection.Length = 0
        ' In view 3 the Edit menu's Paste goes to the manuscript at position 0, giving "alpha
        ' manuscript", and the panel is unchanged.
        ClickMenu(frm, "id_Edit", "ID_Paste")
        b.ShowView(1)
        panel.Hide()
        Assert.Equal("alpha manuscript", b.TXText1.Text)
        Assert.Equal("alpha panel", panel.Text1.Text.TrimEnd())
    End Sub

    <Fact>
    Public Sub Display_OutlineModeGoesToView2AndBackAndTheToolsFollowTheView()
        Dim frm = Main()
        Dim tools = frm.SSActiveToolBars1New.Tools
        Blocks().ShowView(1)
        ' Outline mode switches to ModeBOS 2 and shows TXText2, the style combo and the layout
        ' tools; a second click returns to view 1 and undoes all of this.
        ClickMenu(frm, "id_Display", "id_DisplayOutlineMode")
        Assert.Equal(2, CInt(Blocks().ModeBOS))
        Assert.True(Blocks().TXText2.Visible)
        Assert.NotEqual("&Outline Mode", tools("id_DisplayOutlineMode").CaptionResolved)
        Assert.True(tools("id_StyleTX").SharedProps.Visible)
        Assert.True(tools("id_DisplayLayoutPage").SharedProps.Enabled)
        ClickMenu(frm, "id_Display", "id_DisplayOutlineMode")
        Assert.Equal(1, CInt(Blocks().ModeBOS))
        Assert.Equal("&Outline Mode", tools("id_DisplayOutlineMode").CaptionResolved)
        Assert.False(tools("id_StyleTX").SharedProps.Visible)
        Assert.False(tools("id_DisplayLayoutPage").SharedProps.Enabled)
    End Sub

    <Fact>
    Public Sub Edit_UndoRestoresTheBlockFontAfterBold()
        Dim frm = Main()
        Dim b = Blocks()
        b.ShowView(1)
        b.Text3(4).Text = "make it bold"
        ' The block starts regular; raising OnEnter first does what a user's click into the block
        ' does before Bold is applied.
        b.Text3(4).Font = New Font(b.Text3(4).Font, FontStyle.Regular)
        Raise(b.Text3(4), "OnEnter")
        Item(frm, "id_Formatting", "ID_Bold").PerformClick()
        Assert.True(b.Text3(4).Font.Bold)
        ClickMenu(frm, "id_Edit", "id_EditUndo")
        Assert.False(b.Text3(4).Font.Bold)
    End Sub

    <Fact>
    Public Sub DocumentCommandsHaveMenuEntries()
        Dim frm = Main()
        Dim b = Blocks()
        b.ShowView(3)
        b.TXText1.Text = "first line"
        b.TXText1.Selection.Start = 0
        b.TXText1.Selection.Length = 0
        ' The clipboard text is inserted at the caret at 0, in front of the manuscript.
        Clipboard.SetText("pasted ")
        ClickMenu(frm, "id_Edit", "id_EditPasteText")
        Assert.Equal("pasted first line", b.TXText1.Text)
        ClickMenu(frm, "id_Edit", "id_EditSelectAll")
        Assert.Equal(b.TXText1.Text, b.TXText1.Selection.Text)
        ClickMenu(frm, "id_Display", "id_DisplayRuler")
        ClickMenu(frm, "id_Display", "id_DisplayStatusBar")
        ' One click each on the Ruler and Status Bar entries hides both.
        Assert.False(b.TXRuler1.Visible Or b.TXStatusBar1.Visible)
        ' Each colour entry opens the colour dialog (closed here as soon as it shows).
        Dim opened As Integer = 0
        Dim closer As New Timer With {.Interval = 300}
        AddHandler closer.Tick, Sub()
                                    ' Any modal form is closed and counted, so the count of 3
                                    ' means each colour entry opened its own dialog.
                                    For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(o) o.Modal).ToList()
                                        opened += 1
                                        f.Close()
                                    Next
                                End Sub
        closer.Start()
        ' The manuscript view 3 is shown first, since colours are chosen only there.
        For Each key As String In New String() {"id_ToolsTextColor", "id_ToolsHighlightColor", "id_ToolsPageColor"}
            ClickMenu(frm, "id_Tools", key)
        Next
        closer.Stop()
        b.ShowView(1)
        Assert.Equal(3, opened)
    End Sub

    <Fact>
    Public Sub ToolbarBoxHidesAndShowsBothToolbars()
        Dim frm = Main()
        Dim b = Blocks()
        b.ShowView(3)
        ' The blocks window's toolbar entry hides both toolbars and unticks the hide-standard
        ' entry; the second click shows both and ticks the box again.
        Raise(b.mnuView_Toolbar, "OnClick")
        Assert.False(frm.Controls("id_Standard").Visible Or frm.Controls("id_Formatting").Visible)
        Assert.False(CType(frm.SSActiveToolBars1New.Tools("id_DisplayHideStandardToolbar"), StateButtonTool).Checked)
        Raise(b.mnuView_Toolbar, "OnClick")
        b.ShowView(1)
        Assert.True(frm.Controls("id_Standard").Visible And frm.Controls("id_Formatting").Visible)
        Assert.True(b.mnuView_Toolbar.Checked)
    End Sub

    <Fact>
    Public Sub Display_ALayoutEntryStaysTickedAndUnservedEntriesAreOffTheMenus()
        Dim frm = Main()
        Dim tools = frm.SSActiveToolBars1New.Tools
        Blocks().ShowView(3)
        ' Clicking Page layout twice keeps it ticked rather than toggling it off, and Normal stays
        ' unticked.
        ClickMenu(frm, "id_Display", "id_DisplayLayoutPage")
        ClickMenu(frm, "id_Display", "id_DisplayLayoutPage")
        Assert.True(CType(tools("id_DisplayLayoutPage"), StateButtonTool).Checked)
        Assert.False(CType(tools("id_DisplayLayoutNormal"), StateButtonTool).Checked)
        ClickMenu(frm, "id_Display", "id_DisplayLayoutNormal")
        Blocks().ShowView(1)
        Assert.True(CType(tools("id_DisplayLayoutNormal"), StateButtonTool).Checked)
        ' The QuickView and thesaurus entries are left off the menus, while their tools still
        ' exist in the toolbar manager.
        Assert.Null(CType(Item(frm, "id_MenuBar", "id_Display"), ToolStripDropDownButton).DropDownItems("id_DisplayQuickView"))
        Dim toolsMenu = CType(Item(frm, "id_MenuBar", "id_Tools"), ToolStripDropDownButton)
        toolsMenu.ShowDropDown()
        Assert.Null(toolsMenu.DropDownItems("id_keyotithesaurus"))
        toolsMenu.HideDropDown()
        Assert.True(tools.Exists("id_keyotithesaurus") And tools.Exists("id_DisplayQuickView"))
    End Sub

    <Fact>
    Public Sub W11_FileMenuShowsOneBackstagePageUntilAnotherCommand()
        Dim frm = Main()
        Dim file = CType(Item(frm, "id_MenuBar", "id_File"), ToolStripDropDownButton)
        file.ShowDropDown()
        ' Choosing Import and then Export leaves only the export page shown.
        file.DropDownItems("id_BStageImport").PerformClick()
        file.ShowDropDown()
        file.DropDownItems("id_BStageExport").PerformClick()
        Assert.True(frm.pnlBStage5Export.Visible)
        Assert.False(frm.pnlBStage6Import.Visible)
        ' Clicking RTF then PDF leaves only the PDF label visible.
        frm.cmdBStageExportRTF.PerformClick()
        frm.cmdBStageExportPDF.PerformClick()
        Assert.True(frm.lblBStageExportPDF.Visible)
        Assert.False(frm.lblBStageExportRTF.Visible)
        file.ShowDropDown()
        file.DropDownItems("id_BStageOpen").PerformClick()
        ' The chosen Open source is highlighted in LightSteelBlue, while Recent Files keeps the
        ' empty Color value.
        frm.cmdBStageOpenComputer.PerformClick()
        Assert.Equal(Color.LightSteelBlue, frm.cmdBStageOpenComputer.Appearance.BackColor)
        Assert.Equal(New Color, frm.cmdBStageOpenRecentFiles.Appearance.BackColor)
        ' Show Print Preview puts the blocks' print-out inside the print preview page.
        file.ShowDropDown()
        file.DropDownItems("id_BStagePrintPreview").PerformClick()
        ' Hiding the preview through this button takes the export page away and shows VpePrinter
        ' inside the print preview panel; a formatting command then hides the panel.
        Raise(frm.cmdHidePrevMDIvpePreview, "OnClick")
        Assert.False(frm.pnlBStage5Export.Visible)
        Assert.Same(frm.pnlBStage9PrintPreview, frm.VpePrinter.Parent)
        Assert.True(frm.VpePrinter.Visible)
        Item(frm, "id_Formatting", "ID_Left").PerformClick()
        Assert.False(frm.pnlBStage7PrintPreview.Visible)
    End Sub

    <Fact>
    Public Sub ClearHeaderEmptiesTheHeaderOfTheNextPreview()
        Dim frm = Main()
        Blocks().ModeBOS = 1
        ' Row 6 of column 0 is saved here and restored at the end.
        Dim saved = ConfigState.BlockMetadata(6, 0)
        ConfigState.BlockMetadata(6, 0) = "Draft"
        Dim file = CType(Item(frm, "id_MenuBar", "id_File"), ToolStripDropDownButton)
        file.ShowDropDown()
        file.DropDownItems("ID_ClearHeader").PerformClick()
        Item(frm, "id_Standard", "ID_Print").PerformClick()
        Raise(frm.cmdHidePrev, "OnClick")
        ' The header is expected to be the second to last object on page 1, half an inch down,
        ' which is 12.7 mm.
        Dim header = frm.VpePrinter.PageObjects(1)(frm.VpePrinter.PageObjects(1).Count - 2)
        Assert.Equal("", ConfigState.BlockMetadata(6, 0))
        Assert.Equal(0.5 * 25.4, header.Y, 3)
        Assert.Equal("", header.Text)
        ConfigState.BlockMetadata(6, 0) = saved
    End Sub

    <Fact>
    Public Sub AClickOnAPreviewPageZoomsIt()
        Dim frm = Main()
        Blocks().ModeBOS = 3
        Item(frm, "id_Standard", "ID_Print").PerformClick()
        Blocks().ModeBOS = 1
        Dim width As Integer = frm.picPage1.Width
        ' A left click on the page: it grows to 75% of its size, still smaller than the view.
        frm.picPage1.GetType().GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.picPage1, New Object() {New MouseEventArgs(MouseButtons.Left, 1, width \ 2, 10, 0)})
        Assert.True(frm.picPage1.Width > width)
        Assert.True(frm.scrollV.Visible)
        Raise(frm.cmdHidePrev, "OnClick")
    End Sub

    <Fact>
    Public Sub ClosePreviewIsInFrontOfThePreviewPage()
        Dim frm = Main()
        Blocks().ModeBOS = 3
        Item(frm, "id_Standard", "ID_Print").PerformClick()
        Blocks().ModeBOS = 1
        ' The centre of the close button is converted to PrevBox coordinates; GetChildAtPoint
        ' returns the topmost child there, which must be PrevCntrl and not the preview page.
        Dim centre As Point = frm.PrevBox.PointToClient(frm.cmdHidePrev.PointToScreen(New Point(frm.cmdHidePrev.Width \ 2, frm.cmdHidePrev.Height \ 2)))
        Assert.Same(frm.PrevCntrl, frm.PrevBox.GetChildAtPoint(centre))
        Raise(frm.cmdHidePrev, "OnClick")
    End Sub

End Class
