Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Namespace FontFormatting
Partial Friend Class BoldToggleForm
    Inherits WB_4014D.frmBase


    ''' <summary>
    ''' Toggles bold on the focused field. The single-block path runs when T is 0 or ModeBOS is not
    ''' 1. Otherwise the change is applied to every row of CellValues whose second column is "on".
    ''' The Setting_ flags are raised here and cleared only at the end, so any early exit added
    ''' later must clear them too.
    ''' </summary>
    Public Sub ToggleBoldFont()

        setcolors()

        Dim lngTemp As Object
        Dim strActiveControl As Object
        Dim i As Integer
        Dim selStart As Integer
        Dim selLen As Integer
        Dim oCtl As Object


        ' This cast throws if the active form does not inherit frmBase.
        oCtl = CType(ActiveForm, WB_4014D.frmBase).MyActiveControl
        ' -1 (True) sets bold, anything else clears it: the opposite of the focused field's font.
        lngTemp = CInt(Not ecfmPuNot0.MyActiveControl.Font.Bold)

        ecfmPuNot0.Setting_Block_Font = 1
        ecfmPuNot0.Setting_Footnote_Font = 1


        Dim intTag As Integer

        Me.Cursor = Cursors.WaitCursor

        ' VB Or does not short-circuit, so both operands are always evaluated.
        If ecfmPuNot0.T = 0 Or ecfmPuNot0.ModeBOS <> 1 Then

            ' When AutosaveCount is 1, only block titles (Task and Text5) are changed, and only
            ' from a TextBox or RichTextBox other than UserLabel.
            If Not ApiState.ConfigState.AutosaveCount = 1 Then

                ' A TX Text Control is accepted only in this branch. The multi-block and
                ' title-only paths test for TextBox and RichTextBox alone.
                If TypeOf ecfmPuNot0.MyActiveControl Is TextBox Or _
                    TypeOf ecfmPuNot0.MyActiveControl Is RichTextBox Or _
                    TypeOf ecfmPuNot0.MyActiveControl Is TXTextControl.TextControl Then


                    ' Dispatch is by control Name, so renaming a control on the form silently
                    ' moves it to Case Else.
                    Select Case ecfmPuNot0.MyActiveControl.Name

                        Case "UserLabel"

                            ' The Undo_ call runs before the font is changed, so whatever it
                            ' records reflects the prior state. Each case keeps this order.
                            ecfmPuNot0.UndoRedo = 0
                            ecfmPuNot0.Undo_ColumnFont()

                            Select Case lngTemp

                                Case -1

                                    CType(ecfmPuNot0.MyActiveControl, RichTextBox).Font = VB6.FontChangeBold(CType(ecfmPuNot0.MyActiveControl, RichTextBox).Font, True)

                                    ecfmPuNot0.UserLabel(ecfmPuNot0.UClicked).Font = VB6.FontChangeBold(ecfmPuNot0.UserLabel(ecfmPuNot0.UClicked).Font, True)

                                Case Else
                                    ecfmPuNot0.MyActiveControl.Font = VB6.FontChangeBold(ecfmPuNot0.MyActiveControl.Font, False)
                                    ecfmPuNot0.UserLabel(ecfmPuNot0.UClicked).Font = VB6.FontChangeBold(ecfmPuNot0.UserLabel(ecfmPuNot0.UClicked).Font, False)

                            End Select

                        Case "Text5"

                            ecfmPuNot0.UndoRedo = 0
                            ecfmPuNot0.Undo_BlockTitleFont()

                            Select Case lngTemp

                                Case -1

                                    ecfmPuNot0.MyActiveControl.Font = VB6.FontChangeBold(ecfmPuNot0.MyActiveControl.Font, True)
                                    ecfmPuNot0.Task(ecfmPuNot0.ZClicked).Font = VB6.FontChangeBold(ecfmPuNot0.Task(ecfmPuNot0.ZClicked).Font, True)

                                Case Else
                                    ecfmPuNot0.MyActiveControl.Font = VB6.FontChangeBold(ecfmPuNot0.MyActiveControl.Font, False)
                                    ecfmPuNot0.Task(ecfmPuNot0.ZClicked).Font = VB6.FontChangeBold(ecfmPuNot0.Task(ecfmPuNot0.ZClicked).Font, False)

                            End Select

                        Case "Text3"

                            ecfmPuNot0.UndoRedo = 0
                            ecfmPuNot0.Undo_BlockTextFont()
                            selStart = CType(ecfmPuNot0.MyActiveControl, RichTextBox).SelectionStart
                            selLen = CType(ecfmPuNot0.MyActiveControl, RichTextBox).SelectionLength


                            ' The new value is the inverse of Bold at the caret or in the
                            ' selection; a selection in several fonts takes the box's font.
                            If CType(ecfmPuNot0.MyActiveControl, RichTextBox).SelectionLength = 0 Then

                                'font bold opposite of selection start
                                oCtl.SelectionFont = VB6.FontChangeBold(oCtl.SelectionFont, Not CType(oCtl, RichTextBox).SelectionFont.Bold)

                            Else
                                oCtl.SelectionFont = VB6.FontChangeBold(If(oCtl.SelectionFont, oCtl.Font), Not If(CType(oCtl, RichTextBox).SelectionFont, oCtl.Font).Bold)
                            End If

                            CType(ecfmPuNot0.MyActiveControl, RichTextBox).SelectionStart = selStart
                            CType(ecfmPuNot0.MyActiveControl, RichTextBox).SelectionLength = selLen


                        ' Bold is read from the selection, but Font is set on the whole footnote
                        ' box, so all of its text changes together.
                        Case "Text3f"

                            ecfmPuNot0.UndoRedo = 0
                            ecfmPuNot0.Undo_BlockFootNoteFont()
                            selStart = CType(ecfmPuNot0.MyActiveControl, RichTextBox).SelectionStart
                            selLen = CType(ecfmPuNot0.MyActiveControl, RichTextBox).SelectionLength

                            If CType(ecfmPuNot0.MyActiveControl, RichTextBox).SelectionLength = 0 Then

                                'font bold opposite of selection start
                                oCtl.Font = VB6.FontChangeBold(oCtl.Font, Not CType(oCtl, RichTextBox).SelectionFont.Bold)

                            Else
                                oCtl.Font = VB6.FontChangeBold(oCtl.Font, Not If(CType(oCtl, RichTextBox).SelectionFont, oCtl.Font).Bold)
                            End If

                            CType(ecfmPuNot0.MyActiveControl, RichTextBox).SelectionStart = selStart
                            CType(ecfmPuNot0.MyActiveControl, RichTextBox).SelectionLength = selLen


                        ' No undo state is recorded for TXText1 or TXText2.
                        Case "TXText1"

                            If ecfmPuNot0.TXText1.Font.Bold = False Then
                                ecfmPuNot0.TXText1.Font = VB6.FontChangeBold(ecfmPuNot0.TXText1.Font, True)
                            Else
                                ecfmPuNot0.TXText1.Font = VB6.FontChangeBold(ecfmPuNot0.TXText1.Font, False)
                            End If

                        Case "TXText2"

                            If ecfmPuNot0.TXText2.FontBold = False Then
                                ecfmPuNot0.TXText2.Font = VB6.FontChangeBold(ecfmPuNot0.TXText2.Font, True)
                            Else
                                ecfmPuNot0.TXText2.Font = VB6.FontChangeBold(ecfmPuNot0.TXText2.Font, False)
                            End If

                        Case Else

                            'toggle font: bold

                            ecfmPuNot0.UndoRedo = 0

                            Select Case lngTemp

                                Case -1

                                    ecfmPuNot0.MyActiveControl.Font = VB6.FontChangeBold(ecfmPuNot0.MyActiveControl.Font, True)

                                Case Else

                                    ecfmPuNot0.MyActiveControl.Font = VB6.FontChangeBold(ecfmPuNot0.MyActiveControl.Font, False)

                            End Select

                            ' Val returns 0 when Tag is empty or non-numeric.
                            intTag = Val(ecfmPuNot0.MyActiveControl.Tag)

                    End Select

                End If

            Else

                ' Only the title controls are changed on this path, whichever field has focus.
                If TypeOf ecfmPuNot0.MyActiveControl Is TextBox Or _
                TypeOf ecfmPuNot0.MyActiveControl Is RichTextBox Then
                    If ecfmPuNot0.MyActiveControl.Name <> "UserLabel" Then
                        ecfmPuNot0.UndoRedo = 0
                        ecfmPuNot0.Undo_BlockTitleFont()


                        Select Case lngTemp

                            Case -1

                                ecfmPuNot0.Task(ecfmPuNot0.ZClicked).Font = VB6.FontChangeBold(ecfmPuNot0.Task(ecfmPuNot0.ZClicked).Font, True)

                                ecfmPuNot0.Text5.Font = VB6.FontChangeBold(ecfmPuNot0.Text5.Font, True)

                            Case Else

                                ecfmPuNot0.Task(ecfmPuNot0.ZClicked).Font = VB6.FontChangeBold(ecfmPuNot0.Task(ecfmPuNot0.ZClicked).Font, False)
                                ecfmPuNot0.Text5.Font = VB6.FontChangeBold(ecfmPuNot0.Text5.Font, False)

                        End Select
                    End If


                End If

            End If

        Else


            Me.Cursor = Cursors.WaitCursor

            ecfmPuNot0.CopySelectDat()

            ' This is set before the loop, on both the normal and title-only routes.
            AppContext.MainFormAccessor.ExecuteRecord_SelectBlock().iFirstRecord = 1

            ' With AutosaveCount 1, only the title undo is recorded, and inside the loop each
            ' selected block goes to skip5 and changes its Task only.
            If ApiState.ConfigState.AutosaveCount = 1 Then
                GoTo skip1
            End If

            ' When the focused control is neither a TextBox nor a RichTextBox, no undo is
            ' recorded, but the loop below still runs.
            Select Case TypeOf ecfmPuNot0.MyActiveControl Is TextBox Or _
            TypeOf ecfmPuNot0.MyActiveControl Is RichTextBox

                Case True
                    strActiveControl = ecfmPuNot0.MyActiveControl.Name
                    Select Case strActiveControl

                        Case "Text5"
                            ecfmPuNot0.UndoRedo = 0
                            ecfmPuNot0.Undo_BlockTitleFont()

                        Case "Text3"
                            ecfmPuNot0.UndoRedo = 0
                            ecfmPuNot0.Undo_BlockTextFont()


                        Case "Text3f"
                            ecfmPuNot0.UndoRedo = 0
                            ecfmPuNot0.Undo_BlockFootNoteFont()

                    End Select

            End Select


            GoTo skip2
