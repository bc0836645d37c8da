' Handles zoom, font-name and font-size commands, and edge-drag resizing, for a panel form. Its
' edits go to the current power panel's controls and to the late-bound owning form. ZoomIn and
' ZoomOut step PanelZoomPercent by 20 and store the fraction in AppSettings.ZoomLevel, then
' ApplyZoom pushes that level onto the current power panel's Text1 and Text1f boxes. The font
' commands read the main toolbar's ID_Font or ID_FontSize combo text, record an undo step on
' _owningForm, and change either the whole active control or its saved selection. The resize
' handlers set Size from the screen mouse position minus the form's Location while the left button
' is held.
Option Strict Off
Option Explicit On

Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6.Support
Imports Infragistics.Win.UltraWinToolbars

Namespace FontFormatting
Partial Friend Class BoldToggleForm
	Inherits WB_4014D.frmBase
	
	''' <summary>
	''' Late-bound, so HidePowerPanel is resolved at run time. When it is set, HideOrClose hides the host
	''' instead of closing this form.
	''' </summary>
	Private _hostPanel As Object
    ''' <summary>
    ''' Zoom in whole percent. It is stepped by 20 and divided by 100 to give AppSettings.ZoomLevel,
    ''' so 100 gives 1 and 120 gives 1.2.
    ''' </summary>
    Public PanelZoomPercent As Short
    Public WithEvents Command3D2 As System.Windows.Forms.PictureBox


    ''' <summary>
    ''' Reads the shared AppSettings.ZoomLevel rather than PanelZoomPercent, so callers must store
    ''' the level before calling, as ZoomIn and ZoomOut do.
    ''' </summary>
    Public Sub ApplyZoom()

        ' Resetting to 1 first makes the next assignment take effect even when ZoomFactor already
        ' equals ZoomLevel. This zooms the current power panel's boxes, not necessarily this
        ' instance's.
        AppContext.MainFormAccessor.CurrentPowerPanel().Text1.ZoomFactor = 1
        AppContext.MainFormAccessor.CurrentPowerPanel().Text1.ZoomFactor = WritersBlocks.State.AppSettings.ZoomLevel

        ' Text1f gets the same two-step reset as Text1, so both boxes end at the same zoom level.
        AppContext.MainFormAccessor.CurrentPowerPanel().Text1f.ZoomFactor = 1
        AppContext.MainFormAccessor.CurrentPowerPanel().Text1f.ZoomFactor = WritersBlocks.State.AppSettings.ZoomLevel

    End Sub

    ''' <summary>
    ''' Sets Command3D2 to the panel_nextNEW2 resource image whenever it runs, whatever the sender.
    ''' </summary>
    Private Sub SetNextButtonImage(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Command3D2.Image = My.Resources.panel_nextNEW2
    End Sub

    ''' <summary>
    ''' Cancels the closing while the main form's AllowChildClose is False. When it is True the
    ''' close goes ahead untouched.
    ''' </summary>
    Private Sub ConfirmClose(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs)
        If AppContext.MainFormAccessor.MainForm().AllowChildClose = False Then
            eventArgs.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Defers entirely to UpdateToolbarFont and ignores the sender and arguments.
    ''' </summary>
    Private Sub RefreshToolbarState(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        UpdateToolbarFont()

    End Sub

    Private Sub ZoomIn()


        ' Example: starting at 100, one call gives 120, ZoomLevel becomes 1.2, the boxes are
        ' re-zoomed, and then the label is updated.
        PanelZoomPercent = PanelZoomPercent + 20
        ' Dividing by 100 with / gives floating-point division, so 120 becomes 1.2 rather than
        ' being truncated to 1.
        WritersBlocks.State.AppSettings.ZoomLevel = PanelZoomPercent / 100
        ApplyZoom()
        UpdateZoomLabel()


    End Sub


    Private Sub ZoomOut()
        ' Mirrors ZoomIn with a step of -20. For example, 100 becomes 80 and ZoomLevel becomes
        ' 0.8; this method does not call UpdateZoomLabel.
        PanelZoomPercent = PanelZoomPercent - 20
        WritersBlocks.State.AppSettings.ZoomLevel = PanelZoomPercent / 100
        ApplyZoom()
    End Sub

    ''' <summary>
    ''' Hides the host panel when _hostPanel is set. Otherwise it clears the current power panel and
    ''' closes this form.
    ''' </summary>
    Private Sub HideOrClose()

        If Not _hostPanel Is Nothing Then
            _hostPanel.HidePowerPanel()
        Else
            ' The current power panel is cleared before Close runs.
            AppContext.MainFormAccessor.SetCurrentPowerPanel(Nothing)
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Lays out the panel before drawing, so DrawFrame paints the current layout with this paint
    ''' event's Graphics.
    ''' </summary>
    Private Sub PaintPage(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.PaintEventArgs)
        LayoutPanel()

        DrawFrame(eventArgs.Graphics)

    End Sub

    Private Sub UpR_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles UpR.MouseMove

    End Sub
    Private Sub ResizeFromBottom(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DownR.MouseMove
        If eventArgs.Button = MouseButtons.Left Then
            ' Height becomes the cursor's screen Y minus the form's top, so the bottom edge
            ' follows the pointer. Example: top 100 and cursor Y 450 give height 350. The width is
            ' kept.
            Me.Size = New System.Drawing.Size(Size.Width, (System.Windows.Forms.Control.MousePosition.Y - Me.Location.Y))
        End If
    End Sub
    Private Sub LeftR_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles LeftR.MouseMove
    End Sub
    Private Sub ResizeFromRight(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles RightR.MouseMove
        If eventArgs.Button = MouseButtons.Left Then
            ' Width becomes the cursor's screen X minus the form's left, so the right edge follows
            ' the pointer and the height is kept.
            Me.Size = New System.Drawing.Size((System.Windows.Forms.Control.MousePosition.X - Me.Location.X), Size.Height)
        End If
    End Sub
    Private Sub ResizeFromCorner(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles CornerR.MouseMove
        If eventArgs.Button = MouseButtons.Left Then
            ' Width and height are set in two assignments. The second reads Size.Width after the
            ' first has changed it, so both edges follow the cursor.
            Me.Size = New System.Drawing.Size((System.Windows.Forms.Control.MousePosition.X - Me.Location.X), Size.Height)
            Me.Size = New System.Drawing.Size(Size.Width, (System.Windows.Forms.Control.MousePosition.Y - Me.Location.Y))
        End If
    End Sub

    ''' <summary>
    ''' Sends message, with zero wParam and lParam, to the current power panel's active control. If
    ''' the first send returns 0, the handle is read again and the message is sent once more. The
    ''' second result is not examined.
    ''' </summary>
    Public Sub SendMessageToActiveControl(ByVal message As Integer)


        ' The handle is read from the current power panel's active control, not from this form.
        Dim activeControlHandle As IntPtr = AppContext.MainFormAccessor.CurrentPowerPanel().MyActiveControl.Handle
        Dim result As Object = Win32.NativeMethods.SendMessageLong(activeControlHandle.ToInt32(), message, 0, 0)
        If result = 0 Then
            activeControlHandle = AppContext.MainFormAccessor.CurrentPowerPanel().MyActiveControl.Handle
            result = Win32.NativeMethods.SendMessageLong(activeControlHandle.ToInt32(), message, 0, 0)

        End If
    End Sub

    ''' <summary>
    ''' Renames the font of the target chosen by controlName, using the ID_Font combo text. TEXT2,
    ''' TEXT1 and TEXT1F record block-specific undo steps; other names only reset UndoRedo. Any
    ''' run-time error jumps to FontNameError, which shows the error description and ends the
    ''' method.
    ''' </summary>
    Private Sub ApplyFontNameCommand(ByVal controlName As String)

        On Error GoTo FontNameError

        Select Case controlName.ToUpper
            Case "TEXT2"

                CObj(_owningForm).UndoRedo = 0
                CObj(_owningForm).Undo_BlockTitleFont()
                MyActiveControl.Font = VB6.FontChangeName(MyActiveControl.Font, CType(AppContext.MainFormAccessor.MainForm().SSActiveToolBars1New.Tools.Item("ID_Font"), ComboBoxTool).Text)

                ' The title font is mirrored onto Task(ClickedBlock) so both show the same name.
                CObj(_owningForm).Task(CObj(_owningForm).ClickedBlock).Font = VB6.FontChangeName(CObj(_owningForm).Task(CObj(_owningForm).ClickedBlock).Font, CType(AppContext.MainFormAccessor.MainForm().SSActiveToolBars1New.Tools.Item("ID_Font"), ComboBoxTool).Text)
            Case "TEXT1"

                CObj(_owningForm).UndoRedo = 0
                CObj(_owningForm).Undo_BlockTextFont()
                ' The selection is taken from AppSettings.SavedSelectionStart and SavedSelectionLength, and
                ' the same values are reapplied after the change.
                CType(MyActiveControl, RichTextBox).SelectionStart = WritersBlocks.State.AppSettings.SavedSelectionStart
                CType(MyActiveControl, RichTextBox).SelectionLength = WritersBlocks.State.AppSettings.SavedSelectionLength

                ' With no selection, the whole box's Font is set from SelectionFont, and the
                ' change is bracketed by SaveSelection and RestoreSelection.
                If CType(MyActiveControl, RichTextBox).SelectionLength = 0 Then
                    SaveSelection()

                    CType(MyActiveControl, RichTextBox).Font = VB6.FontChangeName(CType(MyActiveControl, RichTextBox).SelectionFont, CType(AppContext.MainFormAccessor.MainForm().SSActiveToolBars1New.Tools.Item("ID_Font"), ComboBoxTool).Text)
                    RestoreSelection()

                Else

                    ' If() falls back to the control's Font when SelectionFont is Nothing, which a
                    ' RichTextBox returns when the selection spans more than one font.
                    CType(MyActiveControl, RichTextBox).SelectionFont = VB6.FontChangeName(If(CType(MyActiveControl, RichTextBox).SelectionFont, MyActiveControl.Font), CType(AppContext.MainFormAccessor.MainForm().SSActiveToolBars1New.Tools.Item("ID_Font"), ComboBoxTool).Text)
                    If Err.Number = 380 Then
                        MessageBox.Show("Writers Block - " + Err.Description)
                    End If

                End If

                ' The saved selection is applied again after the change, so the same range is
                ' selected as before the command.
                CType(MyActiveControl, RichTextBox).SelectionStart = WritersBlocks.State.AppSettings.SavedSelectionStart
                CType(MyActiveControl, RichTextBox).SelectionLength = WritersBlocks.State.AppSettings.SavedSelectionLength


            ' Same flow as TEXT1, but it records the footnote undo step instead of the text one.
            Case "TEXT1F"
                CObj(_owningForm).UndoRedo = 0
                CObj(_owningForm).Undo_BlockFootNoteFont()

                CType(MyActiveControl, RichTextBox).SelectionStart = WritersBlocks.State.AppSettings.SavedSelectionStart
                CType(MyActiveControl, RichTextBox).SelectionLength = WritersBlocks.State.AppSettings.SavedSelectionLength
                If CType(MyActiveControl, RichTextBox).SelectionLength = 0 Then
                    SaveSelection()

                    CType(MyActiveControl, RichTextBox).Font = VB6.FontChangeName(CType(MyActiveControl, RichTextBox).SelectionFont, CType(AppContext.MainFormAccessor.MainForm().SSActiveToolBars1New.Tools.Item("ID_Font"), ComboBoxTool).Text)
                    RestoreSelection()

                Else
                    CType(MyActiveControl, RichTextBox).SelectionFont = VB6.FontChangeName(If(CType(MyActiveControl, RichTextBox).SelectionFont, MyActiveControl.Font), CType(AppContext.MainFormAccessor.MainForm().SSActiveToolBars1New.Tools.Item("ID_Font"), ComboBoxTool).Text)
                    If Err.Number = 380 Then
                        MessageBox.Show("Writers Block - " + Err.Description)
                    End If
                End If

                CType(MyActiveControl, RichTextBox).SelectionStart = WritersBlocks.State.AppSettings.SavedSelectionStart
                CType(MyActiveControl, RichTextBox).SelectionLength = WritersBlocks.State.AppSettings.SavedSelectionLength

            ' Other controls get no block undo step, only the UndoRedo reset, and their whole Font
            ' is renamed.
            Case Else
                CObj(_owningForm).UndoRedo = 0
                MyActiveControl.Font = VB6.FontChangeName(MyActiveControl.Font, CType(AppContext.MainFormAccessor.MainForm().SSActiveToolBars1New.Tools.Item("ID_Font"), ComboBoxTool).Text)
        End Select
        Exit Sub
FontNameError:
        MessageBox.Show("Writers Block - " + Err.Description)
    End Sub

    ''' <summary>
    ''' Same structure as ApplyFontNameCommand, but it changes size from the ID_FontSize text and
    ''' has no error handler, so any exception reaches the caller.
    ''' </summary>
    Private Sub ApplyFontSizeCommand(ByVal controlName As String)

        Select Case controlName.ToUpper
            Case "TEXT2"

                CObj(_owningForm).UndoRedo = 0
                CObj(_owningForm).Undo_BlockTitleFont()
                ' With Option Strict Off, the combo's Text string is converted implicitly to the
                ' numeric size, and non-numeric text raises a conversion error. The new size is
                ' then mirrored onto Task(ClickedBlock).
                MyActiveControl.Font = VB6.FontChangeSize(MyActiveControl.Font, CType(AppContext.MainFormAccessor.MainForm().SSActiveToolBars1New.Tools.Item("ID_FontSize"), ComboBoxTool).Text)
                ' The title size is mirrored onto Task(ClickedBlock), as in the font-name command.
                CObj(_owningForm).Task(CObj(_owningForm).ClickedBlock).Font = VB6.FontChangeSize(CObj(_owningForm).Task(CObj(_owningForm).ClickedBlock).Font, CType(AppContext.MainFormAccessor.MainForm().SSActiveToolBars1New.Tools.Item("ID_FontSize"), ComboBoxTool).Text)
            Case "TEXT1"

                CObj(_owningForm).UndoRedo = 0
                CObj(_owningForm).Undo_BlockTextFont()
                CType(MyActiveControl, RichTextBox).SelectionStart = WritersBlocks.State.AppSettings.SavedSelectionStart
                CType(MyActiveControl, RichTextBox).SelectionLength = WritersBlocks.State.AppSettings.SavedSelectionLength

                ' An empty saved selection resizes the whole box from its SelectionFont, bracketed
                ' by SaveSelection and RestoreSelection.
                If CType(MyActiveControl, RichTextBox).SelectionLength = 0 Then
                    SaveSelection()
                    CType(MyActiveControl, RichTextBox).Font = VB6.FontChangeSize(CType(MyActiveControl, RichTextBox).SelectionFont, CType(AppContext.MainFormAccessor.MainForm().SSActiveToolBars1New.Tools.Item("ID_FontSize"), ComboBoxTool).Text)
                    RestoreSelection()

                Else

                    ' Falls back to the control's Font when a mixed-font selection makes
                    ' SelectionFont Nothing.
                    CType(MyActiveControl, RichTextBox).SelectionFont = VB6.FontChangeSize(If(CType(MyActiveControl, RichTextBox).SelectionFont, MyActiveControl.Font), CType(AppContext.MainFormAccessor.MainForm().SSActiveToolBars1New.Tools.Item("ID_FontSize"), ComboBoxTool).Text)


                End If
                ' Reapplies the saved selection range after the size change.
                CType(MyActiveControl, RichTextBox).SelectionStart = WritersBlocks.State.AppSettings.SavedSelectionStart
                CType(MyActiveControl, RichTextBox).SelectionLength = WritersBlocks.State.AppSettings.SavedSelectionLength
            ' Same flow as TEXT1, but it records the footnote undo step.
            Case "TEXT1F"

                CObj(_owningForm).UndoRedo = 0
                CObj(_owningForm).Undo_BlockFootNoteFont()
                CType(MyActiveControl, RichTextBox).SelectionStart = WritersBlocks.State.AppSettings.SavedSelectionStart
                CType(MyActiveControl, RichTextBox).SelectionLength = WritersBlocks.State.AppSettings.SavedSelectionLength

                If CType(MyActiveControl, RichTextBox).SelectionLength = 0 Then

                    SaveSelection()
                    CType(MyActiveControl, RichTextBox).Font = VB6.FontChangeSize(CType(MyActiveControl, RichTextBox).SelectionFont, CType(AppContext.MainFormAccessor.MainForm().SSActiveToolBars1New.Tools.Item("ID_FontSize"), ComboBoxTool).Text)
                    RestoreSelection()
                Else

                    CType(MyActiveControl, RichTextBox).SelectionFont = VB6.FontChangeSize(If(CType(MyActiveControl, RichTextBox).SelectionFont, MyActiveControl.Font), CType(AppContext.MainFormAccessor.MainForm().SSActiveToolBars1New.Tools.Item("ID_FontSize"), ComboBoxTool).Text)

                End If
                CType(MyActiveControl, RichTextBox).SelectionStart = WritersBlocks.State.AppSettings.SavedSelectionStart
                CType(MyActiveControl, RichTextBox).SelectionLength = WritersBlocks.State.AppSettings.SavedSelectionLength
            Case Else

                CObj(_owningForm).UndoRedo = 0
                ' Resizes the whole control's Font with no block undo step.
                MyActiveControl.Font = VB6.FontChangeSize(MyActiveControl.Font, CType(AppContext.MainFormAccessor.MainForm().SSActiveToolBars1New.Tools.Item("ID_FontSize"), ComboBoxTool).Text)


        End Select


    End Sub

End Class
End Namespace
