Option Strict Off
Option Explicit On

Imports System.Reflection
Imports Infragistics.Win.UltraWinToolbars
Imports WritersBlocks.State

''' <summary>
''' Power panel jobs (P1-P11) on the panel and the blocks window the program makes.
''' </summary>
Public Class PowerPanelTests

    ''' <summary>
    ''' Main window, fetched once per test class instance; tests read its toolbar tools, formatting
    ''' strip, AllowChildClose, CurrentAlignment and PendingSelection through it.
    ''' </summary>
    Private ReadOnly main As PageViewer.BlockEditorForm
    ''' <summary>
    ''' Blocks window; the constructor leaves it with ModeBOS 1, and tests that switch to 2 set it
    ''' back to 1 before they end.
    ''' </summary>
    Private ReadOnly win As WB_4014D.frmBlocksNew
    Private ReadOnly panel As FontFormatting.BoldToggleForm

    ''' <summary>
    ''' Starts the program (the main window opens its blocks window), activates the blocks window in
    ''' blocks view and shows the power panel as the main window's display tool does.
    ''' </summary>
    Public Sub New()
        ' Main is shown and messages pumped before the block child is activated, so the blocks
        ' window is active before the accessor hands it back. AllowChildClose is False so that
        ' closing the panel in tests leaves it alive (P6 checks both cases). Main is activated
        ' last so it, not the panel, has focus.
        main = AppContext.MainFormAccessor.MainForm()
        If Not main.Visible Then main.Show()
        Application.DoEvents()
        AppSettings.mdiChildBlocks(AppSettings.BlockWindowIndex).Activate()
        Application.DoEvents()
        win = AppContext.MainFormAccessor.GetBlocksForm()
        win.ModeBOS = 1
        main.AllowChildClose = False
        panel = AppContext.MainFormAccessor.PowerPanelForm()
        panel.Show()
        main.Activate()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Calls a protected On... method declared on Control by reflection, so a control's handlers
    ''' run without real mouse or keyboard input. Invoke dispatches virtually, so overrides in the
    ''' panel or blocks window run. A name that Control doesn't declare gives Nothing and the call
    ''' throws.
    ''' </summary>
    Private Shared Sub Raise(ByVal c As Control, ByVal method As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {e})
    End Sub

    ''' <summary>
    ''' Looks the key up in the main window's Infragistics toolbar tool collection; the tests set
    ''' tool values here before handing the tool to HandleToolClick.
    ''' </summary>
    Private Function Tool(ByVal key As String) As ToolBase
        Return main.SSActiveToolBars1New.Tools(key)
    End Function

    ''' <summary>
    ''' Clicks a tool of the main window's formatting toolbar.
    ''' </summary>
    Private Sub Press(ByVal key As String)
        ' The strip is found by name among the main window's direct child controls, and the item
        ' by its key; PerformClick raises the item's Click as a user click would.
        CType(main.Controls("id_Formatting"), ToolStrip).Items(key).PerformClick()
    End Sub

    ''' <summary>
    ''' Text is set before the box becomes the panel's active control, so the panel operation that
    ''' follows acts on this box and its new text.
    ''' </summary>
    Private Sub PanelField(ByVal box As Control, ByVal text As String)
        box.Text = text
        panel.MyActiveControl = box
    End Sub

    ''' <summary>
    ''' Bold of a field's text (all of it, for rich text).
    ''' </summary>
    Private Shared Function IsBold(ByVal c As Control) As Boolean
        ' A RichTextBox can hold several fonts, so its whole text is selected and the selection
        ' font read. This moves the selection as a side effect. It needs one font over the whole
        ' text, since SelectionFont is Nothing for mixed fonts.
        If Not TypeOf c Is RichTextBox Then Return c.Font.Bold
        CType(c, RichTextBox).SelectAll()
        Return CType(c, RichTextBox).SelectionFont.Bold
    End Function

    ''' <summary>
    ''' Each row gives a field and the number of undo entries one toggle is expected to add: one for
    ''' Text5 and Text3, none for TXText1 and Task.
    ''' </summary>
    <Theory>
    <InlineData("Text5", 1)>
    <InlineData("Text3", 1)>
    <InlineData("TXText1", 0)>
    <InlineData("Task", 0)>
    Public Sub P1_ToggleBoldFont_SingleBlockByFieldName(ByVal field As String, ByVal undos As Integer)
        win.ModeBOS = 2
        ' Task and Text3 are indexed per block, so block 2 is picked directly; any other name is
        ' read as a property by late binding, which Option Strict Off allows.
        Dim target As Control = If(field = "Task", win.Task(2), If(field = "Text3", win.Text3(2), CallByName(win, field, CallType.Get)))
        ' Starting from regular means the first toggle must turn bold on.
        target.Font = New Font(target.Font, FontStyle.Regular)
        target.Text = "abc"
        ' Called only for its side effect: in a rich box the whole text is selected, so the toggle
        ' covers all of it.
        IsBold(target)
        win.MyActiveControl = target
        Dim undo As Integer = win.UndoList.Count
        panel.ToggleBoldFont()
        Assert.True(IsBold(target))
        Assert.Equal(undo + undos, win.UndoList.Count)
        Assert.True(AppSettings.ToggleStateList(win.Tag).Modified)
        ' A second toggle must turn bold off again, which shows the call toggles rather than sets.
        panel.ToggleBoldFont()
        Assert.False(IsBold(target))
        win.ModeBOS = 1
    End Sub

    ''' <summary>
    ''' Text is "alpha beta" with "alpha" in a serif font and the rest sans. Selection 3..6 ("ha b")
    ''' spans both fonts. The test expects bold on that span with start 3 and length 4 kept. ModeBOS
    ''' is reset before the asserts, so a failed assert still leaves blocks view.
    ''' </summary>
    <Fact>
    Public Sub P1_BoldOfASelectionOverTwoFontsKeepsTheSelection()
        win.ModeBOS = 2
        Dim box As RichTextBox = win.Text3(2)
        box.Font = New Font("DejaVu Sans", 8)
        box.Text = "alpha beta"
        box.Select(0, 5)
        box.SelectionFont = New Font("DejaVu Serif", 8)
        box.Select(3, 4)
        win.MyActiveControl = box
        panel.ToggleBoldFont()
        win.ModeBOS = 1
        Assert.Equal({3, 4}, {box.SelectionStart, box.SelectionLength})
        Assert.True(box.SelectionFont.Bold)
    End Sub

    <Fact>
    Public Sub P1_BoldInBlocksView_OnlyTheClickedBlock_TitleBoxKeepsItsText()
        ' Every block from 1 to win.T starts regular, so any bold seen afterwards comes from the
        ' toolbar press.
        For n As Integer = 1 To win.T
            win.Text3(n).Font = New Font(win.Text3(n).Font, FontStyle.Regular)
            win.Task(n).Font = New Font(win.Task(n).Font, FontStyle.Regular)
        Next
        ' Block 1 is entered and then block 2. Bold is expected on block 2 only, the last one
        ' entered.
        Raise(win.Text3(1), "OnEnter", EventArgs.Empty)
        Raise(win.Text3(2), "OnEnter", EventArgs.Empty)
        Press("ID_Bold")
        Assert.False(win.Text3(1).Font.Bold)
        Assert.True(win.Text3(2).Font.Bold)
        ' The title box gets typed text and focus. Bold must keep that text and go to the Task box
        ' of block 2 (the clicked block), not block 1.
        win.Text5.Text = "typed title"
        Raise(win.Text5, "OnEnter", EventArgs.Empty)
        Press("ID_Bold")
        Assert.Equal("typed title", win.Text5.Text)
        Assert.True(win.Task(2).Font.Bold)
        Assert.False(win.Task(1).Font.Bold)
    End Sub

    ''' <summary>
    ''' The size tool reads 14 and the whole text is at 8. With a selection of 0..4, char 1 becomes
    ''' 14 and char 8 stays 8, and the tool keeps "14". With Select(0, 0) the whole text becomes 14,
    ''' so char 8 reads 14.
    ''' </summary>
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub P2_ApplyFontChange_WithAndWithoutSelection(ByVal selected As Boolean)
        win.ModeBOS = 2
        CType(Tool("ID_FontSize"), ComboBoxTool).Text = "14"
        PanelField(panel.Text1, "hello world")
        panel.Text1.SelectAll()
        panel.Text1.SelectionFont = New Font("DejaVu Sans", 8)
        panel.Text1.Select(0, If(selected, 5, 0))
        panel.ApplyFontChange()
        panel.Text1.Select(1, 1)
        Assert.Equal(14.0F, panel.Text1.SelectionFont.Size)
        panel.Text1.Select(8, 1)
        Assert.Equal(If(selected, 8.0F, 14.0F), panel.Text1.SelectionFont.Size)
        If selected Then Assert.Equal("14", CType(Tool("ID_FontSize"), ComboBoxTool).Text)
        win.ModeBOS = 1
    End Sub

    ''' <summary>
    ''' Alignment comes from the main window's CurrentAlignment, and applying it must flag the block
    ''' window's state as needing refresh. RestoreSelection with PendingSelection 4 and a 2..4
    ''' selection is expected to clear the pending value to 0 and collapse the selection.
    ''' </summary>
    <Fact>
    Public Sub P3_ApplyAlignment_And_RestoreSelection()
        PanelField(panel.Text1, "some text")
        main.CurrentAlignment = HorizontalAlignment.Center
        panel.ApplyAlignment()
        Assert.Equal(HorizontalAlignment.Center, panel.Text1.SelectionAlignment)
        Assert.True(AppSettings.ToggleStateList(win.Tag).NeedsRefresh)
        main.PendingSelection = 4
        panel.Text1.Select(2, 3)
        panel.RestoreSelection()
        Assert.Equal(0, main.PendingSelection)
        Assert.Equal(0, panel.Text1.SelectionLength)
    End Sub

    ''' <summary>
    ''' One HandleToolClick entry serves each tool key. Colour goes to Text1's selection, font and
    ''' size to Text2's whole font (marking state dirty), and style to the blocks window's active
    ''' control (Task 1), setting StyleChanged.
    ''' </summary>
    <Fact>
    Public Sub P4_HandleToolClick_EachKey()
        PanelField(panel.Text1, "colour me")
        panel.Text1.Select(0, 6)
        CType(Tool("ID_ColorText"), PopupColorPickerTool).SelectedColor = Color.Red
        panel.HandleToolClick(main, New ToolClickEventArgs(Tool("ID_ColorText")))
        Assert.Equal(Color.Red.ToArgb(), panel.Text1.SelectionColor.ToArgb())

        PanelField(panel.Text2, "title")
        CType(Tool("ID_Font"), ComboBoxTool).Text = "DejaVu Serif"
        panel.HandleToolClick(main, New ToolClickEventArgs(Tool("ID_Font")))
        Assert.Equal("DejaVu Serif", panel.Text2.Font.Name)
        CType(Tool("ID_FontSize"), ComboBoxTool).Text = "16"
        panel.HandleToolClick(main, New ToolClickEventArgs(Tool("ID_FontSize")))
        Assert.Equal(16.0F, panel.Text2.Font.Size)
        Assert.True(AppSettings.ToggleStateList(win.Tag).IsDirty)

        win.MyActiveControl = win.Task(1)
        CType(Tool("ID_Style"), ComboBoxTool).Text = "Italic"
        panel.HandleToolClick(main, New ToolClickEventArgs(Tool("ID_Style")))
        Assert.True(win.Task(1).Font.Italic)
        Assert.True(AppSettings.ToggleStateList(win.Tag).StyleChanged)
    End Sub

    <Fact>
    Public Sub P5_Zoom_StepsOf20()
        ' Two zoom-in clicks must add 40 in total, 20 each. From 100: 140%, ZoomFactor 1.40 and
        ' label "140%". Two zoom-outs bring the footnote box Text1f back to 1.00, so zoom reaches
        ' both boxes. Factors are compared to 2 decimals.
        Dim start As Integer = panel.PanelZoomPercent
        panel.mnuZoomIn.PerformClick()
        panel.mnuZoomIn.PerformClick()
        Assert.Equal(start + 40, CInt(panel.PanelZoomPercent))
        Assert.Equal((start + 40) / 100.0F, panel.Text1.ZoomFactor, 2)
        Assert.Equal((start + 40) & "%", panel.Label5.Text)
        panel.mnuZoomOut.PerformClick()
        panel.mnuZoomOut.PerformClick()
        Assert.Equal(start / 100.0F, panel.Text1f.ZoomFactor, 2)
    End Sub

    <Fact>
    Public Sub P6_CloseHidesOrStaysOpen()
        ' Cancel hides without disposing. Close also leaves the panel alive while AllowChildClose
        ' is False, and disposes it once that is True. The flag is reset before the accessor is
        ' asked again, and the accessor must then return a new panel. xUnit builds a fresh class
        ' instance per test, so later tests get the new panel.
        panel.mnuCancel.PerformClick()
        Assert.False(panel.Visible)
        Assert.False(panel.IsDisposed)
        panel.Show()
        panel.Close()
        Assert.False(panel.IsDisposed)
        main.AllowChildClose = True
        panel.Close()
        Assert.True(panel.IsDisposed)
        main.AllowChildClose = False
        Assert.NotSame(panel, AppContext.MainFormAccessor.PowerPanelForm())
    End Sub

    <Fact>
    Public Sub P7_ResizeByGrips()
        ' Cursor is placed 420 by 200 from the panel's top-left. Widths are compared with the
        ' actual MousePosition, so a cursor clamped by the screen edge still matches. Dragging the
        ' right grip sets the width to the cursor's x offset, and the bottom grip sets the height
        ' to its y offset.
        Cursor.Position = New Point(panel.Left + 420, panel.Top + 200)
        Application.DoEvents()
        Raise(panel.RightR, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 0, 0, 0))
        Assert.Equal(Control.MousePosition.X - panel.Left, panel.Width)
        Raise(panel.DownR, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 0, 0, 0))
        Assert.Equal(Control.MousePosition.Y - panel.Top, panel.Height)
    End Sub

    <Fact>
    Public Sub P8_SplitterOrientation()
        ' The splitter is assumed to start vertical (0). One toggle gives Horizontal with stored
        ' value 1, and a second gives Vertical and 0 again.
        panel.ToggleSplitterOrientation()
        Assert.Equal(Orientation.Horizontal, panel.ppSplitter.Orientation)
        Assert.Equal(1, CInt(panel.SplitterOrientation))
        panel.ToggleSplitterOrientation()
        Assert.Equal(Orientation.Vertical, panel.ppSplitter.Orientation)
        Assert.Equal(0, CInt(panel.SplitterOrientation))
    End Sub

    <Fact>
    Public Sub P9_EditMessageToActiveControl()
        ' With "hello " (0..5) selected, the message sent to the active control is expected to
        ' remove it, leaving "world".
        PanelField(panel.Text1, "hello world")
        panel.Text1.Select(0, 6)
        panel.SendMessageToActiveControl(&H300)
        Assert.Equal("world", panel.Text1.Text)
    End Sub

    <Fact>
    Public Sub P10_PanelMenu()
        ' The menu button opens the context menu. The first popup item flips win.mPopup(0) and
        ' sets the minimum width: 250 if it was checked before, otherwise 0.
        Raise(panel.cmdMenu, "OnClick", EventArgs.Empty)
        Assert.True(panel.ContextMenu.Visible)
        panel.ContextMenu.Close()
        Dim was As Boolean = win.mPopup(0).Checked
        panel.mnuPopupFirst.PerformClick()
        Assert.Equal(Not was, win.mPopup(0).Checked)
        Assert.Equal(If(was, 250, 0), panel.MinimumSize.Width)
        ' Cutting "abc " (0..3) leaves "def", and paste-after appends the cut text at the end,
        ' giving "defabc ". A right-click on Text1 must show the menu and record "T1" as the quick
        ' view source.
        win.MyActiveControl = win.Text3(2)
        win.Text3(2).Text = "abc def"
        win.Text3(2).Select(0, 4)
        panel.mnuCut.PerformClick()
        Assert.Equal("def", win.Text3(2).Text)
        panel.mnuPasteAfter.PerformClick()
        Assert.Equal("defabc ", win.Text3(2).Text)
        Raise(panel.Text1, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
        Assert.True(panel.ContextMenuShown)
        Assert.Equal("T1", panel.QuickViewSource)
    End Sub

    <Fact>
    Public Sub P11_PanelEvents()
        ' One drop object serves both targets, and each target must set its own flag; And
        ' evaluates both sides.
        Dim drop As New DragEventArgs(New DataObject(DataFormats.Text, "dropped"), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
        Raise(panel, "OnDragDrop", drop)
        Raise(panel.Text1, "OnDragDrop", drop)
        Assert.True(panel.FormDropped And panel.TextDropped)
        ' Hiding the panel disables the main window's quick view tool, and showing it enables the
        ' tool again.
        panel.Hide()
        Assert.False(Tool("id_DisplayQuickView").SharedProps.Enabled)
        panel.Show()
        Assert.True(Tool("id_DisplayQuickView").SharedProps.Enabled)

        PanelField(panel.Text1, "find the word")
        ' The saved start 5 and length 3 in "find the word" cover chars 5..7, "the". The timer is
        ' expected to select them, clear the pending flag and switch itself off. The loop pumps
        ' messages for up to two seconds while it runs.
        AppSettings.SearchSelectionPending = 1 : AppSettings.BlockStyleIndex = 3
        AppSettings.SavedSelectionStart = 5 : AppSettings.SavedSelectionLength = 3
        panel.Timer5.Enabled = True
        Dim until As Date = Now.AddSeconds(2)
        While panel.Timer5.Enabled AndAlso Now < until
            Application.DoEvents()
        End While
        Assert.Equal("the", panel.Text1.SelectedText)
        Assert.Equal(0, CInt(AppSettings.SearchSelectionPending))

        ' Losing focus must return Text2's text colour to black.
        panel.Text2.ForeColor = Color.Red
        Raise(panel.Text2, "OnLostFocus", EventArgs.Empty)
        Assert.Equal(Color.Black.ToArgb(), panel.Text2.ForeColor.ToArgb())
        ' Zoom is 1.5 before a 120-delta wheel event, and the stored quick view zoom is expected
        ' to read 1.5 afterwards.
        panel.Text1.ZoomFactor = 1.5F
        Raise(panel.Text1, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120))
        Assert.Equal(1.5F, AppSettings.QuickViewZoomFactor, 2)
    End Sub

    <Fact>
    Public Sub P1_BoldInAClickedColumnLabel()
        ' Clicking column label 3 then pressing Bold must bold it. The entry at the old undo
        ' count, the first one added, must hold that label as Item1.
        win.ModeBOS = 2
        win.UserLabel(3).Font = New Font(win.UserLabel(3).Font, FontStyle.Regular)
        Raise(win.UserLabel(3), "OnClick", EventArgs.Empty)
        Dim undo As Integer = win.UndoList.Count
        Press("ID_Bold")
        win.ModeBOS = 1
        Assert.True(win.UserLabel(3).Font.Bold)
        Assert.Same(win.UserLabel(3), win.UndoList(undo).Item1)
    End Sub

    <Fact>
    Public Sub P4_FontAndSizeToolsActOnTheUsersSelection()
        ' The font tool applied to "alpha" (0..4) must keep the 5-character selection. Char 7
        ' stays Sans and char 1 becomes Serif.
        PanelField(panel.Text1, "alpha beta")
        panel.Text1.SelectAll()
        panel.Text1.SelectionFont = New Font("DejaVu Sans", 8)
        panel.Text1.Select(0, 5)
        CType(Tool("ID_Font"), ComboBoxTool).Text = "DejaVu Serif"
        panel.HandleToolClick(main, New ToolClickEventArgs(Tool("ID_Font")))
        Assert.Equal(5, panel.Text1.SelectionLength)
        panel.Text1.Select(7, 1)
        Assert.Equal("DejaVu Sans", panel.Text1.SelectionFont.Name)
        panel.Text1.Select(1, 1)
        Assert.Equal("DejaVu Serif", panel.Text1.SelectionFont.Name)
        ' With only a caret at 3, the size tool must keep the caret at 3 and set the box's own
        ' Font to 12.
        panel.Text1.Select(3, 0)
        CType(Tool("ID_FontSize"), ComboBoxTool).Text = "12"
        panel.HandleToolClick(main, New ToolClickEventArgs(Tool("ID_FontSize")))
        Assert.Equal(3, panel.Text1.SelectionStart)
        Assert.Equal(12.0F, panel.Text1.Font.Size)
        ' A selection over two fonts takes the new size too, in the text and in the footnote.
        For Each box As RichTextBox In {panel.Text1, panel.Text1f}
            ' "alpha" is serif and the rest sans. Selection 3..6 spans both, and char 6 ("b") lies
            ' inside it, so it must read 16.
            PanelField(box, "alpha beta")
            box.Select(0, 5)
            box.SelectionFont = New Font("DejaVu Serif", 8)
            box.Select(3, 4)
            CType(Tool("ID_FontSize"), ComboBoxTool).Text = "16"
            panel.HandleToolClick(main, New ToolClickEventArgs(Tool("ID_FontSize")))
            box.Select(6, 1)
            Assert.Equal(16.0F, box.SelectionFont.Size)
        Next
    End Sub

    <Fact>
    Public Sub P10_MenuAndCloseButtonsAtTheirSize_NoMenuItemForTheMenuItself()
        ' The buttons must keep these exact sizes, and the menu must have no "mnuShowMenu" entry.
        ' The close button hides the panel.
        Assert.Equal(New Size(18, 10), panel.cmdMenu.Size)
        Assert.Equal(New Size(14, 14), panel.cmdClose.Size)
        Raise(panel.cmdMenu, "OnClick", EventArgs.Empty)
        Assert.True(panel.ContextMenu.Visible)
        Assert.False(panel.ContextMenu.Items.ContainsKey("mnuShowMenu"))
        panel.ContextMenu.Close()
        Raise(panel.cmdClose, "OnClick", EventArgs.Empty)
        Assert.False(panel.Visible)
    End Sub

    <Fact>
    Public Sub P10_CopyOfAnEmptyBlock_CutOfNothing_AndALinkLeaveTheProgramRunning()
        ' Copy from an empty block and a cut with an empty selection must raise no error, and the
        ' cut leaves "abc" unchanged.
        win.Text3(3).Text = ""
        Raise(win.Text3(3), "OnEnter", EventArgs.Empty)
        panel.mnuCopyTo.PerformClick()
        win.Text3(2).Text = "abc"
        Raise(win.Text3(2), "OnEnter", EventArgs.Empty)
        win.Text3(2).Select(1, 0)
        panel.mnuCut.PerformClick()
        Assert.Equal("abc", win.Text3(2).Text)
        Dim seen As String = ""
        ' A Windows Forms timer ticks on the UI thread, even inside a modal dialog's message loop,
        ' so it can answer any message box opened during the blocking Invoke. It collects each
        ' box's label text and closes the box with OK. OpenForms is copied with ToList before
        ' closing boxes. Texts are concatenated, so a second message would fail the equality
        ' check.
        Dim answer As New Timer With {.Interval = 200}
        AddHandler answer.Tick, Sub()
                                    For Each f As WB_4014D.ShowMessage In Application.OpenForms.OfType(Of WB_4014D.ShowMessage).ToList()
                                        seen &= f.lblMessage.Text
                                        f.DialogResult = DialogResult.OK
                                    Next
                                End Sub
        answer.Start()
        GetType(RichTextBox).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(panel.Text1, New Object() {New LinkClickedEventArgs("http://example.invalid/")})
        answer.Stop()
        Assert.Equal("Can't open link: http://example.invalid/", seen)
    End Sub

    <Fact>
    Public Sub P11_TextDraggedOverThePanelOrItsQuickViewIsTaken()
        For Each target As Control In New Control() {panel, panel.Text1}
            ' The source allows Copy and Move and the effect starts as None. Drag-enter must
            ' accept the text with Copy on both the form and Text1, and both must allow drops.
            Dim drag As New DragEventArgs(New DataObject(DataFormats.Text, "dropped"), 0, 0, 0, DragDropEffects.Copy Or DragDropEffects.Move, DragDropEffects.None)
            Assert.True(target.AllowDrop)
            Raise(target, "OnDragEnter", drag)
            Assert.Equal(DragDropEffects.Copy, drag.Effect)
        Next
    End Sub

End Class
