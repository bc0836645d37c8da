' Routes toolbar commands, drag-and-drop, mouse, timer and popup-menu events for a text view with
' a splitter, acting on the owning form through late-bound CObj calls and on the shared
' WritersBlocks.State.AppSettings. Most handlers call SyncActiveForm before doing anything else.
' The style, font and size commands raise Setting_Block_Font and Setting_Footnote_Font to 2 or 1
' while the change runs, then set them back to 0. They also mark the ToggleStateList entry picked
' by the owning form's Tag as changed and dirty. The popup-menu handlers each pass a fixed index
' to the owning form's mPopUpClick.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Namespace FontFormatting
Partial Friend Class BoldToggleForm
	Inherits WB_4014D.frmBase

	'~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
	'~ Global variables
    Public FormDropped As Boolean
    ''' <summary>
    ''' Set to True by Text1_DragDrop, which also stores the dropped text in DroppedText.
    ''' </summary>
    Public TextDropped As Boolean
    'for text control search
    Private DroppedText As String
	''' <summary>
	''' Set to True in Text1_MouseDown just before the right-click Edit popup is shown.
	''' </summary>
	Public ContextMenuShown As Boolean
	'
    Private Const MinimumFormWidth As Integer = 250
	'~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
	
	'~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~

    'added 10.22.2003 for quick view positioning
    Public QuickViewSource As String
    ''' <summary>
    ''' Set back to 0 when Text2 loses focus, at the same time as Text2's text is made black again.
    ''' </summary>
    Private ScopeState As Short
    'current splitter orientation 0 = vertical, 1 = horizontal
    Public SplitterOrientation As Short

    ''' <summary>
    ''' Each tick restores the saved search selection in Text1 and then disables this timer.
    ''' </summary>
    Public WithEvents Timer5 As System.Windows.Forms.Timer

