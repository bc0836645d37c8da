' Applies font-size and paragraph-alignment changes to whichever text control is active, then
' marks the editor's entry in the toggle-state list as modified and needing refresh.
' MyActiveControl picks the target, looking inside a SplitContainer and falling back to the last
' remembered control. Each public routine first calls InitializeFormatting, sets
' Setting_Block_Font while it works, shows a wait cursor and clears the flag to 0 on _targetEditor
' when done. Font changes record an undo step before resizing and then restore a saved selection.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Namespace FontFormatting
Partial Friend Class BoldToggleForm
	Inherits WB_4014D.frmBase
    Public WithEvents cmdClose As System.Windows.Forms.PictureBox
    Public WithEvents cmdMenu As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LeftR As System.Windows.Forms.PictureBox
    Friend WithEvents UpR As System.Windows.Forms.PictureBox
    Friend WithEvents RightR As System.Windows.Forms.PictureBox
    Friend WithEvents DownR As System.Windows.Forms.PictureBox
    Friend WithEvents CornerR As System.Windows.Forms.PictureBox
    Private WithEvents Timer_FormMove As System.Windows.Forms.Timer
	Public WithEvents Text1f As System.Windows.Forms.RichTextBox
	Public WithEvents Text1 As System.Windows.Forms.RichTextBox
	Public WithEvents Text2 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Declared As Object, so every member call on it is late bound and resolved only at run time.
    ''' </summary>
    Private _targetEditor As Object
    ''' <summary>
    ''' Typed as frmBase, but members reached through CObj, such as UndoRedo and SizeText3RTF, are
    ''' late bound.
    ''' </summary>
    Private _owningForm As WB_4014D.frmBase

    ''' <summary>
    ''' Written only by the MyActiveControl getter whenever it finds a non-null active control.
    ''' </summary>
    Dim _lastActiveControl As System.Windows.Forms.Control
    ''' <summary>
    ''' Assigned to SelectionAlignment, so it must hold text that converts to a HorizontalAlignment
    ''' value at run time.
    ''' </summary>
    Dim _alignmentValue As String
    ''' <summary>
    ''' Caret position that RestoreSelection puts back.
    ''' </summary>
    Dim _savedSelectionStart As Short
    Public Overrides Property MyActiveControl() As System.Windows.Forms.Control
        'Keep the last activated EnterFlagPanel in memory, when focus on toolstrip or menu or anything else
        Get
            ' Looks through a SplitContainer to the control focused inside it, so formatting
            ' reaches the text box rather than the container.
            If TypeOf Me.ActiveControl Is System.Windows.Forms.SplitContainer Then
                If CType(Me.ActiveControl, System.Windows.Forms.SplitContainer).ActiveControl Is Nothing Then
                    ' Stays Nothing if no control has ever been remembered.
                    MyActiveControl = _lastActiveControl
                Else
                    _lastActiveControl = CType(Me.ActiveControl, System.Windows.Forms.SplitContainer).ActiveControl
                    MyActiveControl = CType(Me.ActiveControl, System.Windows.Forms.SplitContainer).ActiveControl
                End If
            Else
                If Not Me.ActiveControl Is Nothing Then
                    _lastActiveControl = Me.ActiveControl
                    MyActiveControl = Me.ActiveControl
                Else
                    MyActiveControl = _lastActiveControl
                End If
            End If
        End Get

        Set(ByVal Value As System.Windows.Forms.Control)
            ' Moves focus directly; the remembered control updates on the next Get.
            Me.ActiveControl = Value
        End Set
    End Property
	Public Sub ApplyFontChange()
		Dim Sizeflag As Integer


		InitializeFormatting()

		_owningForm.Setting_Block_Font = 1
        CObj(_owningForm).Setting_Footnote_Font = 1
        Cursor = System.Windows.Forms.Cursors.WaitCursor
		PrepareFontChange()

		' Because Or does not short-circuit, both conditions are evaluated; when neither holds, no
		' size changes, but the toolbar and flags below are still updated.
		If (_owningForm.T = 0) Or _owningForm.ModeBOS <> 1 Then
			If TypeOf MyActiveControl Is System.Windows.Forms.TextBox Or TypeOf MyActiveControl Is System.Windows.Forms.RichTextBox Then
				' Text1 and Text1f get selection-aware resizing with their own undo steps; any
				' other text control is resized whole.
				Select Case MyActiveControl.Name
					Case "Text2"
						_targetEditor.UndoRedo = 0
						_targetEditor.Undo_BlockTitleFont()
						MyActiveControl.Font = VB6.FontChangeSize(MyActiveControl.Font, AppContext.MainFormAccessor.MainEditor().FontSize)
					Case "Text1"
						_targetEditor.UndoRedo = 0
						_targetEditor.Undo_BlockTextFont()
						' With no selection, selecting all and collapsing again resizes the whole
						' text; when SelectionFont is Nothing because of mixed fonts, the
						' control's own Font is the base.
						If CType(MyActiveControl, System.Windows.Forms.RichTextBox).SelectionLength = 0 Then
							CType(MyActiveControl, System.Windows.Forms.RichTextBox).SelectAll()
							CType(MyActiveControl, System.Windows.Forms.RichTextBox).SelectionFont = VB6.FontChangeSize(If(CType(MyActiveControl, System.Windows.Forms.RichTextBox).SelectionFont, MyActiveControl.Font), AppContext.MainFormAccessor.MainEditor().FontSize)
							CType(MyActiveControl, System.Windows.Forms.RichTextBox).SelectionLength = 0
						Else
							CType(MyActiveControl, System.Windows.Forms.RichTextBox).SelectionFont = VB6.FontChangeSize(If(CType(MyActiveControl, System.Windows.Forms.RichTextBox).SelectionFont, MyActiveControl.Font), AppContext.MainFormAccessor.MainEditor().FontSize)
						End If
						' Puts back the selection saved in AppSettings, replacing the select-all
						' collapse above.
						CType(MyActiveControl, System.Windows.Forms.RichTextBox).SelectionStart = WritersBlocks.State.AppSettings.SavedSelectionStart
						CType(MyActiveControl, System.Windows.Forms.RichTextBox).SelectionLength = WritersBlocks.State.AppSettings.SavedSelectionLength

						' Only when the Auto Size toolbar button is checked does the owning form
						' resize the text.
						If CType(AppContext.MainFormAccessor.MainEditor().SSActiveToolBars1New.Tools("id_OptionsAutoSize"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked Then
							CObj(_owningForm).SizeText3RTF()
						End If

					' Same steps as Text1, but the undo step is recorded on _owningForm as a
					' footnote-font change.
					Case "Text1f"
						CObj(_owningForm).UndoRedo = 0
						CObj(_owningForm).Undo_BlockFootNoteFont()
						If CType(MyActiveControl, System.Windows.Forms.RichTextBox).SelectionLength = 0 Then
                            CType(MyActiveControl, System.Windows.Forms.RichTextBox).SelectAll()
                            CType(MyActiveControl, System.Windows.Forms.RichTextBox).SelectionFont = VB6.FontChangeSize(If(CType(MyActiveControl, System.Windows.Forms.RichTextBox).SelectionFont, MyActiveControl.Font), AppContext.MainFormAccessor.MainEditor().FontSize)
                            CType(MyActiveControl, System.Windows.Forms.RichTextBox).SelectionLength = 0
                        Else
                            CType(MyActiveControl, System.Windows.Forms.RichTextBox).SelectionFont = VB6.FontChangeSize(If(CType(MyActiveControl, System.Windows.Forms.RichTextBox).SelectionFont, MyActiveControl.Font), AppContext.MainFormAccessor.MainEditor().FontSize)
                        End If
						CType(MyActiveControl, System.Windows.Forms.RichTextBox).SelectionStart = WritersBlocks.State.AppSettings.SavedSelectionStart
						CType(MyActiveControl, System.Windows.Forms.RichTextBox).SelectionLength = WritersBlocks.State.AppSettings.SavedSelectionLength

                        If CType(AppContext.MainFormAccessor.MainEditor().SSActiveToolBars1New.Tools("id_OptionsAutoSize"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked Then
                            CObj(_owningForm).SizeText3RTF()
                        End If

					Case Else
						CObj(_owningForm).UndoRedo = 0
						_owningForm.MyActiveControl.Font = VB6.FontChangeSize(_owningForm.MyActiveControl.Font, AppContext.MainFormAccessor.MainEditor().FontSize)
						' Val reads the leading number of the Tag, so "12px" gives 12 and an empty
						' Tag gives 0.
						Sizeflag = Val(_owningForm.MyActiveControl.Tag)
				End Select
			Else
				' Other control types, such as labels, have their whole font resized.
				MyActiveControl.Font = VB6.FontChangeSize(MyActiveControl.Font, AppContext.MainFormAccessor.MainEditor().FontSize)
			End If
		End If

		_targetEditor.UpdateToolbar()
        ' The list entry is chosen by _targetEditor.Tag, so that Tag must be a valid index or key.
        WritersBlocks.State.AppSettings.ToggleStateList(_targetEditor.Tag).IsModified = True
        WritersBlocks.State.AppSettings.ToggleStateList(_targetEditor.Tag).NeedsRefresh = True

		MyActiveControl.Focus()
		Cursor = System.Windows.Forms.Cursors.Default
        _targetEditor.Setting_Block_Font = 0

	End Sub
	''' <summary>
	''' MyActiveControl must be a RichTextBox here, or CType throws InvalidCastException.
	''' </summary>
	Public Sub RestoreSelection()

		InitializeFormatting()

        AppContext.MainFormAccessor.MainEditor().PendingSelection = 0
		' Collapsing the length first ensures that moving SelectionStart leaves a bare caret
		' rather than a selection.
		CType(MyActiveControl, System.Windows.Forms.RichTextBox).SelectionLength = 0
        CType(MyActiveControl, System.Windows.Forms.RichTextBox).SelectionStart = _savedSelectionStart

	End Sub
	Public Sub ApplyAlignment()

		InitializeFormatting()

        _targetEditor.Setting_Block_Font = 1
        Cursor = System.Windows.Forms.Cursors.WaitCursor

		' Only a RichTextBox has paragraph alignment; other controls are skipped, yet the modified
		' flags are still set.
		If TypeOf MyActiveControl Is System.Windows.Forms.RichTextBox Then
			CType(MyActiveControl, System.Windows.Forms.RichTextBox).SelectionAlignment = _alignmentValue
		End If

        Cursor = System.Windows.Forms.Cursors.Default
        WritersBlocks.State.AppSettings.ToggleStateList(_targetEditor.Tag).IsModified = True
        WritersBlocks.State.AppSettings.ToggleStateList(_targetEditor.Tag).NeedsRefresh = True
		MyActiveControl.Focus()
		Cursor = System.Windows.Forms.Cursors.Default
        _targetEditor.Setting_Block_Font = 0

	End Sub
End Class
End Namespace
