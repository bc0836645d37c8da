Option Strict Off
Option Explicit On

Imports ApiState
Imports WritersBlocks.State
Imports Microsoft.VisualBasic.Compatibility.VB6.Support

''' <summary>
''' Page setup (S1-S5): the Page Setup dialog of the program's main window, on its blocks window.
''' </summary>
Public Class PageSetupTests
    Implements IDisposable

    ''' <summary>
    ''' Copy of the page setup table taken at construction. Dispose makes it the live table again,
    ''' so each test's OK clicks do not carry over.
    ''' </summary>
    Private ReadOnly saved(,) As Object

    ''' <summary>
    ''' Starts the program (the main window with its blocks window) and keeps the page setup table,
    ''' which Dispose puts back for the other tests.
    ''' </summary>
    Public Sub New()
        Dim main = AppContext.MainFormAccessor.MainForm()
        If Not main.Visible Then main.Show()
        Application.DoEvents()
        ' Clone returns Object. Option Strict Off lets it convert to Object(,) here.
        saved = ConfigState.BlockMetadata.Clone()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ConfigState.BlockMetadata = saved
    End Sub

    ''' <summary>
    ''' Opens a Page Setup dialog on the Layout tab, as the main window's command creates it, but
    ''' not modal.
    ''' </summary>
    Private Shared Function OpenDialog() As App.PageSetup.CardSettingsForm
        Dim dialog As New App.PageSetup.CardSettingsForm
        dialog.Show()
        ' Tab 0 is the Layout tab. DoEvents lets its controls load and lay out before the caller
        ' uses them.
        dialog.SSTab1.SelectedIndex = 0
        Application.DoEvents()
        Return dialog
    End Function

    ''' <summary>
    ''' Raises a control's event as Windows Forms does (OnClick, OnMouseDown, OnKeyPress ...).
    ''' </summary>
    Private Shared Sub Raise(ByVal c As Control, ByVal method As String, ByVal e As EventArgs)
        ' The method is looked up on the control's runtime type. Protected On* methods inherited
        ' from Control are found there too, and invoking one runs the control's handlers.
        c.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, New Object() {e})
    End Sub

    Private Shared Function Metadata(ByVal row As Integer) As Object
        ' Rows used below: 0 and 2 hold margins, 6 holds the header text, and 12 holds the
        ' orientation flag.
        Return ConfigState.BlockMetadata(row, AppSettings.BlockWindowIndex)
    End Function

    ''' <summary>
    ''' Recursive search that uses the function name as its result variable. Only items directly in
    ''' a strip's Items are compared to the text. The first match in depth-first order wins, and
    ''' Nothing means no match.
    ''' </summary>
    Private Shared Function FindItem(ByVal c As Control, ByVal text As String) As ToolStripItem
        If TypeOf c Is ToolStrip Then
            For Each item As ToolStripItem In CType(c, ToolStrip).Items
                If item.Text = text Then Return item
            Next
        End If
        For Each child As Control In c.Controls
            FindItem = FindItem(child, text)
            If FindItem IsNot Nothing Then Return FindItem
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub S1_PageSetupOpensFromTheMainWindowWithItsControlsJoined()
        Dim seen As App.PageSetup.CardSettingsForm = Nothing
        Dim scroll As Integer
        Dim timer As New Timer With {.Interval = 200}
        ' The command opens the dialog modally, so the checks run from the tick. The handler sets
        ' 1.5, reads the scroll bar, and presses Command2, which closes the dialog without keeping
        ' values. seen guards against handling it twice.
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If TypeOf f Is App.PageSetup.CardSettingsForm AndAlso seen Is Nothing Then
                                           seen = f
                                           seen._Text1_0.Text = "1.5"
                                           scroll = seen._HScroll1_0.Value
                                           seen.Command2.PerformClick()
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
        FindItem(AppContext.MainFormAccessor.MainForm(), "Page Setup").PerformClick()
        ' Reached only after the dialog has closed, because PerformClick returns when the modal
        ' dialog ends.
        timer.Stop()
        Assert.NotNull(seen)
        Assert.Equal("Page Setup", seen.Text)
        ' Fields are kept in tenths on their scroll bars, so 1.5 becomes 15.
        Assert.Equal(15, scroll)
        Assert.False(seen.Visible)
    End Sub

    <Fact>
    Public Sub S2_LayoutChoiceSetsTheFlagThumbnailAndMarginBox()
        Dim f = OpenDialog()
        ' Choosing _optOrient_1 writes flag 1 into row 12 at once, before any OK.
        f._optOrient_1.Checked = True
        Assert.Equal(1, CInt(Metadata(12)))
        f._optOrient_4.Checked = True
        Assert.True(f._Thumbnail_2.Visible)
        ' For this layout the margin box takes the whole page picture's size.
        Assert.Equal(f._Picture2_0.Size, f.picMargins.Size)
        f._optOrient_2.Checked = True
        Assert.True(f._Thumbnail_1.Visible)
        Assert.False(f._Thumbnail_2.Visible)
        f.Close()
    End Sub

    <Fact>
    Public Sub S3_CodeButtonsInsertAtTheCaretOfTheFocusedBox()
        Dim f = OpenDialog()
        f.SSTab1.SelectedIndex = 2
        Application.DoEvents()
        f.txtFooter.Text = "ab"
        ' Code buttons insert into the focused header or footer box. The caret sits between "a"
        ' and "b".
        f.ActiveControl = f.txtFooter
        f.txtFooter.SelectionStart = 1
        Dim buttons() As PictureBox = {f.imgTimeButton, f.imgPageButton, f.imgDateButton, f.imgFilenameButton, f.imgTotalButton}
        For Each b As PictureBox In buttons
            Assert.True(b.Visible)
            Raise(b, "OnClick", EventArgs.Empty)
        Next
        ' Each click inserts its code and a space at the caret and moves the caret past them, so
        ' the five codes appear in button order between "a" and "b".
        Assert.Equal("a&[Time] &[Page] &[Date] &[File] &[Pages] b", f.txtFooter.Text)
        ' Mouse down shows the pressed image, a move names the tool in lblActiveTool, and mouse up
        ' restores the raised image.
        Raise(f.imgTimeButton, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Assert.Same(f.imgTimeButtonDn.Image, f.imgTimeButton.Image)
        Raise(f.imgTimeButton, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 5, 5, 0))
        Assert.Equal("Time", f.lblActiveTool.Text)
        Raise(f.imgTimeButton, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Assert.Same(f.imgTimeButtonUp.Image, f.imgTimeButton.Image)
        f.Close()
    End Sub

    <Fact>
    Public Sub S4_FieldsAndScrollBarsKeepInStep()
        Dim f = OpenDialog()
        f._txtColWidth_0.Text = "2.5"
        ' Text "2.5" sets the bar to 25, because the bar counts tenths of an inch.
        Assert.Equal(25, f._hscColWidth_0.Value)
        ' A scroll to new value 3 writes 3 / 10 as "0.3" followed by an inch mark.
        Raise(f._scrIndexMargin_1, "OnScroll", New ScrollEventArgs(ScrollEventType.SmallIncrement, 2, 3))
        Assert.Equal("0.3""", f._txtIndexMargin_1.Text)
        Dim key As New KeyPressEventArgs("x"c)
        Raise(f._Text1_2, "OnKeyPress", key)
        Assert.True(key.Handled)
        key = New KeyPressEventArgs("7"c)
        Raise(f._txtIndexMargin_0, "OnKeyPress", key)
        Assert.False(key.Handled)
        f._Text1_2.Text = "9"
        Raise(f._Text1_2, "OnLeave", EventArgs.Empty)
        ' The expected value is derived from the bar and not taken as "9". On leaving, the text is
        ' rewritten from the bar's value with one decimal and an inch mark.
        Assert.Equal(Format(f._HScroll1_2.Value / 10, "0.0") & """", f._Text1_2.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub S5_OkKeepsTheValuesAndCancelDoesNot()
        Dim f = OpenDialog()
        f._Text1_0.Text = "1.2"
        f.txtHeader.Text = "&[Page] "
        f._optOrient_1.Checked = True
        ' Command1 keeps the values and closes. Command2 closes without keeping them, so row 0
        ' stays 1.2.
        f.Command1.PerformClick()
        Assert.False(f.Visible)
        Assert.Equal(1.2, CDbl(Metadata(0)))
        Assert.Equal("&[Page] ", Metadata(6))
        Assert.Equal(1, CInt(Metadata(12)))
        f = OpenDialog()
        f._Text1_0.Text = "2.0"
        f.Command2.PerformClick()
        Assert.False(f.Visible)
        Assert.Equal(1.2, CDbl(Metadata(0)))
    End Sub

    <Fact>
    Public Sub OneUpShowsItsThumbnailAndTheMarginBoxFromTheMargins()
        Dim f = OpenDialog()
        f._Text1_0.Text = "1.5"
        f._Text1_2.Text = "2"
        ' Flag 1 is set first. The later layout choices then leave the page in portrait for the
        ' box computed below.
        f._optOrient_1.Checked = True
        f._optOrient_4.Checked = True
        f._optOrient_2.Checked = True
        Assert.True(f._Thumbnail_1.Visible)
        Assert.True(f._Check1_0.Visible)
        Assert.True(f.SSTab1.TabPages(1).Enabled)
        Assert.False(f._imgColWidth_0.Visible)
        ' Portrait: x from the left margin, y from the top one.
        Dim expected As New Rectangle(TwipsToPixelsX(140 * 2 + 10), TwipsToPixelsY(140 * 1.5), TwipsToPixelsX(1410 - 140 * 0.75 - (140 * 2 + 10)), TwipsToPixelsY(1890 - 140 * 0.75 - 140 * 1.5))
        ' The preview draws 140 twips per inch. Left is 2 × 140 + 10 = 290 and top is 1.5 × 140 =
        ' 210. Width is 1410 − 105 − 290 = 1015 and height is 1890 − 105 − 210 = 1575, each then
        ' converted to pixels.
        Assert.Equal(expected, f.picMargins.Bounds)
        f.Close()
    End Sub

    <Fact>
    Public Sub FourUpPortraitShowsTheLinkPageOnlyWhenTheWindowHasOne()
        Dim f = OpenDialog()
        f._Check1_1.Checked = True
        f._optOrient_3.Checked = True
        Assert.True(f._Thumbnail_0.Visible)
        Assert.True(f._imgColWidth_0.Visible)
        Assert.False(f._imgColWidth_1.Visible)
        ' LinkShw is set only around ApplyModeSettings and reset at once, so later tests see
        ' "False". The visibility computed during the call remains.
        AppContext.MainFormAccessor.GetBlocksForm().LinkShw = "True"
        f.ApplyModeSettings()
        AppContext.MainFormAccessor.GetBlocksForm().LinkShw = "False"
        Assert.True(f._imgColWidth_1.Visible)
        Assert.False(f._Check1_0.Visible)
        f.Close()
    End Sub

    <Fact>
    Public Sub FourUpLandscapeUsesTheLandscapePageElements()
        Dim f = OpenDialog()
        ' Without _Check1_1 ticked, the same choice shows thumbnail 3 and column image 2 instead
        ' of thumbnail 0 and column image 0.
        f._optOrient_3.Checked = True
        Assert.True(f._Thumbnail_3.Visible)
        Assert.True(f._imgColWidth_2.Visible)
        Assert.False(f._imgColWidth_0.Visible)
        Assert.False(f._imgColWidth_3.Visible)
        f.Close()
    End Sub

    <Fact>
    Public Sub LabelsHideThePageElementsAndTheMarginsTab()
        Dim f = OpenDialog()
        f._optOrient_4.Checked = True
        Assert.True(f._Thumbnail_2.Visible)
        Assert.False(f._Thumbnail_1.Visible)
        Assert.False(f.SSTab1.TabPages(1).Enabled)
        ' With labels, the margin box sits at the page picture's origin and the Margins tab is
        ' disabled.
        Assert.Equal(New Point(0, 0), f.picMargins.Location)
        f.Close()
    End Sub

    <Fact>
    Public Sub CodeButtonsGoToTheFocusedHeaderOrFooterOnly()
        Dim f = OpenDialog()
        f.SSTab1.SelectedIndex = 2
        Application.DoEvents()
        f.ActiveControl = f.txtHeader
        Raise(f.imgDateButton, "OnClick", EventArgs.Empty)
        Assert.Equal("&[Date] ", f.txtHeader.Text)
        Assert.Equal("", f.txtFooter.Text)
        ' A box other than the header or footer is focused now, so the click changes neither.
        f.ActiveControl = f._Text1_4
        Raise(f.imgDateButton, "OnClick", EventArgs.Empty)
        Assert.Equal("&[Date] ", f.txtHeader.Text)
        Assert.Equal("", f.txtFooter.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub ArrangePreviewTurnsThePageByTheOrientationFlag()
        Dim f = OpenDialog()
        ' Flag 2 gives a wide page of 1935 × 1455 twips, and flag 1 gives the tall 1455 × 1935.
        ' The page picture stays inside _Frame1_0.
        ConfigState.BlockMetadata(12, AppSettings.BlockWindowIndex) = 2
        f.ArrangePreview()
        Assert.Equal(New Size(TwipsToPixelsX(1935), TwipsToPixelsY(1455)), f._Picture2_0.Size)
        ConfigState.BlockMetadata(12, AppSettings.BlockWindowIndex) = 1
        f.ArrangePreview()
        Assert.Equal(New Size(TwipsToPixelsX(1455), TwipsToPixelsY(1935)), f._Picture2_0.Size)
        Assert.Same(f._Frame1_0, f._Picture2_0.Parent)
        f.Close()
    End Sub

    <Fact>
    Public Sub PageSetupOpensWithTheKeptValuesAndOkKeepsThem()
        ' The start's defaults for a window are the dialog's own: OK without a change keeps them.
        Dim column As Integer = AppSettings.BlockWindowIndex
        For row As Integer = 0 To 12
            ' The column at MaxBlockWindows holds the start's defaults. Copying it into the
            ' window's column lets the dialog open on them.
            ConfigState.BlockMetadata(row, column) = ConfigState.BlockMetadata(row, ConfigState.MaxBlockWindows)
        Next
        Dim f = OpenDialog()
        f.Command1.PerformClick()
        For row As Integer = 0 To 12
            Assert.Equal(ConfigState.BlockMetadata(row, ConfigState.MaxBlockWindows), Metadata(row))
        Next
        f = OpenDialog()
        f._Text1_2.Text = "2"
        f.txtHeader.Text = "Chapter &[Page]"
        f._JustHeader_2.Checked = True
        f._optOrient_1.Checked = True
        f.Command1.PerformClick()
        f = OpenDialog()
        ' A stored 2 is shown as "2.0" with an inch mark, and its bar reads 20.
        Assert.Equal("2.0""", f._Text1_2.Text)
        Assert.Equal(20, f._HScroll1_2.Value)
        Assert.Equal("Chapter &[Page]", f.txtHeader.Text)
        Assert.True(f._JustHeader_2.Checked)
        Assert.True(f._optOrient_1.Checked)
        f.Command1.PerformClick()
        Assert.Equal(1, CInt(Metadata(12)))
        Assert.Equal(2.0, CDbl(Metadata(2)))
    End Sub

    <Fact>
    Public Sub PrintPreviewFollowsThePageSetup()
        Dim main = AppContext.MainFormAccessor.MainForm()
        AppContext.MainFormAccessor.GetBlocksForm().ModeBOS = 1
        Dim f = OpenDialog()
        f._optOrient_0.Checked = True
        f._Text1_0.Text = "1.5"
        f._Text1_1.Text = "0.5"
        f._Text1_2.Text = "2"
        f._Text1_3.Text = "1"
        f.txtHeader.Text = "Chapter &[Page] of &[Pages]"
        f.txtFooter.Text = "&[Date] &[Time] &[File]"
        f._JustHeader_1.Checked = True
        f._JustFooter_2.Checked = True
        f.Command1.PerformClick()
        ' The preview is built from the settings just kept. The first page's last two objects are
        ' the header and footer, and the rest are blocks.
        FindItem(main, "Print Preview").PerformClick()
        Dim vpe = main.VpePrinter
        Dim page = vpe.PageObjects(1)
        Dim header = page(page.Count - 2)
        Dim footer = page(page.Count - 1)
        ' The preview is hidden before the assertions, so a failing one does not leave it open.
        Raise(main.cmdHidePrev, "OnClick", EventArgs.Empty)
        ' A landscape page; the blocks within the margins; header and footer at 0.5" from the edges.
        Assert.Equal(297.0, vpe.PageWidth)
        ' Positions are in millimetres. The 2" left margin gives x = 50.8 and the 1.5" top margin
        ' gives y = 38.1.
        Assert.Equal(New Double() {2 * 25.4, 1.5 * 25.4}, New Double() {page(0).X, page(0).Y})
        ' Landscape A4 is 297 mm wide. The 1" right margin puts the blocks' right edge near 271.6,
        ' within 1 mm.
        Assert.InRange(page(1).X2, 297 - 25.4 - 1, 297 - 25.4 + 1)
        Assert.InRange(page(page.Count - 3).Y2, 0, 210 - 0.5 * 25.4)
        Assert.Equal("Chapter 1 of " & vpe.PageCount, header.Text)
        Assert.Equal(0.5 * 25.4, header.Y, 3)
        Assert.Equal(IDEALSoftware.VpeProfessional.TextAlignment.Center, header.Alignment)
        Assert.StartsWith(Today.ToShortDateString(), footer.Text)
        Assert.EndsWith(" " & AppContext.MainFormAccessor.GetBlocksForm().Text, footer.Text)
        Assert.DoesNotContain("&[", footer.Text)
        ' The footer's bottom sits 0.5" = 12.7 mm above the 210 mm page height, at 197.3.
        Assert.Equal(210 - 0.5 * 25.4, footer.Y2, 3)
        Assert.Equal(IDEALSoftware.VpeProfessional.TextAlignment.Right, footer.Alignment)
    End Sub

End Class