''' <summary>
''' The tool key is upper-cased before matching, so "id_Font" and "ID_Font" both reach the "ID_FONT"
''' case. Any other key does nothing beyond the sync and the font preparation.
''' </summary>
Public Sub HandleToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolEventArgs)
	Dim toolKey As String
    Dim activeName As String = ""
    toolKey = e.Tool.Key.ToUpper
	
	'get active control name
	
    activeName = MyActiveControl.Name
	
    ' These two calls run before the key is matched, so they also run for keys that no case
    ' handles.
    SyncActiveForm()
    PrepareFontChange()

	Select Case toolKey
		Case "ID_COLORTEXT"

            Dim foreColor As Integer

            '-- set foreground color
            foreColor = System.Drawing.ColorTranslator.ToOle(CType(e.Tool, Infragistics.Win.UltraWinToolbars.PopupColorPickerTool).SelectedColor)
            ' ToOle gives the color as a BGR integer; for example, pure red becomes 255 (&HFF).
            SetSelectionColor(foreColor)

        Case "ID_STYLE"

            '-- change style
            _owningForm.Setting_Block_Font = 2
            ' The style command uses flag value 2, while the font name and size commands use 1;
            ' every case sets the flags back to 0 at its end.
            CObj(_owningForm).Setting_Footnote_Font = 2

            ' The caption of the outline-mode tool decides the undo path. When it reads "&Outline
            ' Mode", undo state is reset and the block style is recorded for undo; otherwise the
            ' Edit Undo tool is disabled.
            If AppContext.MainFormAccessor.GetMainForm().SSActiveToolBars1New.Tools.Item("id_DisplayOutlineMode").CaptionResolved = "&Outline Mode" Then
                CObj(_owningForm).UndoRedo = 0
                CObj(_owningForm).Undo_BlockStyle()
            Else
                AppContext.MainFormAccessor.GetMainForm().SSActiveToolBars1New.Tools.Item("id_EditUndo").SharedProps.Enabled = False
            End If

            CObj(_owningForm).StyleAssign()

            ' CInt on the owning form's Tag picks the ToggleStateList entry, so a Tag that cannot
            ' be read as a number throws here.
            WritersBlocks.State.AppSettings.ToggleStateList(CInt(_owningForm.Tag)).StyleChanged = True
            WritersBlocks.State.AppSettings.ToggleStateList(CInt(_owningForm.Tag)).IsDirty = True

            MyActiveControl.Focus()

            _owningForm.Setting_Block_Font = 0
            CObj(_owningForm).Setting_Footnote_Font = 0

        Case "ID_FONT"

            '-- change blocks font
            _owningForm.Setting_Block_Font = 1
            CObj(_owningForm).Setting_Footnote_Font = 1

            'only set the font name if the object has the property

            If (TypeOf MyActiveControl Is System.Windows.Forms.TextBox) Or (TypeOf MyActiveControl Is System.Windows.Forms.RichTextBox) Then

                ' Plain and rich text boxes go through ApplyFontNameCommand. A TX TextControl only
                ' changes the font of its selection. Any other control gets a whole new Font.
                ApplyFontNameCommand(activeName)

            ElseIf TypeOf MyActiveControl Is TXTextControl.TextControl Then
                CType(MyActiveControl, TXTextControl.TextControl).Selection.FontName = CType(AppContext.MainFormAccessor.GetMainForm().SSActiveToolBars1New.Tools.Item("ID_Font"), Infragistics.Win.UltraWinToolbars.ComboBoxTool).Text
            Else
                ' FontChangeName builds a new Font with the chosen name, so the control's entire
                ' text changes, not just a selection.
                MyActiveControl.Font = VB6.FontChangeName(MyActiveControl.Font, CType(AppContext.MainFormAccessor.GetMainForm().SSActiveToolBars1New.Tools.Item("ID_Font"), Infragistics.Win.UltraWinToolbars.ComboBoxTool).Text)

            End If

            WritersBlocks.State.AppSettings.ToggleStateList(CInt(_owningForm.Tag)).StyleChanged = True
            WritersBlocks.State.AppSettings.ToggleStateList(CInt(_owningForm.Tag)).IsDirty = True

            _owningForm.Setting_Block_Font = 0
            CObj(_owningForm).Setting_Footnote_Font = 0

        Case "ID_FONTSIZE"

            '-- change block font size
            _owningForm.Setting_Block_Font = 1
            CObj(_owningForm).Setting_Footnote_Font = 1

            Dim fontsize As Single
            ' The combo text is converted to Single here. Text that is not a number throws before
            ' the flags are set back to 0.
            fontsize = CType(AppContext.MainFormAccessor.GetMainForm().SSActiveToolBars1New.Tools.Item("ID_FontSize"), Infragistics.Win.UltraWinToolbars.ComboBoxTool).Text


            'only set the font size if the object has the property

            If (TypeOf MyActiveControl Is System.Windows.Forms.TextBox) Or (TypeOf MyActiveControl Is System.Windows.Forms.RichTextBox) Then

                ApplyFontSizeCommand(activeName)

            ElseIf TypeOf MyActiveControl Is TXTextControl.TextControl Then
                CType(MyActiveControl, TXTextControl.TextControl).Selection.FontSize = CType(AppContext.MainFormAccessor.GetMainForm().SSActiveToolBars1New.Tools.Item("ID_FontSize"), Infragistics.Win.UltraWinToolbars.ComboBoxTool).Text

            Else
                MyActiveControl.Font = VB6.FontChangeSize(MyActiveControl.Font, CType(AppContext.MainFormAccessor.GetMainForm().SSActiveToolBars1New.Tools.Item("ID_FontSize"), Infragistics.Win.UltraWinToolbars.ComboBoxTool).Text)

            End If

            WritersBlocks.State.AppSettings.ToggleStateList(CInt(_owningForm.Tag)).StyleChanged = True
            WritersBlocks.State.AppSettings.ToggleStateList(CInt(_owningForm.Tag)).IsDirty = True

            '-- reset
            _owningForm.Setting_Block_Font = 0
            CObj(_owningForm).Setting_Footnote_Font = 0


    End Select

End Sub
Private Sub Form_DragDrop(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.DragEventArgs)

    ' Only records that a drop happened; the dropped data is not read.
    FormDropped = True

