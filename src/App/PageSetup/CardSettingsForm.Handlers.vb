Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility.VB6.Support
Namespace App.PageSetup
Partial Friend Class CardSettingsForm
	Inherits WB_4014D.frmBase

	''' <summary>
	''' Text is read through Val at 140 twips per unit. In 4-up, index 0 and 1 are the vertical
	''' margins and 2 and 3 the horizontal ones.
	''' </summary>
	Dim _marginBoxes() As TextBox

    Public WithEvents picMargins As System.Windows.Forms.Panel

    ''' <summary>
    ''' Applies the checked layout radio to the preview. It sets the metadata flag, shows the
    ''' matching thumbnail and page elements, sizes picMargins, then rearranges the panel. The
    ''' checks on _modeRadios(2), (3) and (4) are separate Ifs. Each only changes the controls it
    ''' names, so anything it leaves alone keeps its earlier state.
    ''' </summary>
    Public Sub ApplyModeSettings()

        Call StoreFormValues()

        If _modeRadios(0).Checked = True Then
            ' The 2 or 1 written here drives the rest of the preview. It is read again below to
            ' choose the margin-box shape, and by ArrangePreview to turn the page panel. Both must
            ' run after this assignment. The value follows _modeRadios(0), not the layout radio
            ' that is checked.
            ApiState.ConfigState.BlockMetadata(12, WritersBlocks.State.AppSettings.BlockWindowIndex) = 2
        Else
            ApiState.ConfigState.BlockMetadata(12, WritersBlocks.State.AppSettings.BlockWindowIndex) = 1
        End If

        ' Show a thumbnail of the selected page format option
        If _modeRadios(2).Checked = True Then
            ' 1 up
            _thumbnailImages(1).Visible = True
            _thumbnailImages(0).Visible = False
            _thumbnailImages(2).Visible = False
            _thumbnailImages(3).Visible = False
            _Thumbnail_4x.Visible = False
            ' Setup printing 4 up option
            _colWidthImages(0).Visible = False
            _colWidthImages(1).Visible = False
            _colWidthImages(2).Visible = False
            _colWidthImages(3).Visible = False
            _modeRadios(0).Enabled = True
            ' _layoutOptionChecks(0) is shown only for one per page. The four-up and label branches hide
            ' it.
            _layoutOptionChecks(0).Visible = True
        End If

        If _modeRadios(3).Checked = True Then
            ' 4 up
            _layoutOptionChecks(1).Enabled = True
            _layoutOptionChecks(0).Visible = False

            ' If changing orientation does give us portrait view
            '   then show portrait 2up
            If _layoutOptionChecks(1).CheckState = System.Windows.Forms.CheckState.Checked Then
                ' portrait view
                _thumbnailImages(0).Visible = True
                _colWidthImages(2).Visible = False
                _colWidthImages(3).Visible = False
                _Thumbnail_4x.Visible = False

                ' With a column width of "2" this is 130 * 2 - 100 = 160 twips. A blank box reads as 0
                ' through Val and puts the element at -100 twips, left of its container's edge.
                _colWidthImages(0).Left = CInt(TwipsToPixelsX((130 * Val(_colWidthBoxes(0).Text)) - 100))

                ' Do we want to print both the Main and Link page?
                ' assume for now yes
                '
                If _modeRadios(0).Checked Then
                    ' YES
                    ' This is more complicated:  +1750 seems to work - don't know why
                    ' but there is room for both page elements so line up position 1 & 2
                    '
                    _colWidthImages(1).Left = CInt(TwipsToPixelsX((-1 * (130 * Val(_colWidthBoxes(1).Text))) - (140 * (Val(_marginBoxes(2).Text) + Val(_marginBoxes(3).Text))) + 1750))
                Else
                    ' NO
                    _colWidthImages(1).Left = CInt(TwipsToPixelsX((-1 * (130 * Val(_colWidthBoxes(1).Text))) - (140 * (Val(_marginBoxes(2).Text) + Val(_marginBoxes(3).Text))) + 1300))
                End If

                _colWidthImages(0).Visible = True
                ' Enable "Print both top & bottom" option only if a
                ' link page has been added to the page
                If CObj(_blocksForm).LinkShw = "True" Then _colWidthImages(1).Visible = True
            Else

                ' Landscape view
                ' Do we want to print both the Main and Link page?
                _thumbnailImages(3).Visible = True
                _Thumbnail_4x.Visible = False
                _colWidthImages(0).Visible = False
                _colWidthImages(1).Visible = False

                ' assume for now yes
                '
                _colWidthImages(2).Left = CInt(TwipsToPixelsX((130 * Val(_colWidthBoxes(0).Text)) - 100))
                If _modeRadios(0).Checked Then
                    ' YES
                    ' This is more complicated:  +1750 seems to work - don't know why
                    ' but there is room for both page elements so line up position 1 & 2
                    '
                    _colWidthImages(3).Left = CInt(TwipsToPixelsX((-1 * (130 * Val(_colWidthBoxes(1).Text))) - (140 * (Val(_marginBoxes(2).Text) + Val(_marginBoxes(3).Text))) + 1750))
                Else
                    ' NO
                    _colWidthImages(3).Left = CInt(TwipsToPixelsX((-1 * (130 * Val(_colWidthBoxes(1).Text))) - (140 * (Val(_marginBoxes(2).Text) + Val(_marginBoxes(3).Text))) + 1300))
                End If

                _colWidthImages(2).Visible = True
                ' Enable "Print both top & bottom" option only if a
                ' link page has been added to the page
                If CObj(_blocksForm).LinkShw = "True" Then _colWidthImages(3).Visible = True
            End If

            _thumbnailImages(1).Visible = False
            _thumbnailImages(2).Visible = False
            _modeRadios(0).Enabled = True
        End If

        If _modeRadios(4).Checked = True Then
            ' address labels

            _thumbnailImages(0).Visible = False
            _thumbnailImages(1).Visible = False
            _thumbnailImages(3).Visible = False
            _Thumbnail_4x.Visible = False

            ' Setup printing 4 up option - for Address Labels this setting
            '   prints every address label on a separate page
            _layoutOptionChecks(0).Visible = False
            _layoutOptionChecks(1).Enabled = True
            ' The orientation tab is off only while the labels radio is checked. The Else branch
            ' switches it back on for every other layout.
            SSTab1.TabPages(1).Enabled = False
            ' Position Address Label page thumbnail
            Call picMargins.SetBounds(0, 0, _pagePanels(0).Width, _pagePanels(0).Height)
            ' This centres _thumbnailImages(2) in picMargins. BoundsSpecified.Location makes
            ' SetBounds ignore the zero width and height passed. At 15 twips per pixel, a 129 px
            ' box and a 60 px image give (1935 - 900) / 2 = 517.5 twips, which is 34.5 px and
            ' rounds to even as 34.
            Call _thumbnailImages(2).SetBounds(CInt(TwipsToPixelsX((PixelsToTwipsX(picMargins.Width) - PixelsToTwipsX(_thumbnailImages(2).Width)) / 2)), CInt(TwipsToPixelsY((PixelsToTwipsY(picMargins.Height) - PixelsToTwipsY(_thumbnailImages(2).Height)) / 2)), 0, 0, System.Windows.Forms.BoundsSpecified.Location)

            _colWidthImages(0).Visible = False
            _colWidthImages(1).Visible = False
            _colWidthImages(2).Visible = False
            _colWidthImages(3).Visible = False
            _thumbnailImages(2).Visible = True
        Else
            ' if not an Address Label page then activate Orientation TAB
            SSTab1.TabPages(1).Enabled = True
            If (ApiState.ConfigState.BlockMetadata(12, WritersBlocks.State.AppSettings.BlockWindowIndex) = 2) Then
                ' 4 up case
                Call picMargins.SetBounds(TwipsToPixelsX((140 * Val(_marginBoxes(2).Text)) + 10), TwipsToPixelsY(140 * Val(_marginBoxes(0).Text)), TwipsToPixelsX(1890 - (140 * Val(_marginBoxes(3).Text)) - ((140 * Val(_marginBoxes(2).Text)) + 10)), TwipsToPixelsY(1410 - (140 * Val(_marginBoxes(1).Text)) - (140 * Val(_marginBoxes(0).Text))))
            Else
                ' 2 up
                Call picMargins.SetBounds(TwipsToPixelsX((140 * Val(_marginBoxes(2).Text)) + 10), TwipsToPixelsY(140 * Val(_marginBoxes(0).Text)), TwipsToPixelsX(1410 - (140 * Val(_marginBoxes(3).Text)) - ((140 * Val(_marginBoxes(2).Text)) + 10)), TwipsToPixelsY(1890 - (140 * Val(_marginBoxes(1).Text)) - (140 * Val(_marginBoxes(0).Text))))
            End If

        End If
        ' ArrangePreview reads the BlockMetadata value set at the top of this method, so it has to
        ' stay after that assignment.
        Call ArrangePreview()
    End Sub

    Private Sub MeasureControl(ByRef targetControl As Control, ByRef enableFlag As Single, ByRef reserved As Single)
    End Sub


