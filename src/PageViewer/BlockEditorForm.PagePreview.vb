' Lays out a page-preview pane on the block editor form and handles clicks that zoom it. One or
' two page pictures sit inside a viewport, either scaled to fit it or shown at a fixed 75% or 100%
' scale with scrollbars. AttachTextControl must run first, because it captures the page size that
' every fit calculation divides by. ApplyViewMode then calls ShowCurrentPage, LayoutViewport and
' RefreshPages in that order. LayoutViewport and the two scrollbar handlers share one rule: a
' scrolled page sits 100 twips in from the viewport edge, shifted by the scroll value. The file
' also fills the font-size list, draws a landscape tree diagram through VpePrinter, hands startup
' options to an INI writer and syncs the layout toolbar buttons.
Imports VB = Microsoft.VisualBasic
Imports Compatibility = Microsoft.VisualBasic.Compatibility

Namespace PageViewer
Partial Friend Class BlockEditorForm
	Inherits WB_4014D.frmBase

	''' <summary>
	''' Page size read from the text control in AttachTextControl. LayoutViewport treats both values
	''' as twips and divides by them, so they must be nonzero before any fit layout.
	''' </summary>
	Private _pageWidth As Integer
	Private _pageHeight As Integer
	''' <summary>
	''' One-based page counter. It is reset to 1 on attach and advanced by plain left clicks on the
	''' second page until it equals the control's page count.
	''' </summary>
	Private _clickedPageNumber As Integer
	Private _textControl As TXTextControl.TextControlBase
	Private _zoomFactor As Short
	
	''' <summary>
	''' Compared against the TXTextControl.ViewMode value in UpdateViewModeButtons.
	''' </summary>
	Const NormalViewMode As Integer = &H200
	Const PageViewMode As Integer = &H100

	''' <summary>
	''' Sizes PicMain and its scrollbars from PrevTxText1's client area, then places the page
	''' pictures by ZoomMode. Above zero the page keeps the size ApplyViewMode gave it and is
	''' centred or scrolled; at zero it is scaled to fit. All arithmetic is in twips and is
	''' converted to pixels only when assigned.
	''' </summary>
	Private Sub LayoutViewport()
		
		Dim lnHt As Integer
		Dim lnLeft As Integer
		Dim lnTop As Integer
		
		Dim lnW As Integer
		Dim lnH As Integer
		
		Dim lnMax As Integer
		
		Dim lnNewWidth As Single
		
		Dim rc As System.Drawing.Rectangle
		
		rc = PrevTxText1.ClientRectangle
		' Viewport height is the client height minus the Frame1 strip. A negative result sets
		' PicMain to zero height instead of being converted.
		lnHt = Compatibility.VB6.PixelsToTwipsY(rc.Height) - Compatibility.VB6.PixelsToTwipsY(Frame1.Height)
		rc = PrevTxText1.ClientRectangle
		PicMain.Width = rc.Width
		
		If lnHt < 0 Then
			PicMain.Height = 0
		Else
			PicMain.Height = Compatibility.VB6.TwipsToPixelsY(lnHt)
		End If
		
		rc = PrevTxText1.ClientRectangle
		scrollV.Left = Compatibility.VB6.TwipsToPixelsX(Compatibility.VB6.PixelsToTwipsX(rc.Width) - Compatibility.VB6.PixelsToTwipsX(scrollV.Width))
		
		' The vertical bar spans the viewport height less the horizontal bar's height, so the two
		' bars don't overlap in the corner.
		If lnHt - Compatibility.VB6.PixelsToTwipsY(scrollH.Height) < 0 Then
			scrollV.Height = 0
		Else
			scrollV.Height = Compatibility.VB6.TwipsToPixelsY(lnHt - Compatibility.VB6.PixelsToTwipsY(scrollH.Height))
		End If
		
		rc = PrevTxText1.ClientRectangle
		scrollH.Top = Compatibility.VB6.TwipsToPixelsY(Compatibility.VB6.PixelsToTwipsY(rc.Height) - Compatibility.VB6.PixelsToTwipsY(scrollH.Height))
		
		lnNewWidth = Compatibility.VB6.PixelsToTwipsX(rc.Width)
		If lnNewWidth - Compatibility.VB6.PixelsToTwipsX(scrollV.Width) < 0 Then
			scrollH.Width = 0
		Else
			rc = PrevTxText1.ClientRectangle
			scrollH.Width = Compatibility.VB6.TwipsToPixelsX(Compatibility.VB6.PixelsToTwipsX(rc.Width) - Compatibility.VB6.PixelsToTwipsX(scrollV.Width))
		End If
		
		
		If ZoomMode > 0 Then
			
			
			' The scroll range is how far the page plus a 200-twip margin exceeds the view. For a
			' 15840-twip page in a 9000-twip view, Maximum is 7040, LargeChange is 7040 × 9000 /
			' 16040 ≈ 3950 and SmallChange is 1408. When the page fits, the earlier range is left
			' as it was.
			lnMax = Compatibility.VB6.PixelsToTwipsY(picPage1.Height) + 200 - Compatibility.VB6.PixelsToTwipsY(PicMain.Height)
			
			
			If lnMax > 0 Then
				scrollV.Maximum = lnMax
				scrollV.LargeChange = scrollV.Maximum * (Compatibility.VB6.PixelsToTwipsY(PicMain.Height) / (Compatibility.VB6.PixelsToTwipsY(picPage1.Height) + 200))
				scrollV.SmallChange = scrollV.Maximum * 0.2
			End If
			
			
			
			lnMax = Compatibility.VB6.PixelsToTwipsX(picPage1.Width) + 200 - Compatibility.VB6.PixelsToTwipsX(PicMain.Width)
			
			
			If lnMax > 0 Then
				scrollH.Maximum = lnMax
				scrollH.LargeChange = scrollH.Maximum * (Compatibility.VB6.PixelsToTwipsX(PicMain.Width) / (Compatibility.VB6.PixelsToTwipsX(picPage1.Width) + 200))
				scrollH.SmallChange = scrollH.Maximum * 0.2
			End If
			
			
			' PicMain gives up room for the scrollbars only when some width or height remains
			' after doing so.
			If Compatibility.VB6.PixelsToTwipsX(PicMain.Width) - Compatibility.VB6.PixelsToTwipsX(scrollV.Width) > 0 Then
				PicMain.Width = Compatibility.VB6.TwipsToPixelsX(Compatibility.VB6.PixelsToTwipsX(PicMain.Width) - Compatibility.VB6.PixelsToTwipsX(scrollV.Width))
			End If
			
			
			If Compatibility.VB6.PixelsToTwipsY(PicMain.Height) - Compatibility.VB6.PixelsToTwipsY(scrollV.Height) > 0 Then
				PicMain.Height = Compatibility.VB6.TwipsToPixelsY(Compatibility.VB6.PixelsToTwipsY(PicMain.Height) - Compatibility.VB6.PixelsToTwipsY(scrollH.Height))
			End If
			
			' These are half the spare space on each axis. Below 100 twips the page plus its
			' margin no longer fits, so that axis scrolls and the page is offset by the scroll
			' value. A 10000-twip view and a 12240-twip page give lnLeft -1120, so horizontal
			' scrolling is enabled.
			lnLeft = (Compatibility.VB6.PixelsToTwipsX(PicMain.Width) - Compatibility.VB6.PixelsToTwipsX(picPage1.Width)) / 2
			lnTop = (Compatibility.VB6.PixelsToTwipsY(PicMain.Height) - Compatibility.VB6.PixelsToTwipsY(picPage1.Height)) / 2
			
			
			If (lnLeft < 100) Then
				scrollH.Enabled = True
				picPage1.Left = Compatibility.VB6.TwipsToPixelsX(0 - scrollH.Value + 100)
			Else
				scrollH.Enabled = False
				picPage1.Left = Compatibility.VB6.TwipsToPixelsX(lnLeft)
			End If
			
			' Check Height
			If (lnTop < 100) Then
				scrollV.Enabled = True
				picPage1.Top = Compatibility.VB6.TwipsToPixelsY(0 - scrollV.Value + 100)
			Else
				scrollV.Enabled = False
				picPage1.Top = Compatibility.VB6.TwipsToPixelsY(lnTop)
			End If
			
		Else
			If TwoPageView Then
				
				' Each page gets half the width less 400 twips of margins. With a width of 8400,
				' _pageWidth 12240 and _pageHeight 15840, lnW is 4000 and lnH is about 5176. If
				' either size is zero, the Integer assignment throws OverflowException.
				lnW = (Compatibility.VB6.PixelsToTwipsX(PicMain.Width) - 400) / 2
				lnH = (_pageHeight * lnW) / _pageWidth
				
				
				' If two pages at that width would be too tall, height is capped at the view less
				' 300 twips and width is recomputed from it. The spare horizontal space is then
				' split into three equal gaps: before, between and after the pages.
				If lnH > Compatibility.VB6.PixelsToTwipsY(PicMain.Height) - 300 Then
					lnH = Compatibility.VB6.PixelsToTwipsY(PicMain.Height) - 300
					lnW = (_pageWidth * lnH) / _pageHeight
					picPage1.Left = Compatibility.VB6.TwipsToPixelsX((Compatibility.VB6.PixelsToTwipsX(PicMain.Width) - 2 * lnW) / 3)
					picPage1.Top = Compatibility.VB6.TwipsToPixelsY(100)
					picPage2.Left = Compatibility.VB6.TwipsToPixelsX(lnW + 2 * ((Compatibility.VB6.PixelsToTwipsX(PicMain.Width) - 2 * lnW) / 3))
					picPage2.Top = Compatibility.VB6.TwipsToPixelsY(100)
				Else
					' Otherwise page 1 starts 100 twips in and page 2 starts at lnW + 200, leaving
					' a 100-twip gap between them. Both pages are centred vertically.
					picPage1.Left = Compatibility.VB6.TwipsToPixelsX(100)
					picPage1.Top = Compatibility.VB6.TwipsToPixelsY((Compatibility.VB6.PixelsToTwipsY(PicMain.Height) - lnH) / 2)
					picPage2.Left = Compatibility.VB6.TwipsToPixelsX(lnW + 200)
					picPage2.Top = Compatibility.VB6.TwipsToPixelsY((Compatibility.VB6.PixelsToTwipsY(PicMain.Height) - lnH) / 2)
				End If
				' Sizes are applied only when both are positive, so a tiny viewport leaves the
				' pictures at their previous size.
				If (lnH > 0 And lnW > 0) Then
					picPage1.Height = Compatibility.VB6.TwipsToPixelsY(lnH)
					picPage1.Width = Compatibility.VB6.TwipsToPixelsX(lnW)
					picPage2.Height = Compatibility.VB6.TwipsToPixelsY(lnH)
					picPage2.Width = Compatibility.VB6.TwipsToPixelsX(lnW)
				End If
			Else
				
				' Set Height First
				lnH = Compatibility.VB6.PixelsToTwipsY(PicMain.Height) - 300
				' Fits to height with a 300-twip margin, then falls back to width if the page is
				' too wide. A 9000-twip view height gives lnH 8700 and lnW 12240 × 8700 / 15840,
				' which rounds to 6723. If the view is only 6000 wide, lnW becomes 5700 and lnH
				' 7376, and the page top is (9000 − 7376) / 2 = 812.
				lnW = (_pageWidth * lnH) / _pageHeight
				
				' Check Width
				If lnW > Compatibility.VB6.PixelsToTwipsX(PicMain.Width) - 300 Then
					lnW = Compatibility.VB6.PixelsToTwipsX(PicMain.Width) - 300
					lnH = (_pageHeight * lnW) / _pageWidth
					picPage1.Top = Compatibility.VB6.TwipsToPixelsY((Compatibility.VB6.PixelsToTwipsY(PicMain.Height) - lnH) / 2)
					picPage1.Left = Compatibility.VB6.TwipsToPixelsX(100)
				Else
					picPage1.Top = Compatibility.VB6.TwipsToPixelsY(100)
					picPage1.Left = Compatibility.VB6.TwipsToPixelsX((Compatibility.VB6.PixelsToTwipsX(PicMain.Width) - lnW) / 2)
				End If
				If (lnH > 0 And lnW > 0) Then
					picPage1.Height = Compatibility.VB6.TwipsToPixelsY(lnH)
					picPage1.Width = Compatibility.VB6.TwipsToPixelsX(lnW)
				End If
			End If
			
			' In fit mode only, the viewport and scrollbars are re-laid against PrevTxText1's
			' outer size with a 130-twip inset, replacing the client-rectangle sizes set above.
			PicMain.Height = Compatibility.VB6.TwipsToPixelsY(Compatibility.VB6.PixelsToTwipsY(PrevTxText1.Height) - Compatibility.VB6.PixelsToTwipsY(scrollH.Height) - 130)
			PicMain.Width = Compatibility.VB6.TwipsToPixelsX(Compatibility.VB6.PixelsToTwipsX(PrevTxText1.Width) - Compatibility.VB6.PixelsToTwipsX(scrollV.Width) - 130)
			scrollV.Left = Compatibility.VB6.TwipsToPixelsX(Compatibility.VB6.PixelsToTwipsX(PrevTxText1.Width) - Compatibility.VB6.PixelsToTwipsX(scrollV.Width) - 130)
			scrollH.Top = Compatibility.VB6.TwipsToPixelsY(Compatibility.VB6.PixelsToTwipsY(PrevTxText1.Height) - Compatibility.VB6.PixelsToTwipsY(scrollH.Height) - 130)
			
			RefreshPages()
		End If
		
	End Sub
	
	''' <summary>
	''' Switches among fit (0), 75% scale (1) and full scale (2). Any other value returns unchanged,
	''' which is how a zoom-out click in fit mode is ignored. The fixed scales show a single page
	''' plus scrollbars. LayoutViewport runs after picPage1 is resized because its ranges and
	''' centring read that size.
	''' </summary>
	Private Sub ApplyViewMode(ByRef nPageMode As Short)
		If nPageMode < 0 Or nPageMode > 2 Then Return
		
		
		ZoomMode = nPageMode
		
		If ZoomMode = 0 Then 
			
			scrollH.Visible = False
			scrollV.Visible = False
			If TwoPageView Then picPage2.Visible = True
		Else
			
			scrollH.Visible = True
			scrollV.Visible = True
			picPage2.Visible = False
			
			If ZoomMode = 1 Then 
				' A 12240 × 15840-twip page becomes 9180 × 11880 twips in mode 1.
				picPage1.Width = Compatibility.VB6.TwipsToPixelsX(_pageWidth * 0.75)
				picPage1.Height = Compatibility.VB6.TwipsToPixelsY(_pageHeight * 0.75)
			Else
				picPage1.Width = Compatibility.VB6.TwipsToPixelsX(_pageWidth)
				picPage1.Height = Compatibility.VB6.TwipsToPixelsY(_pageHeight)
			End If
			
			' LayoutViewport recomputes these ranges whenever the page overflows the view; a page
			' smaller than the view gets no range to scroll.
			scrollV.Maximum = Math.Max(0, Compatibility.VB6.PixelsToTwipsY(picPage1.Height) + 200 - Compatibility.VB6.PixelsToTwipsY(PicMain.Height))
			scrollH.Maximum = Math.Max(0, Compatibility.VB6.PixelsToTwipsX(picPage1.Width) + 200 - Compatibility.VB6.PixelsToTwipsX(PicMain.Width))
			
		End If
		
		ShowCurrentPage()
		
		LayoutViewport()
		RefreshPages()
		
	End Sub
	
	
	Private Sub RefreshPages()
		
		picPage1.Refresh()
		If TwoPageView Then picPage2.Refresh()
		
	End Sub
	
	
	
	''' <summary>
	''' Binds the preview to a text control and resets it to a single fitted page with the
	''' scrollbars hidden. This must run before any layout, since LayoutViewport divides by the page
	''' size captured here.
	''' </summary>
	Public Sub AttachTextControl(ByRef TX As TXTextControl.TextControl)
		_textControl = TX
		_pageWidth = _textControl.PageSize.Width
		_pageHeight = _textControl.PageSize.Height
		_clickedPageNumber = 1
		_zoomFactor = _textControl.ZoomFactor
		ZoomMode = 0
		TwoPageView = False
		
		picPage2.Visible = False
		scrollH.Visible = False
		scrollV.Visible = False
		ShowCurrentPage()
		LayoutViewport()
		
	End Sub
	
	Private Sub OnPage1MouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picPage1.MouseUp
        ' MouseButtons.Left is &H100000, so integer division yields 1 only for a lone left button.
        ' ModifierKeys divided by &H10000 is 0 only when no Shift, Ctrl or Alt key is held.
        Dim nButtons As Short = eventArgs.Button \ &H100000
        Dim nShift As Short = Control.ModifierKeys \ &H10000
        Dim X As Single = Compatibility.VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = Compatibility.VB6.PixelsToTwipsY(eventArgs.Y)
        Dim lnPage1PgWidth As Integer
        Dim lnPage1PgHeight As Integer

        If nButtons = 1 Then
            ' The page size is read before ApplyViewMode resizes picPage1, so the click's position
            ' is taken as a fraction of the page as it was clicked.
            lnPage1PgWidth = Compatibility.VB6.PixelsToTwipsX(picPage1.Width)
            lnPage1PgHeight = Compatibility.VB6.PixelsToTwipsY(picPage1.Height)

            ' A plain click zooms in and stops at full scale. Any modifier zooms out, and in fit
            ' mode ApplyViewMode rejects the resulting -1.
            If nShift = 0 Then
                If ZoomMode = 2 Then Exit Sub
                ApplyViewMode((ZoomMode + 1))
            Else
                ApplyViewMode((ZoomMode - 1))
            End If

            ' Keeps the clicked point at the same relative place. A click 3000 twips into a
            ' 6000-twip page sets each scroll value to half its new Maximum. Setting Value fires
            ' the ValueChanged handlers, which move the page.
            If ZoomMode > 0 Then
                scrollH.Value = scrollH.Maximum * (X / lnPage1PgWidth)
                scrollV.Value = scrollV.Maximum * (Y / lnPage1PgHeight)
            End If
        End If

    End Sub

	Private Sub OnPage1Paint(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles picPage1.Paint

    End Sub
	
	Private Sub OnPage2MouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles picPage2.MouseUp
        Dim nButtons As Short = eventArgs.Button \ &H100000
        Dim nShift As Short = Control.ModifierKeys \ &H10000
        Dim X As Single = Compatibility.VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = Compatibility.VB6.PixelsToTwipsY(eventArgs.Y)
        Dim lnPage1PgWidth As Integer
        Dim lnPage1PgHeight As Integer

        If nButtons = 1 Then
            ' Clicking stops advancing once _clickedPageNumber equals the document's page count.
            If _clickedPageNumber = _textControl.Pages Then Exit Sub
            ' Page 1's size is used because both pictures get the same size in two-page view, and
            ' after zooming only page 1 is shown.
            lnPage1PgWidth = Compatibility.VB6.PixelsToTwipsX(picPage1.Width)
            lnPage1PgHeight = Compatibility.VB6.PixelsToTwipsY(picPage1.Height)
            ' Only a plain click advances the counter and zooms in. With a modifier, the zoom
            ' branch below does nothing while the view is still in fit mode.
            If nShift = 0 Then
                _clickedPageNumber = _clickedPageNumber + 1
                ApplyViewMode((ZoomMode + 1))
            End If

            If ZoomMode > 0 Then
                scrollH.Value = scrollH.Maximum * (X / lnPage1PgWidth)
                scrollV.Value = scrollV.Maximum * (Y / lnPage1PgHeight)
            End If
        End If

    End Sub

	
	Private Sub OnPage2Paint(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs) Handles picPage2.Paint

    End Sub
	
    ''' <summary>
    ''' Places the page 100 twips from the left edge, shifted left by the scroll value; a value of
    ''' 1120 puts picPage1.Left at -1020 twips. This is the same offset LayoutViewport uses when it
    ''' enables scrolling.
    ''' </summary>
    Private Sub SyncPage1Horizontal(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles scrollH.ValueChanged
        picPage1.Left = Compatibility.VB6.TwipsToPixelsX(0 - scrollH.Value + 100)
        RefreshPages()
    End Sub

	
    ''' <summary>
    ''' Vertical counterpart of SyncPage1Horizontal, using the same 100-twip offset.
    ''' </summary>
    Private Sub SyncPage1Vertical(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles scrollV.ValueChanged
        picPage1.Top = Compatibility.VB6.TwipsToPixelsY(0 - scrollV.Value + 100)
        RefreshPages()
    End Sub

	
	''' <summary>
	''' Refills the ID_FontSize combo with 16 fixed sizes, clearing it first so repeated calls don't
	''' duplicate entries. Index 2 preselects 8.
	''' </summary>
	Public Sub PopulateFontSizes()
		
		Dim objComboVL As Infragistics.Win.ValueListItem
		Dim lnSize As Integer
		Dim objCombo As Infragistics.Win.UltraWinToolbars.ComboBoxTool
		
		objCombo = SSActiveToolBars1New.Tools("ID_FontSize")
		objCombo.ValueList.ValueListItems.Clear()
		
		Dim lnSizes() As Integer = {6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 18, 20, 24, 36, 48}
		
		For Each lnSize In lnSizes
			objComboVL = New Infragistics.Win.ValueListItem
			objComboVL.DataValue = lnSize
			objComboVL.DisplayText = CStr(lnSize)
			objCombo.ValueList.ValueListItems.Add(objComboVL)
		Next lnSize
		
		objCombo.SelectedIndex = 2
		
	End Sub
	
	''' <summary>
	''' Returns the X position of column nColumn when the width is split into nColumnCount equal
	''' columns, plus 2.5. Width 25, 5 columns and column 2 give 12.5. The Double width that
	''' PrintLandscapeDiagram passes is rounded to Integer on entry.
	''' </summary>
	Function ComputeColumnX(ByVal nOriginalPageWidth As Integer, ByVal nColumnCount As Integer, ByVal nColumn As Double) As Double
		
		
		ComputeColumnX = ((nOriginalPageWidth) / nColumnCount) * nColumn + 2.5
		
		
	End Function
	
	''' <summary>
	''' Splits the height into 2^nLevel equal bands and returns the middle of band nIndex plus 2. A
	''' parent's row therefore lies midway between its children at indices 2i and 2i+1 on the next
	''' level. Height 16 at level 2 gives bands 4 tall, and index 1 gives 4 + 2 + 2 = 8.
	''' </summary>
	Function ComputeRowY(ByVal nOriginalPageHeight As Integer, ByVal nLevel As Integer, ByVal nIndex As Double) As Double
		
		ComputeRowY = ((nOriginalPageHeight / (2 ^ (nLevel))) * nIndex) + ((nOriginalPageHeight / (2 ^ (nLevel))) / 2) + 2
		
	End Function
	
	''' <summary>
	''' Starts a new landscape page and draws a binary tree of 31 boxes in five columns, level n
	''' holding 2^n boxes. Boxes are numbered top to bottom, one level after another. Every box
	''' outside the last column is joined to its two children in the next column by a bracket of
	''' lines.
	''' </summary>
	Private Sub PrintLandscapeDiagram()
		Dim nItemNumber As Integer
		Dim nConnectorLength As Double
		Dim nMaxLevel As Integer
		
		
		nItemNumber = 1
		nConnectorLength = 1
		nMaxLevel = 5
		
		With VpePrinter
			
			.PageBreak()
			
			.PageOrientation = IDEALSoftware.VpeProfessional.PageOrientation.Landscape
			.UseSet(1)
			.Print(2, 1.5, "A Diagram on a Landscape Oriented Page in the Middle of the Document:")
			
			Dim textbookmark As IDEALSoftware.VpeProfessional.TVPEBookmark
			.BookmarkStyle = IDEALSoftware.VpeProfessional.BookmarkStyle.None
			.BookmarkColor = System.Drawing.Color.Black
			.SetBookmarkDestination(IDEALSoftware.VpeProfessional.BookmarkDestination.Top, 0, 0, 0, 0, 1.0)
			
			.AddBookmark(textbookmark, "Page Orientation")
			.UseSet(2)
			
			.AutoBreakMode = IDEALSoftware.VpeProfessional.AutoBreakMode.NoLimits
			.FontName = "Arial"
			
			.Print(2, .nBottomMargin + 0.75, "Note: if this page is not printed in landscape orientation, your printer driver is not capable of switching the orientation in the middle of a print job.")
			
			.TextBold = True
			
			Dim nBasePageWidth As Double = .PageWidth - 5
			Dim nBasePageHeight As Double = .PageHeight - 5
			
			.BkgMode = IDEALSoftware.VpeProfessional.BkgMode.Solid
			.BkgColor = Color.FromArgb(0, 190, 255, 190)
			
			Dim nLevel As Integer
			Dim ny As Integer
			For nLevel = 0 To 4
				Dim nItemsThisLevel As Integer = (2 ^ nLevel) - 1
				For ny = 0 To nItemsThisLevel
					Dim nX As Double = ComputeColumnX(nBasePageWidth, nMaxLevel, nLevel)
					Dim nYPos As Double = ComputeRowY(nBasePageHeight, nLevel, ny)
					
					Dim nPieceWidth, nPieceHeight, nYOffset As Double
					
					' Levels 0 to 3 get 3 × 1.5 boxes. The last level gets flatter 4 × 0.75 boxes
					' pushed down 0.375, so every box centre sits 0.75 below nYPos, which is where
					' the connectors end.
					If nLevel < (nMaxLevel - 1) Then
						nPieceWidth = 3
						nPieceHeight = 1.5
						nYOffset = 0
					Else
						nPieceWidth = 4
						nPieceHeight = 0.75
						nYOffset = 0.375F
					End If
					
					If nLevel < (nMaxLevel - 1) Then
						.PenSize = 0.05
						' Draws a stub out of the box's right middle, then chains segments from
						' the .nRight, .nTop and .nBottom left by the previous line, so these
						' calls must stay in this order. The segments run up to the upper child's
						' row and across to its column, then from the stub end down to the lower
						' child's row and across. Connectors use pen 0.05, and boxes use 0.03.
						.Line(nX + nPieceWidth, nYPos + (nPieceHeight / 2), nX + nPieceWidth + nConnectorLength, nYPos + (nPieceHeight / 2))
						.Line(.nRight, .nTop, .nRight, ComputeRowY(nBasePageHeight, 
							nLevel + 1, (ny * 2)) + (nPieceHeight / 2))
						.Line(.nRight, .nTop, ComputeColumnX(nBasePageWidth, nMaxLevel, 
							nLevel + 1), .nTop)
						.Line(nX + nPieceWidth + nConnectorLength, nYPos + (nPieceHeight / 2), nX + nPieceWidth + 
							nConnectorLength, ComputeRowY(nBasePageHeight, nLevel + 1, (ny * 2) + 
							1) + (nPieceHeight / 2))
						.Line(.nRight, .nBottom, ComputeColumnX(nBasePageWidth, nMaxLevel, 
							nLevel + 1), .nBottom)
						.PenSize = 0.03
					End If
					
					' Str puts a leading space before a positive number, giving labels such as
					' "Diagram Item # 1".
					.WriteBox(nX, nYPos + nYOffset, -nPieceWidth, -nPieceHeight, "Diagram Item #" & Str(nItemNumber))
					nItemNumber = nItemNumber + 1
				Next 
			Next 
			
			.UseSet(1)
			
		End With
		
	End Sub
	
	
	''' <summary>
	''' Builds five key/value pairs in the Options section. It hands each pair, with the
	''' WBLOCKS_Startup.INI path under the common documents folder, to
	''' ApiState.ConfigState.WritePrivateProfileString. Each value first passes through a
	''' fixed-length string, which pads or cuts it to 50, 255, 2, 2 or 255 characters. It is then
	''' trimmed; the LoadTheme value is only right-trimmed and so keeps leading spaces.
	''' </summary>
	Public Sub LoadStartupOptions()
		
		Dim sAlwaysOpenLast As New Compatibility.VB6.FixedLengthString(50)
		Dim sFileName As New Compatibility.VB6.FixedLengthString(255)
		Dim sOffice2007Style As New Compatibility.VB6.FixedLengthString(2)
		Dim sLoadTutorial As New Compatibility.VB6.FixedLengthString(2)
		Dim sThemeDefault As New Compatibility.VB6.FixedLengthString(255)
		
		
		
		Dim sINIFile As String
		Dim nReturnCode As Short
		Dim sSection As String
		Dim sKey As String
		Dim sValue As String
		
		
		
		sINIFile = System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonDocuments) & "\Writer's Blocks\WBLOCKS_Startup.INI"
		
		
		' Get Last Accessed Document Name
		
		sSection = "Options"
		sKey = "AlwaysOpenLastAccessedDocument"
		sAlwaysOpenLast.Value = CStr(AppContext.MainFormAccessor.MainForm().get_IsFormattingEnabled())
		sValue = VB.Trim(sAlwaysOpenLast.Value)
		nReturnCode = ApiState.ConfigState.WritePrivateProfileString(sSection, sKey, sValue, sINIFile)
		
		sKey = "LastAccessedDocumentName"
		sFileName.Value = get_LastBlockName()
		sValue = VB.Trim(sFileName.Value)
		nReturnCode = ApiState.ConfigState.WritePrivateProfileString(sSection, sKey, sValue, sINIFile)
		
		sKey = "Office2007Style"
		sOffice2007Style.Value = get_DocumentPath()
		sValue = VB.Trim(sOffice2007Style.Value)
		nReturnCode = ApiState.ConfigState.WritePrivateProfileString(sSection, sKey, sValue, sINIFile)
		
		sKey = "LoadTutorial"
		sLoadTutorial.Value = CStr(0)
		sValue = VB.Trim(sLoadTutorial.Value)
		nReturnCode = ApiState.ConfigState.WritePrivateProfileString(sSection, sKey, sValue, sINIFile)
		
		sKey = "LoadTheme"
		sThemeDefault.Value = get_BlockFilePath()
		sValue = VB.RTrim(sThemeDefault.Value)
		nReturnCode = ApiState.ConfigState.WritePrivateProfileString(sSection, sKey, sValue, sINIFile)
		
	End Sub
	
	''' <summary>
	''' Unchecks the two layout buttons that don't match visMode and leaves the matching one as it
	''' is. &amp;H200 clears Page and Print, &amp;H100 clears Normal and Print, and any other value
	''' clears Page and Normal.
	''' </summary>
	Public Sub UpdateViewModeButtons(ByVal visMode As TXTextControl.ViewMode)
		Select Case visMode
			Case NormalViewMode
				CType(SSActiveToolBars1New.Tools("id_DisplayLayoutPage"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked = False
				CType(SSActiveToolBars1New.Tools("id_DisplayLayoutPrint"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked = False
			Case PageViewMode
				CType(SSActiveToolBars1New.Tools("id_DisplayLayoutNormal"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked = False
				CType(SSActiveToolBars1New.Tools("id_DisplayLayoutPrint"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked = False
			Case Else
				CType(SSActiveToolBars1New.Tools("id_DisplayLayoutPage"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked = False
				CType(SSActiveToolBars1New.Tools("id_DisplayLayoutNormal"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked = False
		End Select
	End Sub
End Class
End Namespace