End Sub
Private Sub StoreZoomFactor(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)

    ' Saves Text1's current zoom factor to the shared settings whenever this mouse handler fires.
    WritersBlocks.State.AppSettings.QuickViewZoomFactor = Text1.ZoomFactor

End Sub
''' <summary>
''' Flips between the two orientations. Any value other than 0 is treated as horizontal, so the next
''' call sets it to vertical and stores 0.
''' </summary>
Public Sub ToggleSplitterOrientation()

    SyncActiveForm()

    If SplitterOrientation = 0 Then

        ppSplitter.Orientation = System.Windows.Forms.Orientation.Horizontal
        SplitterOrientation = 1

    Else
        ppSplitter.Orientation = System.Windows.Forms.Orientation.Vertical
        SplitterOrientation = 0

    End If


End Sub
Private Sub Text1_DragDrop(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.DragEventArgs)

    TextDropped = True

    ' GetData returns Nothing when the drop carries no text format, and DroppedText is then
    ' Nothing.
    DroppedText = CType(eventArgs.Data.GetData(System.Windows.Forms.DataFormats.Text), String)


End Sub
Private Sub Text1_Invalidated(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.InvalidateEventArgs)
End Sub
Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
End Sub

Private Sub Text2_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    SyncActiveForm()

    'reset scope textbox

    Text2.ForeColor = System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0))
    ScopeState = 0

End Sub
Private Sub Text1_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
    SyncActiveForm()

    ' MouseButtons values are divided down to small numbers: Left (&H100000) gives 1, Right
    ' (&H200000) gives 2 and Middle (&H400000) gives 4.
    Dim clickedButton As Short = eventArgs.Button \ &H100000
    Dim posY As Integer


    ' Marks Text1 as the quick-view source before the owning form's ResetQuickView runs.
    QuickViewSource = "T1"

    CObj(_owningForm).ResetQuickView()

    If clickedButton = 2 Then

        Dim posX As Integer

        posX = System.Windows.Forms.Cursor.Position.X
        posY = System.Windows.Forms.Cursor.Position.Y
        ' The popup offset depends on whether the ribbon is minimized. Example with the ribbon
        ' shown, form width 1000 and height 800: cursor X 700 is above 650, so posX becomes 490.
        ' Cursor Y 300 is not above 450, so posY becomes 225.
        If AppContext.MainFormAccessor.GetMainForm().SSActiveToolBars1New.Ribbon.IsMinimized Then
            If posX > _owningForm.Width - 220 Then
                posX = posX - 210
            End If
            If posY > _owningForm.Height - 380 Then
                posY = posY - 380
            Else
                posY = posY - 50
            End If
        Else
            If posX > _owningForm.Width - 350 Then
                posX = posX - 210
            Else
                posX = posX + 10
            End If
            If posY > _owningForm.Height - 350 Then
                posY = posY - 400
            Else
                posY = posY - 75
            End If
        End If
        ' The thesaurus tool is disabled first. The Edit popup then opens at the adjusted point,
        ' converted to screen coordinates by BlockEditorForm.
        If eventArgs.Button = System.Windows.Forms.MouseButtons.Right Then
            ContextMenuShown = True
            AppContext.MainFormAccessor.GetMainForm().SSActiveToolBars1New.Tools.Item("id_keyotithesaurus").SharedProps.Enabled = False
            AppContext.MainFormAccessor.GetMainForm().SSActiveToolBars1New.ShowPopup("id_Edit",
                My.Forms.BlockEditorForm.PointToScreen(New System.Drawing.Point(posX,
                                                                  posY)))
        End If
    End If


End Sub