#Region "--- 007 ------ Setup thegrphic Control Events -----------------------"

    Private Sub FontButtonMouseDown(ByVal Sender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgFontButton.MouseDown
        ' MouseButtons.Left, Right and Middle are &H100000, &H200000 and &H400000, so this
        ' division yields 1, 2 or 4. Left and right held together give 3, so Button = 1 only for
        ' the left button alone.
        Dim Button As Short = eventArgs.Button \ &H100000
        ' Keys.Shift, Control and Alt are &H10000, &H20000 and &H40000, so this yields their sum
        ' as 1, 2 and 4, in the range 0 to 7.
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        ' X and Y are in twips so the bounds test in MouseMove can compare them with the button
        ' size, which is also converted to twips.
        Dim X As Single = PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = PixelsToTwipsY(eventArgs.Y)
        If Button = 1 Then
            ' we are pushing the mouse button down on the Font button
            imgFontButton.Image = imgFontButtonDn.Image
        End If
    End Sub

    Private Sub FontButtonMouseMove(ByVal Sender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgFontButton.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = PixelsToTwipsY(eventArgs.Y)
        ' The tool name is set on every move over the button, with or without a mouse button down.
        lblActiveTool.Text = "Font"
        Select Case Button
            Case 1
                ' WinForms captures the mouse on MouseDown, so MouseMove keeps arriving after the
                ' pointer leaves. While the left button is held, dragging off shows the up image
                ' and dragging back shows the down image.
                If X <= 0 Or X > PixelsToTwipsX(imgFontButton.Width) Or Y < 0 Or Y > PixelsToTwipsY(imgFontButton.Height) Then
                    imgFontButton.Image = imgFontButtonUp.Image
                Else
                    imgFontButton.Image = imgFontButtonDn.Image
                End If
        End Select
    End Sub

    Private Sub FontButtonMouseUp(ByVal Sender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgFontButton.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = PixelsToTwipsY(eventArgs.Y)
        If Button = 1 Then
            ' we are releasing the mouse button on the Font button
            imgFontButton.Image = imgFontButtonUp.Image
        End If
    End Sub

    '--- 008 ---- Time Picture Button Actions

    Private Sub InsertTimeCode(ByVal Sender As Object, ByVal eventArgs As System.EventArgs) Handles imgTimeButton.Click
        ' push and release button
        '   this should create the time placeholder doee
        '
        imgTimeButton.Refresh()
        ' What is the active control?
        ' We do not press this button
        ' unless active control = txtHeader
        ' or active control = txtFooter
        ' In each case we add the print pattern
        '   for this button &[Time] at the
        '   point where the cursor is in
        '   txtHeader or txtFooter
        '   and format as required
        If Me.ActiveControl.Name = "txtHeader" Then txtHeader.SelectedText = "&[Time] "
        ' A PictureBox cannot take focus, so clicking it leaves ActiveControl on the text box that
        ' last had it. SelectedText replaces any selection or inserts at the caret. The match is
        ' on the Name string, so renaming either text box stops the insert without any error.
        If Me.ActiveControl.Name = "txtFooter" Then txtFooter.SelectedText = "&[Time] "
    End Sub

    Private Sub TimeButtonMouseDown(ByVal Sender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgTimeButton.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = PixelsToTwipsY(eventArgs.Y)
        If Button = 1 Then
            ' we are pushing the mouse button down on the Time button
            imgTimeButton.Image = imgTimeButtonDn.Image
        End If
    End Sub

    Private Sub TimeButtonMouseMove(ByVal Sender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgTimeButton.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = PixelsToTwipsY(eventArgs.Y)
        lblActiveTool.Text = "Time"
        Select Case Button
            Case 1
                If X <= 0 Or X > PixelsToTwipsX(imgTimeButton.Width) Or Y < 0 Or Y > PixelsToTwipsY(imgTimeButton.Height) Then
                    imgTimeButton.Image = imgTimeButtonUp.Image
                Else
                    imgTimeButton.Image = imgTimeButtonDn.Image
                End If
        End Select
    End Sub

    Private Sub TimeButtonMouseUp(ByVal Sender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgTimeButton.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = PixelsToTwipsY(eventArgs.Y)
        If Button = 1 Then
            ' we are releasing the mouse button on the Time button
            imgTimeButton.Image = imgTimeButtonUp.Image
        End If
    End Sub

    '--- 009 ---- Page Picture Button Actions

    Private Sub InsertPageCode(ByVal Sender As Object, ByVal eventArgs As System.EventArgs) Handles imgPageButton.Click
        ' Page button clicked
        ' Insert a place holder for the current page number marker field
        ' at the point where the cursor is printed
        '   for this button &[Page] at the
        '   point where the cursor is in
        '   txtHeader or txtFooter
        '   and format as required
        imgPageButton.Refresh()
        ' What is the active control?
        ' We do not press this button
        ' unless active control = txtHeader
        ' or active control = txtFooter
        ' In each case we add the print pattern
        '   for this button &[Page] at the
        '   point where the cursor is in
        '   txtHeader or txtFooter
        '   and format as required
        If Me.ActiveControl.Name = "txtHeader" Then txtHeader.SelectedText = "&[Page] "
        ' Same focus rule as the time code. The trailing space keeps the code apart from text
        ' typed after it.
        If Me.ActiveControl.Name = "txtFooter" Then txtFooter.SelectedText = "&[Page] "
    End Sub

    Private Sub PageButtonMouseDown(ByVal Sender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgPageButton.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = PixelsToTwipsY(eventArgs.Y)
        If Button = 1 Then
            ' we are pushing the mouse button down on the Page button
            imgPageButton.Image = imgPageButtonDn.Image
        End If
    End Sub

    Private Sub PageButtonMouseMove(ByVal Sender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgPageButton.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = PixelsToTwipsY(eventArgs.Y)
        lblActiveTool.Text = "Page Number"
        Select Case Button
            Case 1
                If X <= 0 Or X > PixelsToTwipsX(imgPageButton.Width) Or Y < 0 Or Y > PixelsToTwipsY(imgPageButton.Height) Then
                    imgPageButton.Image = imgPageButtonUp.Image
                Else
                    imgPageButton.Image = imgPageButtonDn.Image
                End If
        End Select
    End Sub

    Private Sub PageButtonMouseUp(ByVal Sender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgPageButton.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = PixelsToTwipsY(eventArgs.Y)
        If Button = 1 Then
            ' we are releasing the mouse button on the Page button
            imgPageButton.Image = imgPageButtonUp.Image
        End If
    End Sub

    '--- 010 ---- Date Picture Button Actions

    Private Sub InsertDateCode(ByVal Sender As Object, ByVal eventArgs As System.EventArgs) Handles imgDateButton.Click
        ' Refresh repaints the button image at once, before the code is inserted.
        imgDateButton.Refresh()
        ' What is the active control?
        ' We do not press this button
        ' unless active control = txtHeader
        ' or active control = txtFooter
        ' In each case we add the print pattern
        '   for this button &[Date] at the
        '   point where the cursor is in
        '   txtHeader or txtFooter
        '   and format as required
        If Me.ActiveControl.Name = "txtHeader" Then txtHeader.SelectedText = "&[Date] "
        ' Only the text box holding focus gets the date code. With focus elsewhere nothing is
        ' inserted.
        If Me.ActiveControl.Name = "txtFooter" Then txtFooter.SelectedText = "&[Date] "
    End Sub

    Private Sub DateButtonMouseDown(ByVal Sender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgDateButton.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = PixelsToTwipsY(eventArgs.Y)
        If Button = 1 Then
            ' we are pushing the mouse button down on the Date button
            imgDateButton.Image = imgDateButtonDn.Image
        End If
    End Sub

    Private Sub DateButtonMouseMove(ByVal Sender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgDateButton.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = PixelsToTwipsY(eventArgs.Y)
        lblActiveTool.Text = "Date"
        Select Case Button
            Case 1
                If X <= 0 Or X > PixelsToTwipsX(imgDateButton.Width) Or Y < 0 Or Y > PixelsToTwipsY(imgDateButton.Height) Then
                    imgDateButton.Image = imgDateButtonUp.Image
                Else
                    imgDateButton.Image = imgDateButtonDn.Image
                End If
        End Select
    End Sub

    Private Sub DateButtonMouseUp(ByVal Sender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgDateButton.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = PixelsToTwipsY(eventArgs.Y)
        If Button = 1 Then
            ' we are releasing the mouse button on the Date button
            imgDateButton.Image = imgDateButtonUp.Image
        End If
    End Sub

    '--- 012 ---- Filename Picture Button Actions

    Private Sub InsertFileNameCode(ByVal Sender As Object, ByVal eventArgs As System.EventArgs) Handles imgFilenameButton.Click
        imgFilenameButton.Refresh()
        ' What is the active control?
        ' We do not press this button
        ' unless active control = txtHeader
        ' or active control = txtFooter
        ' In each case we add the print pattern
        '   for this button &[File] at the
        '   point where the cursor is in
        '   txtHeader or txtFooter
        '   and format as required
        If Me.ActiveControl.Name = "txtHeader" Then txtHeader.SelectedText = "&[File] "
        ' Only the text box holding focus gets the file-name code. With focus elsewhere nothing is
        ' inserted.
        If Me.ActiveControl.Name = "txtFooter" Then txtFooter.SelectedText = "&[File] "
    End Sub

    Private Sub FileNameButtonMouseDown(ByVal Sender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgFilenameButton.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = PixelsToTwipsY(eventArgs.Y)
        If Button = 1 Then
            ' we are pushing the mouse button down on the Filename button
            imgFilenameButton.Image = imgFilenameButtonDn.Image
        End If
    End Sub

    Private Sub FileNameButtonMouseMove(ByVal Sender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgFilenameButton.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = PixelsToTwipsY(eventArgs.Y)
        lblActiveTool.Text = "Filename"
        Select Case Button
            Case 1
                If X <= 0 Or X > PixelsToTwipsX(imgFilenameButton.Width) Or Y < 0 Or Y > PixelsToTwipsY(imgFilenameButton.Height) Then
                    imgFilenameButton.Image = imgFilenameButtonUp.Image
                Else
                    imgFilenameButton.Image = imgFilenameButtonDn.Image
                End If
        End Select
    End Sub

    Private Sub FileNameButtonMouseUp(ByVal Sender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgFilenameButton.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = PixelsToTwipsY(eventArgs.Y)
        If Button = 1 Then
            ' we are releasing the mouse button on the Filename button
            imgFilenameButton.Image = imgFilenameButtonUp.Image
        End If
    End Sub

    '--- 013 ---- Total page Number Picture Button Actions

    Private Sub InsertTotalPagesCode(ByVal Sender As Object, ByVal eventArgs As System.EventArgs) Handles imgTotalButton.Click
        imgTotalButton.Refresh()
        ' push and release button
        '   this should create the total pages placeholder macro
        '
        ' What is the active control?
        ' We do not press this button
        ' unless active control = txtHeader
        ' or active control = txtFooter
        ' In each case we add the print pattern
        '   for this button &[Pages] at the
        '   point where the cursor is in
        '   txtHeader or txtFooter
        '   and format as required
        If Me.ActiveControl.Name = "txtHeader" Then txtHeader.SelectedText = "&[Pages] "
        ' The total-pages code is &[Pages], distinct from the single-page &[Page].
        If Me.ActiveControl.Name = "txtFooter" Then txtFooter.SelectedText = "&[Pages] "
    End Sub

    Private Sub TotalPagesButtonMouseDown(ByVal Sender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgTotalButton.MouseDown
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = PixelsToTwipsY(eventArgs.Y)
        If Button = 1 Then
            ' we are pushing the mouse button down on the Total Pages button
            imgTotalButton.Image = imgTotalButtonDn.Image
        End If
    End Sub

    Private Sub TotalPagesButtonMouseMove(ByVal Sender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgTotalButton.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = PixelsToTwipsY(eventArgs.Y)
        lblActiveTool.Text = "Total Pages"
        Select Case Button
            Case 1
                If X <= 0 Or X > PixelsToTwipsX(imgTotalButton.Width) Or Y < 0 Or Y > PixelsToTwipsY(imgTotalButton.Height) Then
                    imgTotalButton.Image = imgTotalButtonUp.Image
                Else
                    imgTotalButton.Image = imgTotalButtonDn.Image
                End If
        End Select
    End Sub

    Private Sub TotalPagesButtonMouseUp(ByVal Sender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgTotalButton.MouseUp
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = PixelsToTwipsY(eventArgs.Y)
        If Button = 1 Then
            ' we are releasing the mouse button on the Total Pages button
            imgTotalButton.Image = imgTotalButtonUp.Image
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Sizes _pagePanels(0) to 1935 by 1455 twips when the metadata value is 2, otherwise 1455 by
    ''' 1935. It then puts the panel and _shapeLabels(0) into _groupBoxSet(0) and centres the
    ''' panel. The size is set before centring because the centring uses the panel's width and
    ''' height. At 15 twips per pixel, 1935 and 1455 twips are 129 and 97 px.
    ''' </summary>
    Public Sub ArrangePreview()

        ' This routine positions the outer border - the work area for the page format to be
        '   loaded into
        ' If the page format line is portrait then turn The padge on its side to fit the screen properly

        If (ApiState.ConfigState.BlockMetadata(12, WritersBlocks.State.AppSettings.BlockWindowIndex) = 2) Then
            ' portrait page format
            '   erase previous Panel connections (if any)
            '
            ' This NEXT call is not necessary when turning the panel 90 degrees but in any
            '   case it is called before the code repositions the panel onscreen thereby
            '   looking better on screen because it looks like it is redrawn properly

            Call _pagePanels(0).SetBounds(10, 10, TwipsToPixelsX(1935), TwipsToPixelsY(1455))

            ' Adding to _groupBoxSet(0).Controls moves the panel out of any earlier parent.
            ' Repeated calls do not produce a second copy.
            _groupBoxSet(0).Controls.Add(_pagePanels(0))

            _groupBoxSet(0).Controls.Add(_shapeLabels(0))

            ' With Option Strict Off, "/" yields a Double, and assigning it to the Integer
            ' property rounds to even. A 300 px group box and a 129 px panel give 85.5, which
            ' becomes 86.
            _pagePanels(0).Left = (_groupBoxSet(0).Width - _pagePanels(0).Width) / 2
            _pagePanels(0).Top = (_groupBoxSet(0).Height - _pagePanels(0).Height) / 2

            ' place the label in the middle of the panel
            '
            Call _shapeLabels(0).SetBounds(_pagePanels(0).Left + 5, _pagePanels(0).Top + 5, TwipsToPixelsX(1935), TwipsToPixelsY(1455))

            ' The label is placed 5 px right of and below the panel, at the panel's size.
            ' SendToBack puts it behind the panel in the group box's z-order, so the panel draws
            ' over the overlap.
            _shapeLabels(0).SendToBack()
        Else

            ' landscape

            Call _pagePanels(0).SetBounds((_groupBoxSet(0).Width + TwipsToPixelsX(10500) / TwipsPerPixelX) / 2, (_groupBoxSet(0).Height + TwipsToPixelsX(7000) / TwipsPerPixelX) / 2, TwipsToPixelsX(1935), TwipsToPixelsY(1455))
            ' set the area for the page to be drawn in
            Call _pagePanels(0).SetBounds(10, 10, TwipsToPixelsX(1455), TwipsToPixelsY(1935))

            _groupBoxSet(0).Controls.Add(_pagePanels(0))

            _groupBoxSet(0).Controls.Add(_shapeLabels(0))

            ' Same centring as the portrait branch, with width and height swapped.
            _pagePanels(0).Left = (_groupBoxSet(0).Width - _pagePanels(0).Width) / 2
            _pagePanels(0).Top = (_groupBoxSet(0).Height - _pagePanels(0).Height) / 2

            ' place the label in the middle of the panel
            '
            Call _shapeLabels(0).SetBounds(_pagePanels(0).Left + 5, _pagePanels(0).Top + 5, TwipsToPixelsX(1455), TwipsToPixelsY(1935))

            _shapeLabels(0).SendToBack()

        End If
    End Sub

    Private Sub OnFormLoad(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The header/footer code buttons and the label naming the tool under the pointer are
        ' hidden in the designer; they show once the dialog opens.
        imgFilenameButton.Visible = True
        imgDateButton.Visible = True
        imgTimeButton.Visible = True
        imgPageButton.Visible = True
        imgTotalButton.Visible = True
        lblActiveTool.Visible = True
    End Sub

    Public Sub CardSettingsForm_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
    End Sub

#Region "--- Handlers the constructor joins, OK and Cancel -----------------------"

    ''' <summary>
    ''' Keeps the form's values in ConfigState.BlockMetadata, in the column of the active blocks
    ''' window (BlockWindowIndex): rows 0-3 the top, bottom, left and right margins and rows 4 and 5
    ''' the header and footer distances from the edge (inches, read through Val), 6 and 7 the
    ''' header and footer texts, 8 and 9 their justification (0 left, 1 centre, 2 right), 10 and
    ''' 11 the title and link column widths (inches), 12 the orientation flag (2 landscape, 1
    ''' portrait).
    ''' </summary>
    Private Sub StoreFormValues()
        Dim k As Integer
        Dim column As Integer = WritersBlocks.State.AppSettings.BlockWindowIndex
        For k = 0 To 5
            ApiState.ConfigState.BlockMetadata(k, column) = Val(_textBoxSet(k).Text)
        Next
        ApiState.ConfigState.BlockMetadata(6, column) = txtHeader.Text
        ApiState.ConfigState.BlockMetadata(7, column) = txtFooter.Text
        For k = 0 To 2
            If _headerJustifyRadios(k).Checked Then ApiState.ConfigState.BlockMetadata(8, column) = k
            If _footerJustifyRadios(k).Checked Then ApiState.ConfigState.BlockMetadata(9, column) = k
        Next
        ApiState.ConfigState.BlockMetadata(10, column) = Val(_colWidthBoxes(0).Text)
        ApiState.ConfigState.BlockMetadata(11, column) = Val(_colWidthBoxes(1).Text)
        ApiState.ConfigState.BlockMetadata(12, column) = IIf(_modeRadios(0).Checked, 2, 1)
    End Sub

    ''' <summary>
    ''' Shows the values kept in ConfigState.BlockMetadata for the active blocks window, in the
    ''' rows StoreFormValues writes; the orientation radio comes last, as it stores the form.
    ''' </summary>
    Private Sub LoadFormValues()
        Dim k As Integer
        Dim column As Integer = WritersBlocks.State.AppSettings.BlockWindowIndex
        For k = 0 To 5
            _textBoxSet(k).Text = Format(ApiState.ConfigState.BlockMetadata(k, column), "0.0#") & """"
        Next
        txtHeader.Text = ApiState.ConfigState.BlockMetadata(6, column)
        txtFooter.Text = ApiState.ConfigState.BlockMetadata(7, column)
        _headerJustifyRadios(ApiState.ConfigState.BlockMetadata(8, column)).Checked = True
        _footerJustifyRadios(ApiState.ConfigState.BlockMetadata(9, column)).Checked = True
        txtHeader.TextAlign = _justification(ApiState.ConfigState.BlockMetadata(8, column))
        txtFooter.TextAlign = _justification(ApiState.ConfigState.BlockMetadata(9, column))
        For k = 0 To 1
            _colWidthBoxes(k).Text = Format(ApiState.ConfigState.BlockMetadata(10 + k, column), "0.0#") & """"
        Next
        _modeRadios(IIf(ApiState.ConfigState.BlockMetadata(12, column) = 2, 0, 1)).Checked = True
    End Sub

    ''' <summary>
    ''' OK: keeps the values and closes the dialog.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Call StoreFormValues()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel: closes the dialog and keeps nothing more.
    ''' </summary>
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A layout radio (orientation or output) applies itself to the preview. Each switch raises
    ''' CheckedChanged twice, once for the radio that goes off; only the one turned on acts.
    ''' </summary>
    Private Sub optOrient_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If eventSender.Checked Then Call ApplyModeSettings()
    End Sub

    ''' <summary>
    ''' The layout check boxes redraw the preview; ApplyModeSettings reads _layoutOptionChecks(1) for the
    ''' four-up page's turn.
    ''' </summary>
    Private Sub Check1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Call ApplyModeSettings()
    End Sub

    ''' <summary>
    ''' An index card print item shows or hides its line on the index card preview (Title, Text,
    ''' Header, Column, Links and Footer have one). The Block Fill colour option turns the fill
    ''' densities on or off.
    ''' </summary>
    Private Sub chkOption_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim previewLine() As Integer = {2, 3, 0, 1, 4, -1, 5, -1}
        Dim Index As Integer = Array.IndexOf(_indexCardCheckBoxSet, eventSender)
        If Index >= 0 AndAlso previewLine(Index) >= 0 Then _indexCardLabels(previewLine(Index)).Visible = eventSender.Checked
        If eventSender Is _colorOptionChecks(2) Then
            For Index = 0 To 2
                _densityRadios(Index).Enabled = eventSender.Checked
            Next
        End If
    End Sub

    ''' <summary>
    ''' The checked fill density (100, 50 or 10 percent) shades the block preview's text.
    ''' </summary>
    Private Sub optDensity_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If eventSender.Checked Then
            Dim shade As Integer = 255 - CInt(64 * Choose(Array.IndexOf(_densityRadios, eventSender) + 1, 1, 0.5, 0.1))
            lblBlockText.BackColor = Color.FromArgb(shade, shade, shade)
        End If
    End Sub

    ''' <summary>
    ''' The justification radios of the header (JustHeader) and footer (JustFooter) line up the
    ''' text in their box: index 0 left, 1 centre, 2 right.
    ''' </summary>
    Private Sub JustHeader_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        txtHeader.TextAlign = _justification(Array.IndexOf(_headerJustifyRadios, eventSender))
    End Sub

    Private Sub JustFooter_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        txtFooter.TextAlign = _justification(Array.IndexOf(_footerJustifyRadios, eventSender))
    End Sub

    Private ReadOnly _justification() As HorizontalAlignment = {HorizontalAlignment.Left, HorizontalAlignment.Center, HorizontalAlignment.Right}

    ''' <summary>
    ''' A scroll bar and its text box show the same value: a step of the bar is a tenth of an inch,
    ''' the box shows it in inches, e.g. 5 as 0.5".
    ''' </summary>
    Private Shared Sub ShowBarValue(ByVal box As TextBox, ByVal value As Integer)
        box.Text = Format(value / 10, "0.0") & """"
    End Sub

    ''' <summary>
    ''' Moves the scroll bar to the inches typed in its box, when they are within the bar's range.
    ''' </summary>
    Private Shared Sub FollowBoxValue(ByVal box As TextBox, ByVal bar As ScrollBar)
        Dim value As Double = Val(box.Text) * 10
        If value >= bar.Minimum And value <= bar.Maximum Then bar.Value = CInt(value)
    End Sub

    ''' <summary>
    ''' The numeric boxes take digits, the decimal point and Backspace; any other key is dropped.
    ''' </summary>
    Private Shared Sub KeepNumericKey(ByVal eventArgs As KeyPressEventArgs)
        eventArgs.Handled = Not (Char.IsDigit(eventArgs.KeyChar) Or eventArgs.KeyChar = "." Or eventArgs.KeyChar = ChrW(8))
    End Sub

    ''' <summary>
    ''' Entering a box selects its text, so typing replaces the value.
    ''' </summary>
    Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        eventSender.SelectAll()
    End Sub

    Private Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As KeyPressEventArgs)
        Call KeepNumericKey(eventArgs)
    End Sub

    ''' <summary>
    ''' Leaving a margin or edge box (Text1 0-5) shows its scroll bar's value again, in the
    ''' inches format; a value out of the bar's range goes back to the last one in range.
    ''' </summary>
    Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Index As Integer = Array.IndexOf(_textBoxSet, eventSender)
        If Index <= _scrollBarSetUpper Then Call ShowBarValue(_textBoxSet(Index), _scrollBarSet(Index).Value)
    End Sub

    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Index As Integer = Array.IndexOf(_textBoxSet, eventSender)
        If Index <= _scrollBarSetUpper Then Call FollowBoxValue(_textBoxSet(Index), _scrollBarSet(Index))
    End Sub

    ''' <summary>
    ''' A margin or edge scroll bar hands the focus to its text box, where the value is shown
    ''' selected.
    ''' </summary>
    Private Sub HScroll1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        _textBoxSet(Array.IndexOf(_scrollBarSet, eventSender)).Focus()
    End Sub

    Private Sub HScroll1_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As ScrollEventArgs)
        Call ShowBarValue(_textBoxSet(Array.IndexOf(_scrollBarSet, eventSender)), eventArgs.NewValue)
    End Sub

    Private Sub hscColWidth_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As ScrollEventArgs)
        Call ShowBarValue(_colWidthBoxes(Array.IndexOf(_colWidthBars, eventSender)), eventArgs.NewValue)
    End Sub

    Private Sub txtColWidth_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        eventSender.SelectAll()
    End Sub

    Private Sub txtColWidth_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Index As Integer = Array.IndexOf(_colWidthBoxes, eventSender)
        Call ShowBarValue(_colWidthBoxes(Index), _colWidthBars(Index).Value)
    End Sub

    Private Sub txtColWidth_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Index As Integer = Array.IndexOf(_colWidthBoxes, eventSender)
        Call FollowBoxValue(_colWidthBoxes(Index), _colWidthBars(Index))
    End Sub

    Private Sub scrIndexMargin_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As ScrollEventArgs)
        Call ShowBarValue(_indexMarginBoxes(Array.IndexOf(_indexMarginBars, eventSender)), eventArgs.NewValue)
    End Sub

    Private Sub txtIndexMargin_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        eventSender.SelectAll()
    End Sub

    Private Sub txtIndexMargin_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As KeyPressEventArgs)
        Call KeepNumericKey(eventArgs)
    End Sub

    Private Sub txtIndexMargin_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Index As Integer = Array.IndexOf(_indexMarginBoxes, eventSender)
        Call ShowBarValue(_indexMarginBoxes(Index), _indexMarginBars(Index).Value)
    End Sub

    Private Sub txtIndexMargin_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Index As Integer = Array.IndexOf(_indexMarginBoxes, eventSender)
        Call FollowBoxValue(_indexMarginBoxes(Index), _indexMarginBars(Index))
    End Sub

#End Region

End Class
End Namespace
