' Lays out this form's print preview page and wires its toolbar, menu, zoom and page-navigation
' events. SizePreviewPage sizes and centres the page and its shadow from the letter size, the
' screen and the current twips-per-pixel. The closeup, key and menu handlers share IsUpdatingText,
' ZoomDropdownSuppressed and SavedEditText to put a remembered combo box text back. The navigation
' handlers change CurrentPage, TwoPageView or ZoomMode first and then call the page display,
' refresh and layout routines, so those routines see the new state. Option Compare Text makes
' every "=" and Select Case string test in the file case-insensitive.
Option Compare Text

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolbars
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports ApiState
Imports WritersBlocks.State

Namespace PageViewer
Friend Partial Class BlockEditorForm
    Inherits WB_4014D.frmBase

    ''' <summary>
    ''' When True, closing the zoom dropdown does not put SavedEditText back into the combo box.
    ''' </summary>
    Public ZoomDropdownSuppressed As Boolean
    ''' <summary>
    ''' ApplyToolbarVisibility clears this flag each time it runs.
    ''' </summary>
    Public ToolbarsDirty As Boolean
    Public LastDropdownIndex As Short
    Public DropdownIndex As Short
    ''' <summary>
    ''' Held True only while a handler below writes combo box text itself, so code watching for text
    ''' changes can tell that write apart from user typing.
    ''' </summary>
    Public IsUpdatingText As Boolean
    Dim CurrentPage As Integer
    Dim TwoPageView As Boolean
    Dim ZoomMode As Short
    ''' <summary>
    ''' Used only for the green channel of the third colour in the Blue Coral theme.
    ''' </summary>
    Private Const BaseColorChannel As Integer = 88


#Region "Processing"


    ''' <summary>
    ''' Picks a scale from the screen density: 12 twips per pixel (120 DPI) gets the larger scale.
    ''' When block metadata entry 12 equals 2, the letter width and height are swapped between the
    ''' page's height and width.
    ''' </summary>
    Public Sub SizePreviewPage()

        If ConfigState.BlockMetadata(12, AppSettings.BlockWindowIndex) = 2 Then
            If TwipsPerPixelY() = 12 Then
                ConfigState.PreviewPageScale = 0.6
            Else
                ConfigState.PreviewPageScale = 0.45
            End If
            PrevPage(0).Height = TwipsToPixelsY(WriterBlocks.DocumentCommands.LetterWidthTwips * ConfigState.PreviewPageScale)
            PrevPage(0).Width = TwipsToPixelsX(WriterBlocks.DocumentCommands.LetterHeightTwips * ConfigState.PreviewPageScale)

        Else
            If TwipsPerPixelY() = 12 Then
                ConfigState.PreviewPageScale = 0.45
            Else
                ConfigState.PreviewPageScale = 0.35
            End If
            PrevPage(0).Width = TwipsToPixelsX(WriterBlocks.DocumentCommands.LetterWidthTwips * ConfigState.PreviewPageScale)
            PrevPage(0).Height = TwipsToPixelsY(WriterBlocks.DocumentCommands.LetterHeightTwips * ConfigState.PreviewPageScale)
        End If

        ' The preview surface covers the full screen width, and its height is the screen height
        ' less 1000 twips. At 15 twips per pixel a 1080 pixel screen gives 16200 - 1000 = 15200
        ' twips, about 1013 pixels.
        VpePrinter.Width = Screen.PrimaryScreen.Bounds.Width
        VpePrinter.Height = TwipsToPixelsY(PixelsToTwipsY(Screen.PrimaryScreen.Bounds.Height) - 1000)

        ' Centres the page across the screen in twips. At 15 twips per pixel, a 1920 pixel screen
        ' (28800 twips) and a 600 pixel page (9000 twips) give a left edge of 9900 twips, which is
        ' 660 pixels.
        PrevPage(0).Left = TwipsToPixelsX((PixelsToTwipsX(Screen.PrimaryScreen.Bounds.Width) - PixelsToTwipsX(PrevPage(0).Width)) / 2)
        PrevPage(0).Top = TwipsToPixelsY(750)

        ' The shadow copies the page size and sits 50 twips right of and below it, so it runs
        ' after the page's final position is set.
        PrevShdw(0).Height = PrevPage(0).Height
        PrevShdw(0).Width = PrevPage(0).Width
        PrevShdw(0).Left = TwipsToPixelsX(PixelsToTwipsX(PrevPage(0).Left) + 50)
        PrevShdw(0).Top = TwipsToPixelsY(PixelsToTwipsY(PrevPage(0).Top) + 50)

    End Sub


    Private Sub HandlePreviewMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdHidePrev.MouseDown

        ' Turns WinForms values into VB6-style codes: Left (&H100000) gives 1, Right gives 2 and
        ' Middle gives 4. Modifiers divided by 65536 give Shift 1, Control 2 and Alt 4, so
        ' Shift+Control gives 3.
        Dim button As Short = CInt(e.Button) \ &H100000
        Dim shift As Short = CInt(ModifierKeys) \ 65536
        Dim x As Single = PixelsToTwipsX(e.X)
        Dim y As Single = PixelsToTwipsY(e.Y)

    End Sub

    Private Sub HandlePreviewMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdHidePrev.MouseUp

        Dim button As Short = CInt(e.Button) \ &H100000
        Dim shift As Short = CInt(ModifierKeys) \ 65536
        Dim x As Single = PixelsToTwipsX(e.X)
        Dim y As Single = PixelsToTwipsY(e.Y)

    End Sub