Private Sub Timer5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    SyncActiveForm()

    'added 3.30.2003, this will select the search word if they drag it off
    If MyActiveControl Is Text1 Then
        ' The selection is restored only while SearchSelectionPending is 1. Resetting it to 0 and stopping
        ' the timer makes the restore run once.
        If Not WritersBlocks.State.AppSettings.SearchSelectionPending = 1 Then
            Exit Sub
        End If

        ' Only style indexes 3 and 4 act. Any other index leaves the timer running and
        ' SearchSelectionPending at 1.
        Select Case WritersBlocks.State.AppSettings.BlockStyleIndex

            Case 3


                ' Start is set before length, so the length is counted from the restored start
                ' position.
                Text1.SelectionStart = WritersBlocks.State.AppSettings.SavedSelectionStart
                Text1.SelectionLength = WritersBlocks.State.AppSettings.SavedSelectionLength

                WritersBlocks.State.AppSettings.SearchSelectionPending = 0

                Timer5.Enabled = False

            Case 4

                Text1.SelectionStart = WritersBlocks.State.AppSettings.SavedSelectionStart
                Text1.SelectionLength = WritersBlocks.State.AppSettings.SavedSelectionLength

                WritersBlocks.State.AppSettings.SearchSelectionPending = 0

                Timer5.Enabled = False

        End Select

    End If

End Sub
''' <summary>
''' Runs popup index 0, then reads that item's Checked state. When it is checked, the form can
''' shrink to any width; when it is not, the width cannot go below MinimumFormWidth (250).
''' </summary>
Private Sub mnuPopupFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    

    SyncActiveForm()

    CObj(_owningForm).mPopUpClick(CShort(0))

    If CObj(_owningForm).mPopup.Item(0).Checked = True Then
        MinimumSize = New System.Drawing.Size(0, 0)
    Else
        MinimumSize = New System.Drawing.Size(MinimumFormWidth, 0)
    End If

End Sub
''' <summary>
''' This handler and the menu handlers below each sync and then pass one fixed index to mPopUpClick:
''' 1 here, then 2, 4, 5, 6, 10 and 8 in order.
''' </summary>
Private Sub mnuQuickLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    SyncActiveForm()

    CObj(_owningForm).mPopUpClick(CShort(1))


End Sub
Private Sub mnuQuickIfError_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    SyncActiveForm()

    CObj(_owningForm).mPopUpClick(CShort(2))

End Sub
Private Sub mnuSplitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    SyncActiveForm()

    Try

        ' After popup index 4, SplitterDistance is set to the splitter's full height. Any
        ' exception from either call, such as a distance outside the allowed range, is swallowed.
        CObj(_owningForm).mPopUpClick(CShort(4))
        ppSplitter.SplitterDistance = ppSplitter.Height

    Catch
    End Try


End Sub
Private Sub mnuCopyTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    SyncActiveForm()

    CObj(_owningForm).mPopUpClick(CShort(5))
       
End Sub
Private Sub mnuPasteReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    SyncActiveForm()

    CObj(_owningForm).mPopUpClick(CShort(6))

End Sub
Private Sub mnuPasteAfter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    SyncActiveForm()

    CObj(_owningForm).mPopUpClick(CShort(10))


End Sub
Private Sub mnuCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    SyncActiveForm()

    CObj(_owningForm).mPopUpClick(CShort(8))

End Sub
Private Sub QuickView_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs)

    ' Passes the clicked link text straight to the owning form's OpenLink, without calling
    ' SyncActiveForm first.
    CObj(_owningForm).OpenLink(e.LinkText)


End Sub
Private Sub Form_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


    SyncActiveForm()

    ' The Display QuickView tool is enabled only while this form is visible.
    If Me.Visible Then
        AppContext.MainFormAccessor.GetMainForm().SSActiveToolBars1New.Tools.Item("id_DisplayQuickView").SharedProps.Enabled = True
    Else
        AppContext.MainFormAccessor.GetMainForm().SSActiveToolBars1New.Tools.Item("id_DisplayQuickView").SharedProps.Enabled = False
    End If

End Sub
Private Sub mnuShowMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    ShowOptionsMenu()

End Sub
Private Sub mnuZoomOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    ZoomOut()

End Sub
Private Sub mnuZoomIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    ZoomIn()

End Sub
Private Sub mnuCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    HideOrClose()

End Sub
''' <summary>
''' The close button and mnuCancel share HideOrClose, just as cmdMenu and mnuShowMenu share
''' ShowOptionsMenu.
''' </summary>
Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

    HideOrClose()

End Sub
Private Sub cmdMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMenu.Click

    ShowOptionsMenu()

End Sub
Private Sub Control2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

End Sub
Private Sub LeftR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeftR.Click

End Sub
End Class
End Namespace
