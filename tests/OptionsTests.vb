Option Strict Off
Option Explicit On
Imports System.Linq
Imports System.Reflection
Imports ApiState
Imports WritersBlocks.State
Imports WB_4014D

''' <summary>
''' The Options dialog (frmPrefsNew) jobs O1-O10 and the rules they rest on.
''' </summary>
Public Class OptionsTests
    Implements IDisposable

    ''' <summary>
    ''' Column of the settings tables that belongs to the blocks window. Each test below reads and
    ''' writes its rows as ConfigState.BlockTitles(row, idx) or ConfigState.PageNotes(row, idx).
    ''' </summary>
    Private ReadOnly idx As Short = AppSettings.BlockWindowIndex
    Private ReadOnly prefs As frmPrefsNew

    ''' <summary>
    ''' Settings tables as the start sizes them, and the dialog opened as the main window's Options
    ''' command makes it (shown modeless here so the test can work it).
    ''' </summary>
    Public Sub New()
        ConfigState.SizeSettingsTables()
        ' Windows a test opened stay open: their states keep the same length as the window list.
        ReDim Preserve AppSettings.ToggleStateList(UBound(AppSettings.UntitledWindows))
        ' A new dialog is built for every test and shown with Show rather than ShowDialog. The
        ' test keeps running and can drive the controls directly. DoEvents then lets the dialog's
        ' load and pending messages finish before any assertion reads it.
        prefs = New frmPrefsNew()
        prefs.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Disposes the dialog even when a test has already closed it with OK or Cancel, or has swapped
    ''' in a second dialog.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        prefs.Dispose()
    End Sub

    ''' <summary>
    ''' Reads the dialog's private change flag by reflection. With Option Strict Off, the boxed
    ''' value converts to Short on return.
    ''' </summary>
    Private Function Changed() As Short
        Return GetType(frmPrefsNew).GetField("_preferenceState", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(prefs)
    End Function

    ''' <summary>
    ''' Raises a protected event method (OnClick, OnEnter, OnKeyPress, OnLeave) of a control.
    ''' </summary>
    Private Shared Sub Raise(ctl As Control, name As String, args As EventArgs)
        ' The method is looked up on Control, where OnClick and the other On* methods are
        ' protected. Invoking it still dispatches to the control's own override, so the control's
        ' handlers run as they would for real input.
        GetType(Control).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ctl, New Object() {args})
    End Sub

    ''' <summary>
    ''' Answers the next modal window the code opens: apply runs on it, then its OK button is pressed.
    ''' </summary>
    Private Shared Sub AnswerNextDialog(apply As Action(Of Form))
        ' This is a Windows Forms timer, so its Tick is handled on the UI thread. The modal
        ' dialog's own message loop dispatches it, which is how the handler runs while ShowDialog
        ' blocks the test. The timer must therefore be started before the call that opens the
        ' dialog.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick,
            Sub()
                ' Takes the last open form that is modal, which is the dialog just opened. If none
                ' is open yet, the handler returns and tries again on the next tick, every 200 ms.
                Dim dlg As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal)
                If dlg Is Nothing Then Exit Sub
                ' Stopped before apply and the OK click, so a later tick cannot answer the same
                ' dialog twice or a dialog opened afterwards.
                t.Stop()
                apply(dlg)
                Dim ok As Button = FindOk(dlg)
                ok.PerformClick()
            End Sub
        t.Start()
    End Sub

    ''' <summary>
    ''' Depth-first search through nested containers. It returns the first Button whose text is
    ''' exactly "OK", or Nothing when no descendant matches.
    ''' </summary>
    Private Shared Function FindOk(parent As Control) As Button
        For Each ctl As Control In parent.Controls
            If TypeOf ctl Is Button AndAlso ctl.Text = "OK" Then Return ctl
            Dim inner As Button = FindOk(ctl)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub O1_OptionsCommandOpensTheDialogWithListsAndSettings()
        ' Row 1 = "1" should show as a ticked ChkAutoCen, and row 6 = "7" as the blocks-per-column
        ' text. Both are the first two values expected below.
        ConfigState.BlockTitles(1, idx) = "1"
        ConfigState.BlockTitles(6, idx) = "7"
        Dim seen As New List(Of Object)
        AnswerNextDialog(Sub(dlg)
                             Dim f As frmPrefsNew = dlg
                             seen.AddRange({f.ChkAutoCen.Checked, f.TextBlocksPerColumn.Text, f.cboMaxBlockSize.Items.Count, f.cboAutoMaxSize.Items.Count, f.picPanel1.Visible, f.picPanel6 IsNot Nothing, f.lblTitleFont.Text})
                         End Sub)
        ' Opens the dialog modally through the main window's command. The handler above copies the
        ' shown values while the dialog is open and then presses OK, which returns control here.
        AppContext.MainFormAccessor.MainForm().OnSettingsClick(Nothing, EventArgs.Empty)
        Dim n As Integer = AppSettings.MaxBlockSizeChoices.Length
        ' With n block-size choices, cboMaxBlockSize lists n + 1 items and cboAutoMaxSize lists n.
        ' Page 1 is the one visible on opening.
        Assert.Equal(New Object() {True, "7", n + 1, n, True, True, "Title Font:  Arial, 10 pt"}, seen.ToArray())
    End Sub

    <Fact>
    Public Sub O2_AnyChangeMarksTheDialogChanged()
        ' Loading the dialog leaves the flag at 0. The first edit of any field sets it to 1.
        Assert.Equal(0S, Changed())
        prefs.TextIncrement.Text = "3"
        Assert.Equal(1S, Changed())
    End Sub

    <Fact>
    Public Sub O3_PickedColourIsStoredAndCustomColoursWritten()
        AppContext.MainFormAccessor.MainForm().Show()
        Application.DoEvents()
        ' The fixture's dialog is closed, and this test works on a second one, f. Dispose still
        ' disposes prefs afterwards.
        prefs.Close()
        Dim f As New frmPrefsNew()
        f.Show()
        f.ShowPage(2)
        AnswerNextDialog(Sub(dlg)
                             ' The colour and custom colours are set on the shared picker before
                             ' OK is pressed, so the dialog reads them as the user's choice.
                             AppContext.MainFormAccessor.DialogHost().ColorPicker.Color = Color.Red
                             AppContext.MainFormAccessor.DialogHost().ColorPicker.CustomColors = New Integer() {255, 65280}
                         End Sub)
        f.CmdColorBlocks.PerformClick()
        Assert.Equal(Color.Red.ToArgb(), f.shpColorBlock.BackColor.ToArgb())
        f.CmdOK.PerformClick()
        ' Stored as a Win32 COLORREF, with red in the low byte: red becomes 255 and green becomes
        ' 65280, as in the custom colours written below.
        Assert.Equal("255", ConfigState.PageNotes(21, idx))
        Assert.StartsWith("255,65280", GetSetting(AppSettings.RegistrySectionName, "Options", "CustomColors", ""))
    End Sub

    <Fact>
    Public Sub O4_PickedFontIsDescribedAndStored()
        AnswerNextDialog(Sub(dlg) AppContext.MainFormAccessor.DialogHost().FontPicker.Font = New Font(FontFamily.GenericSansSerif, 12, FontStyle.Bold))
        prefs.ShowPage(2)
        prefs.CmdFontText.PerformClick()
        Dim name As String = FontFamily.GenericSansSerif.Name
        Assert.Equal("Text Font:  " & name & ", 12 pt, Bold", prefs.lblTextFont.Text)
        ' Kept so the assertion below can show that picking the footnote font leaves the title
        ' font label unchanged.
        Dim title As String = prefs.lblTitleFont.Text
        AnswerNextDialog(Sub(dlg) AppContext.MainFormAccessor.DialogHost().FontPicker.Font = New Font(FontFamily.GenericSansSerif, 12, FontStyle.Bold))
        prefs.ShowPage(5)
        prefs.CmdFoot2.PerformClick()
        Assert.Equal("Footnote Font:  " & name & ", 12 pt, Bold", prefs.lblFootnoteFont.Text)
        Assert.Equal(title, prefs.lblTitleFont.Text)
        prefs.CmdOK.PerformClick()
        ' After OK, row 7 holds the picked family name and row 9 holds "True" from the Bold style.
        Assert.Equal(name, ConfigState.PageNotes(7, idx))
        Assert.Equal("True", ConfigState.PageNotes(9, idx))
    End Sub

    <Fact>
    Public Sub O5_OkStoresTheSettingsAndCloses()
        prefs.chkAutoType.Checked = True
        prefs.AutoSaveText.Text = "25"
        prefs.CmdOK.PerformClick()
        ' A ticked auto-type box is stored as "1" in row 26, and the auto-save text goes to row 3
        ' unchanged.
        Assert.Equal("1", ConfigState.BlockTitles(26, idx))
        Assert.Equal("25", ConfigState.BlockTitles(3, idx))
        Assert.False(prefs.Visible)
    End Sub

    <Fact>
    Public Sub O6_AutoTypeListTicksAreApplied()
        ' The auto-type list dialog rewrites this file, so its lines are kept and written back in
        ' Finally for later tests.
        Dim saved() As String = IO.File.ReadAllLines(frmAutoTypeList.ListFile)
        Try
            AnswerNextDialog(Sub(dlg) CType(dlg, frmAutoTypeList).tvwAutoType.Nodes(0).Nodes(0).Checked = False)
            prefs.ShowPage(6)
            prefs.cmdAutoTypeSettings.PerformClick()
            ' Lines are tab-separated. The unticked first entry is written with a trailing 0.
            Assert.Contains("teh" & vbTab & "the" & vbTab & "0", IO.File.ReadAllLines(frmAutoTypeList.ListFile))
        Finally
            IO.File.WriteAllLines(frmAutoTypeList.ListFile, saved)
        End Try
    End Sub

    <Fact>
    Public Sub O7_PageButtonsShowTheirPage()
        ' Page 4 is shown by clicking its label picture, and page 6 by clicking its button
        ' picture. Both routes hide the page that was visible, and page 6's caption reads "Size".
        Raise(prefs.picLabel4, "OnClick", EventArgs.Empty)
        Assert.True(prefs.picPanel4.Visible)
        Assert.False(prefs.picPanel1.Visible)
        Raise(prefs.PicButton6, "OnClick", EventArgs.Empty)
        Assert.True(prefs.picPanel6.Visible)
        Assert.Equal("Size", prefs.lblSelectedTab.Text)
    End Sub

    <Fact>
    Public Sub O8_NumberFieldsTakeDigitsAndPutBackNonNumbers()
        ' Handled = True means the keystroke is swallowed. The letter is dropped, while the digit
        ' reaches the box.
        Dim letter As New KeyPressEventArgs("x"c), digit As New KeyPressEventArgs("4"c)
        Raise(prefs.TextFirstBlock, "OnKeyPress", letter)
        Raise(prefs.TextFirstBlock, "OnKeyPress", digit)
        Assert.True(letter.Handled)
        Assert.False(digit.Handled)
        ' Emptying the field between Enter and Leave makes Leave write "1" back.
        Raise(prefs.TextFirstBlock, "OnEnter", EventArgs.Empty)
        prefs.TextFirstBlock.Text = ""
        Raise(prefs.TextFirstBlock, "OnLeave", EventArgs.Empty)
        Assert.Equal("1", prefs.TextFirstBlock.Text)
    End Sub

    <Fact>
    Public Sub O9_LinkPreviewFollowsTheLists()
        prefs.ShowPage(5)
        ' Only the line of the chosen style and the image of the chosen arrow are visible. Each
        ' preview array is indexed by the list's SelectedIndex.
        prefs.cmbLinkStyle.SelectedIndex = 2
        prefs.cmbLinkArrow.SelectedIndex = 0
        Assert.True(prefs.lineLinkStyle(2).Visible)
        Assert.False(prefs.lineLinkStyle(0).Visible)
        Assert.True(prefs.ImgArrow(0).Visible)
        Assert.False(prefs.ImgArrow(1).Visible)
    End Sub

    <Fact>
    Public Sub O10_PowerPanelStateFollowsThePanel()
        Dim windows() As frmBlocksNew = AppSettings.UntitledWindows
        ' Two-slot lists make column 1 exist for the power panel state written below. The real
        ' arrays are put back in Finally.
        ReDim AppSettings.UntitledWindows(1)
        ReDim AppSettings.ToggleStateList(1)
        Try
            AppContext.MainFormAccessor.PowerPanelForm().Visible = False
            prefs.UpdatePPStats()
            Assert.Equal("0", ConfigState.BlockTitles(2, 1))
            Assert.Equal("Show Power Panel", AppContext.MainFormAccessor.MainForm().SSActiveToolBars1New.Tools("id_DisplayHidePowerPanel").SharedProps.Caption)
        Finally
            AppSettings.UntitledWindows = windows
            ' ReDim without Preserve gives a cleared state list, resized to match the restored
            ' window list again.
            ReDim AppSettings.ToggleStateList(UBound(windows))
        End Try
    End Sub

    <Fact>
    Public Sub IndeterminateCheckboxCountsAsOn()
        prefs.ChkAutoCen.CheckState = CheckState.Indeterminate
        prefs.CmdOK.PerformClick()
        ' An indeterminate box is stored as "1", the same as a ticked one.
        Assert.Equal("1", ConfigState.BlockTitles(1, idx))
    End Sub

    <Fact>
    Public Sub FontLabelNamesSizeAndStyles()
        Dim staged As String() = GetType(frmPrefsNew).GetField("_fontSettings", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(prefs)
        ' Traced through FontLabelText: index 30 gives "Courier" and 31 gives "9 pt". Index 32 and
        ' 34, both "False", add nothing. Index 33 and 35, both "True", add "Italic" and
        ' "Strikethru" in that order.
        staged(30) = "Courier" : staged(31) = "9" : staged(32) = "False" : staged(33) = "True" : staged(34) = "False" : staged(35) = "True"
        Assert.Equal("Link Font:  Courier, 9 pt, Italic, Strikethru", prefs.FontLabelText("Link Font", 30))
    End Sub

    <Fact>
    Public Sub CancelLeavesTheSettingsUntouched()
        prefs.ChkAutoScroll.Checked = True
        prefs.TextLastColumn.Text = "99"
        prefs.CmdCancel.PerformClick()
        ' Rows 5 and 11 keep "0" and "10", the values SizeSettingsTables gave them, because Cancel
        ' discards the edits.
        Assert.Equal("0", ConfigState.BlockTitles(5, idx))
        Assert.Equal("10", ConfigState.BlockTitles(11, idx))
        Assert.False(prefs.Visible)
    End Sub

    <Fact>
    Public Sub OkShowsTheSettingsInTheActiveAndANewBlocksWindow()
        Dim main = AppContext.MainFormAccessor.MainForm()
        If Not main.Visible Then main.Show()
        AppSettings.mdiChildBlocks(idx).Activate()
        Application.DoEvents()
        Try
            prefs.ShowPage(2)
            AnswerNextDialog(Sub(dlg) AppContext.MainFormAccessor.DialogHost().ColorPicker.Color = Color.Blue)
            prefs.CmdColorBlocks.PerformClick()
            AnswerNextDialog(Sub(dlg) AppContext.MainFormAccessor.DialogHost().FontPicker.Font = New Font(FontFamily.GenericSansSerif, 12, FontStyle.Bold))
            prefs.CmdFontText.PerformClick()
            prefs.TextBlocksPerColumn.Text = "3"
            prefs.CmdOK.PerformClick()
            ' The window opened after OK must take the new settings too, so both it and the active
            ' window are checked.
            WriterBlocks.DocumentCommands.OpenNewDocumentWindow()
            For Each w As frmBlocksNew In {AppSettings.mdiChildBlocks(idx), AppContext.MainFormAccessor.GetBlocksForm()}
                Assert.Equal(Color.Blue.ToArgb(), w.Text3(1).BackColor.ToArgb())
                Assert.Equal(New Object() {12.0F, True}, New Object() {w.Text3(1).Font.Size, w.Text3(1).Font.Bold})
                ' Blocks 1-3 fill the first column; block 4 heads the second.
                Assert.Equal(w.Task(1).Left, w.Task(3).Left)
                ' With 3 blocks per column, block 4 starts the second column, 190 pixels to the
                ' right of block 1 at the same top.
                Assert.Equal(New Point(w.Task(1).Left + 190, w.Task(1).Top), w.Task(4).Location)
            Next
            AppContext.MainFormAccessor.GetBlocksForm().Close()
        Finally
            ' The tables are reset and reapplied to the blocks window, so later tests see the
            ' start's settings and not blue, bold, 3-per-column.
            ConfigState.SizeSettingsTables()
            AppSettings.mdiChildBlocks(idx).ApplyOptions()
        End Try
    End Sub

    <Fact>
    Public Sub EveryShownSettingIsKeptAndShownOnReopening()
        prefs.ChkAutoSave.Checked = True
        prefs.cmbAppStyleTheme.SelectedIndex = 2
        prefs.ChkStandardTool.Checked = True
        prefs.ChkFormatTool.Checked = True
        prefs.chkShowFootnotes.Checked = True
        prefs.TextFoot2.Text = "b"
        prefs.chkEnlargeOnly.Checked = True
        prefs.cmbAspectRatio.SelectedIndex = 1
        prefs.CmdOK.PerformClick()
        Dim seen As New List(Of Object)
        AnswerNextDialog(Sub(dlg)
                             Dim f As frmPrefsNew = dlg
                             seen.AddRange({f.ChkAutoSave.Checked, f.cmbAppStyleTheme.Text, f.ChkStandardTool.Checked, f.ChkFormatTool.Checked, f.chkShowFootnotes.Checked, f.TextFoot2.Text, f.chkEnlargeOnly.Checked, f.cmbAspectRatio.Text})
                         End Sub)
        AppContext.MainFormAccessor.MainForm().OnSettingsClick(Nothing, EventArgs.Empty)
        Assert.Equal(New Object() {True, "Dark", True, True, True, "b", True, "16:9"}, seen.ToArray())
    End Sub
End Class
