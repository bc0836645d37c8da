' Toggles bold on the text being edited in the window held in _boldTargetWindow, using the
' opposite of the focused control's current bold state. ToggleBoldFont first syncs that window,
' then takes one of two paths. With no blocks or ModeBOS not 1, it changes the focused control and
' its paired label or title for one block. Otherwise it applies the same change to each block
' marked "on" in ConfigState.CellValues. Setting_Block_Font and Setting_Footnote_Font stay at 1
' for the whole change, and the window's ToggleStateList entry is then flagged as modified and for
' redraw.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Namespace FontFormatting
Partial Friend Class BoldToggleForm
    Inherits WB_4014D.frmBase


    ''' <summary>
    ''' newBold is read from _boldTargetWindow.MyActiveControl before any branch runs, so that
    ''' control must be set when this is called. TitlesOnly in ApiState.ConfigState limits the
    ''' change to block titles in both paths.
    ''' </summary>
    Public Sub ToggleBoldFont()

        ' Every later line goes through _boldTargetWindow, so this sync has to come before any of
        ' them.
        SyncBoldTargetWindow()

        Dim newBold As Object
        Dim activeName As Object
        Dim i As Integer
        Dim selStart As Integer
        Dim selLen As Integer
        Dim oCtl As Object


        ' The Text3 and Text3f branches change fonts through oCtl, which comes from the active
        ' form, while selection positions are read and restored through
        ' _boldTargetWindow.MyActiveControl.
        oCtl = CType(ActiveForm, WB_4014D.frmBase).MyActiveControl
        ' -1 (True) sets bold, anything else clears it: the opposite of the focused field's font.
        newBold = CInt(Not _boldTargetWindow.MyActiveControl.Font.Bold)

        ' Both flags stay 1 until the end of the method, where they are reset to 0; every path
        ' that completes passes through that reset, including paths that change no font.
        _boldTargetWindow.Setting_Block_Font = 1
        _boldTargetWindow.Setting_Footnote_Font = 1


        Dim intTag As Integer

        Me.Cursor = Cursors.WaitCursor

        ' Single-block path when there are no blocks (T = 0) or ModeBOS is not 1; otherwise the
        ' Else branch changes all selected blocks. VB's Or evaluates both sides.
        If _boldTargetWindow.T = 0 Or _boldTargetWindow.ModeBOS <> 1 Then

            ' When TitlesOnly is 1, only block titles (Task and Text5) are changed, and only
            ' from a TextBox or RichTextBox other than UserLabel.
            If Not ApiState.ConfigState.TitlesOnly = 1 Then

                ' Only these text controls are handled. With any other control focused, no font
                ' changes, but the modified and redraw flags below are still set.
                If TypeOf _boldTargetWindow.MyActiveControl Is TextBox Or _
                    TypeOf _boldTargetWindow.MyActiveControl Is RichTextBox Or _
                    TypeOf _boldTargetWindow.MyActiveControl Is TXTextControl.TextControl Then


                    Select Case _boldTargetWindow.MyActiveControl.Name

                        Case "UserLabel"

                            ' UserLabel calls the column undo rather than a block undo. It then
                            ' gives the focused box and UserLabel(ClickedColumn) the same weight.
                            _boldTargetWindow.UndoRedo = 0
                            _boldTargetWindow.Undo_ColumnFont()

                            ' Example: if the focused font is bold, Not True gives False, CInt
                            ' gives 0, and Case Else clears bold on both controls. A regular font
                            ' gives -1, and both become bold.
                            Select Case newBold

                                Case -1

                                    _boldTargetWindow.MyActiveControl.Font = VB6.FontChangeBold(_boldTargetWindow.MyActiveControl.Font, True)

                                    _boldTargetWindow.UserLabel(_boldTargetWindow.ClickedColumn).Font = VB6.FontChangeBold(_boldTargetWindow.UserLabel(_boldTargetWindow.ClickedColumn).Font, True)

                                Case Else
                                    _boldTargetWindow.MyActiveControl.Font = VB6.FontChangeBold(_boldTargetWindow.MyActiveControl.Font, False)
                                    _boldTargetWindow.UserLabel(_boldTargetWindow.ClickedColumn).Font = VB6.FontChangeBold(_boldTargetWindow.UserLabel(_boldTargetWindow.ClickedColumn).Font, False)

                            End Select

                        Case "Text5"

                            ' Text5 and the title Task(ClickedBlock) are kept in step:
                            ' Undo_BlockTitleFont runs before either font changes, then both get
                            ' the same bold value.
                            _boldTargetWindow.UndoRedo = 0
                            _boldTargetWindow.Undo_BlockTitleFont()

                            Select Case newBold

                                Case -1

                                    _boldTargetWindow.MyActiveControl.Font = VB6.FontChangeBold(_boldTargetWindow.MyActiveControl.Font, True)
                                    _boldTargetWindow.Task(_boldTargetWindow.ClickedBlock).Font = VB6.FontChangeBold(_boldTargetWindow.Task(_boldTargetWindow.ClickedBlock).Font, True)

                                Case Else
                                    _boldTargetWindow.MyActiveControl.Font = VB6.FontChangeBold(_boldTargetWindow.MyActiveControl.Font, False)
                                    _boldTargetWindow.Task(_boldTargetWindow.ClickedBlock).Font = VB6.FontChangeBold(_boldTargetWindow.Task(_boldTargetWindow.ClickedBlock).Font, False)

                            End Select

                        Case "Text3"

                            _boldTargetWindow.UndoRedo = 0
                            _boldTargetWindow.Undo_BlockTextFont()
                            ' The selection is saved here and put back after the font change, so
                            ' the caret and highlight end up where the user left them.
                            selStart = CType(_boldTargetWindow.MyActiveControl, RichTextBox).SelectionStart
                            selLen = CType(_boldTargetWindow.MyActiveControl, RichTextBox).SelectionLength


                            ' The new value is the inverse of Bold at the caret or in the
                            ' selection; a selection in several fonts takes the box's font.
                            If CType(_boldTargetWindow.MyActiveControl, RichTextBox).SelectionLength = 0 Then

                                'font bold opposite of selection start
                                oCtl.SelectionFont = VB6.FontChangeBold(oCtl.SelectionFont, Not CType(oCtl, RichTextBox).SelectionFont.Bold)

                            Else
                                oCtl.SelectionFont = VB6.FontChangeBold(If(oCtl.SelectionFont, oCtl.Font), Not If(CType(oCtl, RichTextBox).SelectionFont, oCtl.Font).Bold)
                            End If

                            CType(_boldTargetWindow.MyActiveControl, RichTextBox).SelectionStart = selStart
                            CType(_boldTargetWindow.MyActiveControl, RichTextBox).SelectionLength = selLen


                        Case "Text3f"

                            _boldTargetWindow.UndoRedo = 0
                            _boldTargetWindow.Undo_BlockFootNoteFont()
                            selStart = CType(_boldTargetWindow.MyActiveControl, RichTextBox).SelectionStart
                            selLen = CType(_boldTargetWindow.MyActiveControl, RichTextBox).SelectionLength

                            ' Unlike Text3, the result goes to the whole box's Font, not
                            ' SelectionFont, so the footnote box changes weight as a whole. The
                            ' caret or selection only sets the direction, and a mixed-font
                            ' selection gives Nothing from SelectionFont, so the box's own font
                            ' decides.
                            If CType(_boldTargetWindow.MyActiveControl, RichTextBox).SelectionLength = 0 Then

                                'font bold opposite of selection start
                                oCtl.Font = VB6.FontChangeBold(oCtl.Font, Not CType(oCtl, RichTextBox).SelectionFont.Bold)

                            Else
                                oCtl.Font = VB6.FontChangeBold(oCtl.Font, Not If(CType(oCtl, RichTextBox).SelectionFont, oCtl.Font).Bold)
                            End If

                            CType(_boldTargetWindow.MyActiveControl, RichTextBox).SelectionStart = selStart
                            CType(_boldTargetWindow.MyActiveControl, RichTextBox).SelectionLength = selLen


                        Case "TXText1"

                            ' TXText1 and TXText2 flip from their own bold state rather than from
                            ' newBold, and call no Undo_ method.
                            If _boldTargetWindow.TXText1.Font.Bold = False Then
                                _boldTargetWindow.TXText1.Font = VB6.FontChangeBold(_boldTargetWindow.TXText1.Font, True)
                            Else
                                _boldTargetWindow.TXText1.Font = VB6.FontChangeBold(_boldTargetWindow.TXText1.Font, False)
                            End If

                        Case "TXText2"

                            If _boldTargetWindow.TXText2.FontBold = False Then
                                _boldTargetWindow.TXText2.Font = VB6.FontChangeBold(_boldTargetWindow.TXText2.Font, True)
                            Else
                                _boldTargetWindow.TXText2.Font = VB6.FontChangeBold(_boldTargetWindow.TXText2.Font, False)
                            End If

                        Case Else

                            'toggle font: bold

                            _boldTargetWindow.UndoRedo = 0

                            Select Case newBold

                                Case -1

                                    _boldTargetWindow.MyActiveControl.Font = VB6.FontChangeBold(_boldTargetWindow.MyActiveControl.Font, True)

                                Case Else

                                    _boldTargetWindow.MyActiveControl.Font = VB6.FontChangeBold(_boldTargetWindow.MyActiveControl.Font, False)

                            End Select

                            intTag = Val(_boldTargetWindow.MyActiveControl.Tag)

                    End Select

                End If

            Else

                ' Unlike the branch above, a TXTextControl is not accepted here, so with one
                ' focused and TitlesOnly at 1, nothing changes.
                If TypeOf _boldTargetWindow.MyActiveControl Is TextBox Or _
                TypeOf _boldTargetWindow.MyActiveControl Is RichTextBox Then
                    If _boldTargetWindow.MyActiveControl.Name <> "UserLabel" Then
                        _boldTargetWindow.UndoRedo = 0
                        _boldTargetWindow.Undo_BlockTitleFont()


                        ' Whatever box is focused, the change goes to the title Task(ClickedBlock)
                        ' and to Text5, never to body or footnote text.
                        Select Case newBold

                            Case -1

                                _boldTargetWindow.Task(_boldTargetWindow.ClickedBlock).Font = VB6.FontChangeBold(_boldTargetWindow.Task(_boldTargetWindow.ClickedBlock).Font, True)

                                _boldTargetWindow.Text5.Font = VB6.FontChangeBold(_boldTargetWindow.Text5.Font, True)

                            Case Else

                                _boldTargetWindow.Task(_boldTargetWindow.ClickedBlock).Font = VB6.FontChangeBold(_boldTargetWindow.Task(_boldTargetWindow.ClickedBlock).Font, False)
                                _boldTargetWindow.Text5.Font = VB6.FontChangeBold(_boldTargetWindow.Text5.Font, False)

                        End Select
                    End If


                End If

            End If

        Else


            Me.Cursor = Cursors.WaitCursor

            ' CopySelectDat and the iFirstRecord reset both happen before any undo call or font
            ' change in this path.
            _boldTargetWindow.CopySelectDat()

            AppContext.MainFormAccessor.ExecuteRecord_SelectBlock().iFirstRecord = 1

            ' With TitlesOnly 1, only the title undo is recorded, and inside the loop each
            ' selected block goes to BoldTitleOnly and changes its Task only.
            If ApiState.ConfigState.TitlesOnly = 1 Then
                GoTo RecordTitleUndo
            End If

            ' The undo call is chosen by the focused box's name: Text5, Text3 and Text3f each call
            ' their own. UserLabel, or a focus that is not a TextBox or RichTextBox, calls none,
            ' though the loop still changes Text3 when UserLabel is focused.
            Select Case TypeOf _boldTargetWindow.MyActiveControl Is TextBox Or _
            TypeOf _boldTargetWindow.MyActiveControl Is RichTextBox

                Case True
                    activeName = _boldTargetWindow.MyActiveControl.Name
                    Select Case activeName

                        Case "Text5"
                            _boldTargetWindow.UndoRedo = 0
                            _boldTargetWindow.Undo_BlockTitleFont()

                        Case "Text3"
                            _boldTargetWindow.UndoRedo = 0
                            _boldTargetWindow.Undo_BlockTextFont()


                        Case "Text3f"
                            _boldTargetWindow.UndoRedo = 0
                            _boldTargetWindow.Undo_BlockFootNoteFont()

                    End Select

            End Select


            ' Skips RecordTitleUndo so that at most one Undo_ call is made per toggle. With
            ' TitlesOnly at 1, RecordTitleUndo is reached only through the GoTo above.
            GoTo BoldSelectedBlocks
RecordTitleUndo:


            _boldTargetWindow.UndoRedo = 0
            _boldTargetWindow.Undo_BlockTitleFont()

BoldSelectedBlocks:

            ' T is the block count. Row i of CellValues has (2, i) as the selection mark and (1,
            ' i) as the block index into Task, Text3 and Text3f. Example: with T = 3 and rows 1
            ' and 3 "on", the blocks CellValues(1, 1) and CellValues(1, 3) change and row 2 is
            ' skipped.
            For i = 1 To _boldTargetWindow.T

                ' The comparison is exact, so any value other than "on" leaves the block
                ' unchanged.
                If ApiState.ConfigState.CellValues(2, i) = "on" Then


                    If ApiState.ConfigState.TitlesOnly = 1 Then
                        GoTo BoldTitleOnly
                    End If

                    ' If the focused control is not a TextBox or RichTextBox, this Select does
                    ' nothing, and the block reaches NextSelectedBlock unchanged.
                    Select Case TypeOf _boldTargetWindow.MyActiveControl Is TextBox Or _
                    TypeOf _boldTargetWindow.MyActiveControl Is RichTextBox

                        Case True
                            activeName = _boldTargetWindow.MyActiveControl.Name

                            Select Case activeName

                                Case "Text5"

                                    Select Case newBold

                                        Case -1

                                            _boldTargetWindow.Task(ApiState.ConfigState.CellValues(1, i)).Font = VB6.FontChangeBold(_boldTargetWindow.Task(ApiState.ConfigState.CellValues(1, i)).Font, True)
                                            ' Text5 is set again on every selected block, so it
                                            ' ends up matching the titles that were just changed.
                                            _boldTargetWindow.Text5.Font = VB6.FontChangeBold(_boldTargetWindow.Text5.Font, True)


                                        Case Else
                                            _boldTargetWindow.Task(ApiState.ConfigState.CellValues(1, i)).Font = VB6.FontChangeBold(_boldTargetWindow.Task(ApiState.ConfigState.CellValues(1, i)).Font, False)
                                            _boldTargetWindow.Text5.Font = VB6.FontChangeBold(_boldTargetWindow.Text5.Font, False)

                                    End Select

                                Case "Text3", "UserLabel"
                                    _boldTargetWindow.Text3(ApiState.ConfigState.CellValues(1, i)).SelectionStart = 0
                                    ' For Text3 or UserLabel focus, the whole body text of each
                                    ' selected block is selected first. The box's Font is then
                                    ' set, and the selection is collapsed to length 0 at position
                                    ' 0, so any earlier selection in those boxes is lost.
                                    _boldTargetWindow.Text3(ApiState.ConfigState.CellValues(1, i)).SelectionLength = Len(_boldTargetWindow.Text3(ApiState.ConfigState.CellValues(1, i)).Text)

                                    Select Case newBold

                                        Case -1

                                            _boldTargetWindow.Text3(ApiState.ConfigState.CellValues(1, i)).Font = VB6.FontChangeBold(_boldTargetWindow.Text3(ApiState.ConfigState.CellValues(1, i)).Font, True)


                                        Case Else
                                            _boldTargetWindow.Text3(ApiState.ConfigState.CellValues(1, i)).Font = VB6.FontChangeBold(_boldTargetWindow.Text3(ApiState.ConfigState.CellValues(1, i)).Font, False)

                                    End Select
                                    _boldTargetWindow.Text3(ApiState.ConfigState.CellValues(1, i)).SelectionLength = 0

                                Case "Text3f"

                                    _boldTargetWindow.Text3f(ApiState.ConfigState.CellValues(1, i)).SelectionStart = 0
                                    ' Footnote boxes follow the same order as Text3: select all,
                                    ' set Font, then collapse the selection.
                                    _boldTargetWindow.Text3f(ApiState.ConfigState.CellValues(1, i)).SelectionLength = Len(_boldTargetWindow.Text3f(ApiState.ConfigState.CellValues(1, i)).Text)

                                    Select Case newBold

                                        Case -1

                                            _boldTargetWindow.Text3f(ApiState.ConfigState.CellValues(1, i)).Font = VB6.FontChangeBold(_boldTargetWindow.Text3f(ApiState.ConfigState.CellValues(1, i)).Font, True)


                                        Case Else

                                            _boldTargetWindow.Text3f(ApiState.ConfigState.CellValues(1, i)).Font = VB6.FontChangeBold(_boldTargetWindow.Text3f(ApiState.ConfigState.CellValues(1, i)).Font, False)

                                    End Select
                                    _boldTargetWindow.Text3f(ApiState.ConfigState.CellValues(1, i)).SelectionLength = 0

                            End Select

                    End Select
                    ' This jumps past BoldTitleOnly, so the title-only change runs only when TitlesOnly
                    ' is 1.
                    GoTo NextSelectedBlock

BoldTitleOnly:
                    ' Reached only through the GoTo when TitlesOnly is 1. It changes the block's
                    ' Task title but not Text5, unlike the Text5 case above.
                    Select Case newBold

                        Case -1

                            _boldTargetWindow.Task(ApiState.ConfigState.CellValues(1, i)).Font = VB6.FontChangeBold(_boldTargetWindow.Task(ApiState.ConfigState.CellValues(1, i)).Font, True)

                        Case Else

                            _boldTargetWindow.Task(ApiState.ConfigState.CellValues(1, i)).Font = VB6.FontChangeBold(_boldTargetWindow.Task(ApiState.ConfigState.CellValues(1, i)).Font, False)

                    End Select

NextSelectedBlock:
                End If

            Next

            ' Runs once after the loop, even when no block was marked "on".
            _boldTargetWindow.SyncTitleBoxFont()


            Me.Cursor = Cursors.Default
        End If

        ' The window's Tag selects its entry in ToggleStateList. Both flags are set after either
        ' path, even when no font was changed.
        WritersBlocks.State.AppSettings.ToggleStateList(_boldTargetWindow.Tag).Modified = True
        WritersBlocks.State.AppSettings.ToggleStateList(_boldTargetWindow.Tag).NeedsRedraw = True

        ' Focus returns to the control whose bold state set newBold.
        _boldTargetWindow.MyActiveControl.Focus()

        Me.Cursor = Cursors.Default

        ' Reset only here, after every font write, matching the assignments to 1 made before the
        ' branch.
        _boldTargetWindow.Setting_Block_Font = 0
        _boldTargetWindow.Setting_Footnote_Font = 0


    End Sub

End Class
End Namespace