#End Region


    Private Sub ResetLayoutHandler()

    End Sub

    ''' <summary>
    ''' Each entry stores an upper-case value with a mixed-case display text.
    ''' </summary>
    Public Sub AddStyleItems()
        CType(SSActiveToolBars1New.Tools("id_StyleTX"), ComboBoxTool).ValueList.ValueListItems.Add("SCENE/ACTION", "Scene/Action")
        CType(SSActiveToolBars1New.Tools("id_StyleTX"), ComboBoxTool).ValueList.ValueListItems.Add("CHARACTER", "Character")
        CType(SSActiveToolBars1New.Tools("id_StyleTX"), ComboBoxTool).ValueList.ValueListItems.Add("DIALOG", "Dialog")
        CType(SSActiveToolBars1New.Tools("id_StyleTX"), ComboBoxTool).ValueList.ValueListItems.Add("TRANSITION", "Transition")

    End Sub

    Private Sub ComputePageBounds(ByRef pageLeft As Short, ByRef pageTop As Short, ByRef pageWidth As Single, ByRef pageHeight As Single)

    End Sub

#Region "ToolbarClicks"
    ''' <summary>
    ''' End stops the process at once, without running the usual form closing events.
    ''' </summary>
    Public Sub ExitApplication(ByVal sender As Object, ByVal e As EventArgs)

        End

    End Sub

    Public Sub OnSettingsClick(ByVal sender As Object, ByVal e As EventArgs)

        AppSettings.ShowOptionsDialog()

    End Sub

    Public Sub OnClearHeaderClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Clears both the stored header setting and the shown header, so the two stay in step.
        ConfigState.HeaderText = ""
        SetPageHeaderText("")

    End Sub


    Private Sub OnPrevBoxClick(ByVal sender As Object, ByVal e As EventArgs) Handles PrevBox.Click

    End Sub