skip1:


            ecfmPuNot0.UndoRedo = 0
            ecfmPuNot0.Undo_BlockTitleFont()

skip2:

            ' Column 2 of CellValues marks a selected row with "on". Column 1 holds the index into
            ' the Task, Text3 and Text3f arrays.
            For i = 1 To ecfmPuNot0.T

                If ApiState.ConfigState.CellValues(2, i) = "on" Then


                    If ApiState.ConfigState.AutosaveCount = 1 Then
                        GoTo skip5
                    End If

                    Select Case TypeOf ecfmPuNot0.MyActiveControl Is TextBox Or _
                    TypeOf ecfmPuNot0.MyActiveControl Is RichTextBox

                        Case True
                            strActiveControl = ecfmPuNot0.MyActiveControl.Name

                            Select Case strActiveControl

                                Case "Text5"

                                    Select Case lngTemp

                                        Case -1

                                            ecfmPuNot0.Task(ApiState.ConfigState.CellValues(1, i)).Font = VB6.FontChangeBold(ecfmPuNot0.Task(ApiState.ConfigState.CellValues(1, i)).Font, True)
                                            ecfmPuNot0.Text5.Font = VB6.FontChangeBold(ecfmPuNot0.Text5.Font, True)


                                        Case Else
                                            ecfmPuNot0.Task(ApiState.ConfigState.CellValues(1, i)).Font = VB6.FontChangeBold(ecfmPuNot0.Task(ApiState.ConfigState.CellValues(1, i)).Font, False)
                                            ecfmPuNot0.Text5.Font = VB6.FontChangeBold(ecfmPuNot0.Text5.Font, False)

                                    End Select

                                ' In multi-block mode a focused UserLabel is treated as block body
                                ' text.
                                Case "Text3", "UserLabel"
                                    ' The whole text is selected before Font is set, and the
                                    ' selection is collapsed afterwards, so each block's text
                                    ' changes as one unit.
                                    ecfmPuNot0.Text3(ApiState.ConfigState.CellValues(1, i)).SelectionStart = 0
                                    ecfmPuNot0.Text3(ApiState.ConfigState.CellValues(1, i)).SelectionLength = Len(ecfmPuNot0.Text3(ApiState.ConfigState.CellValues(1, i)).Text)

                                    Select Case lngTemp

                                        Case -1

                                            ecfmPuNot0.Text3(ApiState.ConfigState.CellValues(1, i)).Font = VB6.FontChangeBold(ecfmPuNot0.Text3(ApiState.ConfigState.CellValues(1, i)).Font, True)


                                        Case Else
                                            ecfmPuNot0.Text3(ApiState.ConfigState.CellValues(1, i)).Font = VB6.FontChangeBold(ecfmPuNot0.Text3(ApiState.ConfigState.CellValues(1, i)).Font, False)

                                    End Select
                                    ecfmPuNot0.Text3(ApiState.ConfigState.CellValues(1, i)).SelectionLength = 0

                                Case "Text3f"

                                    ecfmPuNot0.Text3f(ApiState.ConfigState.CellValues(1, i)).SelectionStart = 0
                                    ecfmPuNot0.Text3f(ApiState.ConfigState.CellValues(1, i)).SelectionLength = Len(ecfmPuNot0.Text3f(ApiState.ConfigState.CellValues(1, i)).Text)

                                    Select Case lngTemp

                                        Case -1

                                            ecfmPuNot0.Text3f(ApiState.ConfigState.CellValues(1, i)).Font = VB6.FontChangeBold(ecfmPuNot0.Text3f(ApiState.ConfigState.CellValues(1, i)).Font, True)


                                        Case Else

                                            ecfmPuNot0.Text3f(ApiState.ConfigState.CellValues(1, i)).Font = VB6.FontChangeBold(ecfmPuNot0.Text3f(ApiState.ConfigState.CellValues(1, i)).Font, False)

                                    End Select
                                    ecfmPuNot0.Text3f(ApiState.ConfigState.CellValues(1, i)).SelectionLength = 0

                            End Select

                    End Select
                    ' This jumps past skip5, so the title-only change runs only when AutosaveCount
                    ' is 1.
                    GoTo skip3

skip5:
                    Select Case lngTemp

                        Case -1

                            ecfmPuNot0.Task(ApiState.ConfigState.CellValues(1, i)).Font = VB6.FontChangeBold(ecfmPuNot0.Task(ApiState.ConfigState.CellValues(1, i)).Font, True)

                        Case Else

                            ecfmPuNot0.Task(ApiState.ConfigState.CellValues(1, i)).Font = VB6.FontChangeBold(ecfmPuNot0.Task(ApiState.ConfigState.CellValues(1, i)).Font, False)

                    End Select

skip3:
                End If

            Next

            ecfmPuNot0.edTitle()


            Me.Cursor = Cursors.Default
        End If

        ' The block is marked modified and flagged for redraw on every path, including when no
        ' font was changed.
        WritersBlocks.State.AppSettings.ToggleStateList(ecfmPuNot0.Tag).Modified = True
        WritersBlocks.State.AppSettings.ToggleStateList(ecfmPuNot0.Tag).NeedsRedraw = True

        ecfmPuNot0.MyActiveControl.Focus()

        Me.Cursor = Cursors.Default

        ecfmPuNot0.Setting_Block_Font = 0
        ecfmPuNot0.Setting_Footnote_Font = 0


    End Sub

End Class
End Namespace