#End Region

    ''' <summary>
    ''' The page size is reloaded before the key is tested, so it happens for every tool whose
    ''' dropdown closes.
    ''' </summary>
    Private Sub OnAfterToolCloseup(ByVal sender As Object, ByVal e As ToolDropdownEventArgs) Handles SSActiveToolBars1New.AfterToolCloseup

        ReloadPageSize()

        Dim TBKEY As String
        Dim restoreSavedText As Integer

        TBKEY = e.Tool.Key.ToUpper()

        ' Only the zoom tools can restore text, and only when ZoomDropdownSuppressed is False.
        ' Every other key takes the Select Case path below.
        If TBKEY = "ID_ZOOM" OrElse TBKEY = "ID_DISPLAYZOOM" Then
            If ZoomDropdownSuppressed = True Then
                restoreSavedText = 0
            Else
                restoreSavedText = 1
            End If
        Else
            restoreSavedText = 0
        End If

        ' Any non-zero restoreSavedText counts as True here.
        If restoreSavedText Then
            ' Restores only when the user left the box empty. Clearing SavedEditText afterwards
            ' means a second closeup finds nothing left to restore.
            If CType(SSActiveToolBars1New.Tools(e.Tool.Key), ComboBoxTool).Text = "" Then
                IsUpdatingText = True

                CType(SSActiveToolBars1New.Tools(e.Tool.Key), ComboBoxTool).Text = SavedEditText
                SavedEditText = ""
                IsUpdatingText = False

            End If
        Else
            Select Case TBKEY
                ' Under Option Compare Text this case matches the upper-case "ID_STYLE" key.
                Case "ID_Style"
                    If CType(SSActiveToolBars1New.Tools("ID_STYLE"), ComboBoxTool).Text = "" Then
                        IsUpdatingText = True

                        CType(SSActiveToolBars1New.Tools("ID_STYLE"), ComboBoxTool).Text = SavedEditText
                        SavedEditText = ""
                        IsUpdatingText = False

                    End If

            End Select
        End If

    End Sub


    Private Sub OnBeforeApplicationMenuDisplayed(ByVal sender As Object, ByVal e As BeforeApplicationMenu2010DisplayedEventArgs) Handles SSActiveToolBars1New.BeforeApplicationMenu2010Displayed

    End Sub

    Private Sub OnBeforeRibbonTabSelected(ByVal sender As Object, ByVal e As BeforeRibbonTabSelectedEventArgs) Handles SSActiveToolBars1New.BeforeRibbonTabSelected

    End Sub

    Private Sub OnBeforeToolbarListDropdown(ByVal sender As Object, ByVal e As BeforeToolbarListDropdownEventArgs) Handles SSActiveToolBars1New.BeforeToolbarListDropdown
        ' Cancelling this event stops the toolbar list dropdown from being shown.
        e.Cancel = True

    End Sub




    Private Sub ApplyToolbarVisibility()

        ' The check state comes from the main form's toolbar manager, while visibility is applied
        ' to this form's toolbars.
        If DirectCast(AppContext.MainFormAccessor.MainForm().SSActiveToolBars1New.Tools("id_DisplayHideStandardToolbar"), StateButtonTool).Checked Then

            SSActiveToolBars1New.Toolbars("id_Standard").Visible = True
            ' Docked rows 2 and 3 keep the Standard toolbar above the Formatting toolbar when both
            ' are shown.
            SSActiveToolBars1New.Toolbars("id_Standard").DockedRow = 2

        Else

            SSActiveToolBars1New.Toolbars("id_Standard").Visible = False
        End If


        If ToolbarsDirty Then

            ToolbarsDirty = False
        End If

        If DirectCast(AppContext.MainFormAccessor.MainForm().SSActiveToolBars1New.Tools("id_DisplayHideFormattingToolbar"), StateButtonTool).Checked Then


            SSActiveToolBars1New.Toolbars("id_Formatting").Visible = True
            SSActiveToolBars1New.Toolbars("id_Formatting").DockedRow = 3
        Else

            SSActiveToolBars1New.Toolbars("id_Formatting").Visible = False
        End If



        ' Both dropdown indexes return to 0 whenever the toolbar visibility is applied again.
        DropdownIndex = 0
        LastDropdownIndex = 0

    End Sub

    Public Sub ApplyThemeColors()
        ' The file name is compared whole against each theme name, ignoring case. Any other value
        ' takes the default branch at the end.
        Dim themeFile As String
        themeFile = BlockFilePath

        ' Every branch sets the same twelve values, all within 0 to 255. This branch differs from
        ' the default only in the fourth colour.
        If themeFile = "Black Clouds.isl" Then
            AppSettings.ThemeColor1Red = 125
            AppSettings.ThemeColor1Green = 125
            AppSettings.ThemeColor1Blue = 125
            AppSettings.ThemeColor2Red = 225
            AppSettings.ThemeColor2Green = 225
            AppSettings.ThemeColor2Blue = 225
            AppSettings.ThemeColor3Red = 75
            AppSettings.ThemeColor3Green = 75
            AppSettings.ThemeColor3Blue = 75

            AppSettings.ThemeColor4Red = 238
            AppSettings.ThemeColor4Green = 238
            AppSettings.ThemeColor4Blue = 242

        ElseIf themeFile = "Blue Coral.isl" Then
            AppSettings.ThemeColor1Red = 66
            AppSettings.ThemeColor1Green = 125
            AppSettings.ThemeColor1Blue = 225
            AppSettings.ThemeColor2Red = 225
            AppSettings.ThemeColor2Green = 225
            AppSettings.ThemeColor2Blue = 225
            AppSettings.ThemeColor3Red = 45
            AppSettings.ThemeColor3Green = BaseColorChannel
            AppSettings.ThemeColor3Blue = 155
            AppSettings.ThemeColor4Red = 235
            AppSettings.ThemeColor4Green = 235
            AppSettings.ThemeColor4Blue = 235
        ElseIf themeFile = "Desert Sands.isl" Then
            AppSettings.ThemeColor1Red = 167
            AppSettings.ThemeColor1Green = 146
            AppSettings.ThemeColor1Blue = 131
            AppSettings.ThemeColor2Red = 225
            AppSettings.ThemeColor2Green = 225
            AppSettings.ThemeColor2Blue = 225
            AppSettings.ThemeColor3Red = 124
            AppSettings.ThemeColor3Green = 105
            AppSettings.ThemeColor3Blue = 90
            AppSettings.ThemeColor4Red = 232
            AppSettings.ThemeColor4Green = 225
            AppSettings.ThemeColor4Blue = 210
        ElseIf themeFile = "Golden Sunrise.isl" Then
            AppSettings.ThemeColor1Red = 146
            AppSettings.ThemeColor1Green = 96
            AppSettings.ThemeColor1Blue = 0
            AppSettings.ThemeColor2Red = 25
            AppSettings.ThemeColor2Green = 25
            AppSettings.ThemeColor2Blue = 25
            AppSettings.ThemeColor3Red = 232
            AppSettings.ThemeColor3Green = 154
            AppSettings.ThemeColor3Blue = 0
            AppSettings.ThemeColor4Red = 240
            AppSettings.ThemeColor4Green = 240
            AppSettings.ThemeColor4Blue = 240

        ElseIf themeFile = "Golden Sunset.isl" Then
            AppSettings.ThemeColor1Red = 125
            AppSettings.ThemeColor1Green = 125
            AppSettings.ThemeColor1Blue = 125
            AppSettings.ThemeColor2Red = 225
            AppSettings.ThemeColor2Green = 225
            AppSettings.ThemeColor2Blue = 225
            AppSettings.ThemeColor3Red = 255
            AppSettings.ThemeColor3Green = 215
            AppSettings.ThemeColor3Blue = 0

            AppSettings.ThemeColor4Red = 235
            AppSettings.ThemeColor4Green = 235
            AppSettings.ThemeColor4Blue = 235
        ElseIf themeFile = "Redwood.isl" Then
            AppSettings.ThemeColor1Red = 125
            AppSettings.ThemeColor1Green = 125
            AppSettings.ThemeColor1Blue = 125
            AppSettings.ThemeColor2Red = 225
            AppSettings.ThemeColor2Green = 225
            AppSettings.ThemeColor2Blue = 225
            AppSettings.ThemeColor3Red = 118
            AppSettings.ThemeColor3Green = 0
            AppSettings.ThemeColor3Blue = 0

            AppSettings.ThemeColor4Red = 235
            AppSettings.ThemeColor4Green = 235
            AppSettings.ThemeColor4Blue = 235
        ElseIf themeFile = "Slate Blue.isl" Then
            AppSettings.ThemeColor1Red = 125
            AppSettings.ThemeColor1Green = 125
            AppSettings.ThemeColor1Blue = 125
            AppSettings.ThemeColor2Red = 225
            AppSettings.ThemeColor2Green = 225
            AppSettings.ThemeColor2Blue = 225
            AppSettings.ThemeColor3Red = 0
            AppSettings.ThemeColor3Green = 118
            AppSettings.ThemeColor3Blue = 141

            AppSettings.ThemeColor4Red = 235
            AppSettings.ThemeColor4Green = 235
            AppSettings.ThemeColor4Blue = 235
        ElseIf themeFile = "White Office.isl" Then
            AppSettings.ThemeColor1Red = 125
            AppSettings.ThemeColor1Green = 125
            AppSettings.ThemeColor1Blue = 125
            AppSettings.ThemeColor2Red = 225
            AppSettings.ThemeColor2Green = 225
            AppSettings.ThemeColor2Blue = 225
            AppSettings.ThemeColor3Red = 27
            AppSettings.ThemeColor3Green = 72
            AppSettings.ThemeColor3Blue = 139

            AppSettings.ThemeColor4Red = 235
            AppSettings.ThemeColor4Green = 235
            AppSettings.ThemeColor4Blue = 235
        Else
            AppSettings.ThemeColor1Red = 125
            AppSettings.ThemeColor1Green = 125
            AppSettings.ThemeColor1Blue = 125
            AppSettings.ThemeColor2Red = 225
            AppSettings.ThemeColor2Green = 225
            AppSettings.ThemeColor2Blue = 225
            AppSettings.ThemeColor3Red = 75
            AppSettings.ThemeColor3Green = 75
            AppSettings.ThemeColor3Blue = 75

            AppSettings.ThemeColor4Red = 235
            AppSettings.ThemeColor4Green = 235
            AppSettings.ThemeColor4Blue = 235
        End If
    End Sub


    ''' <summary>
    ''' KeyDown and KeyPress both set ZoomKeyPressed for the two zoom tools. Neither handler clears
    ''' it, so it stays True until other code resets it.
    ''' </summary>
    Private Sub OnZoomToolKeyDown(ByVal sender As Object, ByVal e As ToolKeyEventArgs) Handles SSActiveToolBars1New.ToolKeyDown
        Dim TBKEY As String
        Dim isZoomTool As Integer

        TBKEY = e.Tool.Key.ToUpper()

        If TBKEY = "ID_ZOOM" OrElse TBKEY = "ID_DISPLAYZOOM" Then
            isZoomTool = 1
        Else
            isZoomTool = 0
        End If

        If isZoomTool Then ZoomKeyPressed = True

    End Sub
    Private Sub OnZoomToolKeyPress(ByVal sender As Object, ByVal e As ToolKeyPressEventArgs) Handles SSActiveToolBars1New.ToolKeyPress
        Dim TBKEY As String
        Dim isZoomTool As Integer

        TBKEY = e.Tool.Key.ToUpper()

        If TBKEY = "ID_ZOOM" OrElse TBKEY = "ID_DISPLAYZOOM" Then
            isZoomTool = 1
        Else
            isZoomTool = 0
        End If

        If isZoomTool Then ZoomKeyPressed = True
    End Sub


    ''' <summary>
    ''' The tool must be a PopupColorPickerTool or DirectCast throws. The value is an OLE colour in
    ''' 0x00BBGGRR order, so &amp;HFF gives pure red.
    ''' </summary>
    Private Sub SetPopupColor(ByVal tool As ToolBase, ByVal oleColor As Integer)


        DirectCast(tool, PopupColorPickerTool).SelectedColor = ColorTranslator.FromOle(oleColor)

    End Sub



    Private Sub OnRefreshMenuState(ByVal sender As Object, ByVal e As EventArgs)

        ' Every tool is enabled first so that MenuVisibility, which runs next, has the final say
        ' on which tools stay disabled.
        For Each tool As ToolBase In SSActiveToolBars1New.Tools


            tool.SharedProps.Enabled = True

        Next


        ActiveBlocksForm.MenuVisibility()

        ActiveBlocksForm.Timer4.Start()


        ' Hides the preview box on the main form and the preview surface on this form.
        AppContext.MainFormAccessor.MainForm().PrevBox.Visible = False

        VpePrinter.Visible = False

    End Sub

#Region "NavigationScroll"

    Private Sub OnPageIncrement(ByVal sender As Object, ByVal e As EventArgs) Handles btnNext.Click

        ' The page number changes before ShowCurrentPage and RefreshPages run, so both see the new
        ' page.
        CurrentPage += 1
        ShowCurrentPage()

        RefreshPages()

    End Sub

    Private Sub OnTogglePageView(ByVal sender As Object, ByVal e As EventArgs) Handles btnPages.Click
        ' Resetting the zoom mode before redisplaying means the changed page count is laid out at
        ' mode 0.
        ZoomMode = 0

        ' The button caption names the view the next click switches to: after two-page view is
        ' turned on it reads "One Page".
        TwoPageView = Not TwoPageView
        If TwoPageView Then
            btnPages.Text = "One Page"
        Else
            btnPages.Text = "Two Pages"
        End If

        picPage2.Visible = TwoPageView

        ShowCurrentPage()


        ' Runs after ShowCurrentPage, so the viewport is laid out for the page just shown and for
        ' the second page's new visibility.
        LayoutViewport()

    End Sub


    Private Sub OnPageDecrement(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrevious.Click

        ' Mirrors OnPageIncrement: the page number changes first, then the page is shown and
        ' refreshed.
        CurrentPage -= 1
        ShowCurrentPage()

        RefreshPages()

    End Sub
    ''' <summary>
    ''' Despite the button's name, this handler only reloads the page size and then refreshes the
    ''' pages.
    ''' </summary>
    Private Sub OnRefreshPreview(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrint.Click

        ReloadPageSize()
        RefreshPages()

    End Sub

    Private Sub OnZoomInClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnZoomIn.Click
        ' Only the adjusted value is passed on. ZoomMode itself is not assigned in this
        ' handler.
        ApplyViewMode(ZoomMode + 1)
    End Sub
    Private Sub OnZoomOutClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnZoomOut.Click
        ' Passes one less than the current mode. As with zoom in, any change to ZoomMode is left
        ' to ApplyViewMode.
        ApplyViewMode(ZoomMode - 1)
    End Sub

#End Region

End Class
End Namespace
