' Backs the Options dialog's controls and buttons. Every change handler only sets _preferenceState
' to 1, which LoadOptions and StoreOptions reset to 0. The colour and font buttons fill the shared
' DialogHost picker from the settings tables, show it, and on OK put the choice into
' _fontSettings, _shadowColorValue or _backColorValue and refresh the swatch or label.
' StoreOptions later copies those staged values into the settings tables. SaveCheckboxStates
' writes its checkboxes straight into BlockTitles, and UpdatePPStats keeps the power panel toolbar
' caption in step with the panel's visibility.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Namespace WB_4014D
Partial Public Class frmPrefsNew
    Inherits WB_4014D.frmBase

    ''' <summary>
    ''' Reads the power panel's visibility once, then walks window indexes from 1 to the upper bound
    ''' of UntitledWindows, so index 0 is never visited. For each index whose ToggleStateList entry
    ''' is not enabled, it sets the toolbar caption and writes the visibility flag into BlockTitles
    ''' row 2 of that column. If no index qualifies, neither the caption nor the table changes.
    ''' StoreOptions calls this after saving.
    ''' </summary>
    Public Sub UpdatePPStats()
        '
        'This function will update the powerpanel view in toolbar list.
        '
        Dim i As Short
        ' A hidden panel makes the button offer "Show" and records "0".
        If AppContext.MainFormAccessor.PowerPanelForm().Visible = False Then
            For i = 1 To VB.UBound(WritersBlocks.State.AppSettings.UntitledWindows)
                If WritersBlocks.State.AppSettings.ToggleStateList(i).IsEnabled = False Then
                    AppContext.MainFormAccessor.MainForm().SSActiveToolBars1New.Tools("id_DisplayHidePowerPanel").SharedProps.Caption = "Show Power Panel"
                    ApiState.ConfigState.BlockTitles(2, i) = "0"
                End If
            Next
        Else
            ' A visible panel makes the button offer "Hide" and records "1".
            For i = 1 To VB.UBound(WritersBlocks.State.AppSettings.UntitledWindows)
                If WritersBlocks.State.AppSettings.ToggleStateList(i).IsEnabled = False Then
                    AppContext.MainFormAccessor.MainForm().SSActiveToolBars1New.Tools("id_DisplayHidePowerPanel").SharedProps.Caption = "Hide Power Panel"
                    ApiState.ConfigState.BlockTitles(2, i) = "1"
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' LoadOptions sets these controls itself, which fires these handlers. It clears
    ''' _preferenceState again at its end, so loading the stored values does not leave the dialog
    ''' marked as changed.
    ''' </summary>
    Private Sub MarkAutoSaveMinutesChanged(sender As Object, e As EventArgs) Handles AutoSaveText.TextChanged
        _preferenceState = 1
    End Sub

    Private Sub MarkAutoArrangeChanged(sender As Object, e As EventArgs) Handles ChkAutoArrange.CheckStateChanged
        _preferenceState = 1
    End Sub

    Private Sub MarkAutoCentreChanged(sender As Object, e As EventArgs) Handles ChkAutoCen.CheckStateChanged
        _preferenceState = 1
    End Sub

    Private Sub MarkAutoNumberChanged(sender As Object, e As EventArgs) Handles ChkAutoNumber.CheckStateChanged
        _preferenceState = 1
    End Sub

    Private Sub MarkAutoSaveChanged(sender As Object, e As EventArgs) Handles ChkAutoSave.CheckStateChanged
        _preferenceState = 1
    End Sub

    Private Sub MarkAutoScrollChanged(sender As Object, e As EventArgs) Handles ChkAutoScroll.CheckStateChanged
        _preferenceState = 1
    End Sub

    Private Sub MarkAutoTypeChanged(sender As Object, e As EventArgs) Handles chkAutoType.CheckStateChanged
        _preferenceState = 1
    End Sub

    Private Sub MarkColumnBreakChanged(sender As Object, e As EventArgs) Handles chkColumnBreak.CheckStateChanged
        _preferenceState = 1
    End Sub

    Private Sub MarkFormatToolbarChanged(sender As Object, e As EventArgs) Handles ChkFormatTool.CheckStateChanged
        _preferenceState = 1
    End Sub

    Private Sub MarkGuidesChanged(sender As Object, e As EventArgs) Handles ChkGuides.CheckStateChanged
        _preferenceState = 1
    End Sub

    Private Sub MarkLevelingChanged(sender As Object, e As EventArgs) Handles chkLeveling.CheckStateChanged
        _preferenceState = 1
    End Sub

    ''' <summary>
    ''' One handler serves two checkboxes, so a change to either marks the dialog.
    ''' </summary>
    Private Sub MarkStandardToolbarOrTouchChanged(sender As Object, e As EventArgs) Handles ChkStandardTool.CheckStateChanged, chkEnableTouch.CheckStateChanged
        _preferenceState = 1
    End Sub

    Private Sub MarkToolboxChanged(sender As Object, e As EventArgs) Handles ChkToolbox.CheckStateChanged
        _preferenceState = 1
    End Sub

    Private Sub MarkBlockBorderChanged(sender As Object, e As EventArgs) Handles cmbBlockWeight.SelectedIndexChanged
        _preferenceState = 1
    End Sub

    Private Sub MarkColumnLineChanged(sender As Object, e As EventArgs) Handles cmbColWeight.SelectedIndexChanged
        _preferenceState = 1
    End Sub

    Private Sub MarkScrollSpeedChanged(sender As Object, e As EventArgs) Handles cmbScrollSpeed.SelectedIndexChanged
        _preferenceState = 1
    End Sub

    ''' <summary>
    ''' The zoom list listens to TextChanged here and to SelectedIndexChanged below, so both a typed
    ''' value and a picked one count as a change.
    ''' </summary>
    Private Sub MarkZoomTextChanged(sender As Object, e As EventArgs) Handles cmbZoomPref.TextChanged
        _preferenceState = 1
    End Sub

    Private Sub MarkZoomChoiceChanged(sender As Object, e As EventArgs) Handles cmbZoomPref.SelectedIndexChanged
        _preferenceState = 1
    End Sub

    'Autotype setting
    Private Sub ShowAutoTypeList(sender As Object, e As EventArgs) Handles cmdAutoTypeSettings.Click
        '
        'This button event should shpw the autotype list in the form of a treeview.
        'The user can choose to not correct certain entities if he/she wants to.
        '
        AppContext.MainFormAccessor.AutoTypeListForm().ShowDialog()
        ' ApplyAutoTypeList runs however the list dialog was closed, because the ShowDialog result
        ' is not checked.
        AppContext.MainFormAccessor.ApplyAutoTypeList(Nothing)
    End Sub


    'Background color button
    Private Sub PickBackgroundColor(sender As Object, e As EventArgs) Handles cmdBackgroundColor.Click, shpBackgroundColor.Click

        ' The caption names the colour being picked until the handler ends.
        Me.Text = "Options: Background Color"
        ' Any error jumps to the label at the end, which only restores the caption.
        On Error GoTo cmdBackgroundColorError
        AppContext.MainFormAccessor.DialogHost().ColorPicker.AllowFullOpen = True
        AppContext.MainFormAccessor.DialogHost().ColorPicker.CustomColors = ApiState.ConfigState.CustomColors
        ' The dialog opens on the stored colour in BlockTitles row 25 of the current window's
        ' column, not on _backColorValue. Val turns the cell text into a number, with an empty or
        ' non-numeric cell giving 0, and FromOle reads it as an OLE colour. For example, "255"
        ' becomes 255, which is pure red.
        AppContext.MainFormAccessor.DialogHost().ColorPicker.Color = ColorTranslator.FromOle(CInt(Val(ApiState.ConfigState.BlockTitles(25, WritersBlocks.State.AppSettings.BlockWindowIndex))))
        If AppContext.MainFormAccessor.DialogHost().ColorPicker.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' The choice is only staged as an OLE integer; StoreOptions copies it into row 25 when
            ' OK is pressed.
            _backColorValue = ColorTranslator.ToOle(AppContext.MainFormAccessor.DialogHost().ColorPicker.Color)
            shpBackgroundColor.BackColor = AppContext.MainFormAccessor.DialogHost().ColorPicker.Color
            _preferenceState = 1
        End If
        ' Custom colours are copied back even when the dialog was cancelled, since they can be
        ' edited without choosing a colour. CObj makes the CustomColorWrite call late-bound,
        ' resolved on the blocks window at run time.
        ApiState.ConfigState.CustomColors = AppContext.MainFormAccessor.DialogHost().ColorPicker.CustomColors
        CObj(_blocksWindow).CustomColorWrite()
        Me.Text = "Options"
        ' Releases the shared dialog host once the picker is done with it.
        AppContext.MainFormAccessor.ReleaseDialogHost(Nothing)
        Exit Sub
cmdBackgroundColorError:
        Me.Text = "Options"
    End Sub

    'Cancel command button
    Private Sub CloseOptions(sender As Object, e As EventArgs) Handles CmdCancel.Click
        '
        'This button should close (unload) the preferences dialog and not save 
        'any changes.
        '
        AppContext.MainFormAccessor.DiscardPreferenceChanges(Nothing)
        ' On this path the staged colours and fonts are never written to ConfigState; only
        ' StoreOptions copies them.
        Me.Close()
    End Sub

    'Col color command button
    Private Sub PickColumnColor(sender As Object, e As EventArgs) Handles CmdColorGuides.Click, shpColorColumn.Click
        Me.Text = "Options: Column Color"
        On Error GoTo cmdColorGuidesError

        ' Set initial RGB values
        AppContext.MainFormAccessor.DialogHost().ColorPicker.AllowFullOpen = True
        AppContext.MainFormAccessor.DialogHost().ColorPicker.CustomColors = ApiState.ConfigState.CustomColors
        ' The column colour starts from PageNotes row 22 and is staged in _fontSettings(22).
        ' LoadOptions mirrors PageNotes into _fontSettings row by row, so StoreOptions writes it
        ' back to the same row.
        AppContext.MainFormAccessor.DialogHost().ColorPicker.Color = ColorTranslator.FromOle(CInt(Val(ApiState.ConfigState.PageNotes(22, WritersBlocks.State.AppSettings.BlockWindowIndex))))

        ' Show color common dialog
        If AppContext.MainFormAccessor.DialogHost().ColorPicker.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            _fontSettings(22) = ColorTranslator.ToOle(AppContext.MainFormAccessor.DialogHost().ColorPicker.Color)
            Me.shpColorColumn.BackColor = AppContext.MainFormAccessor.DialogHost().ColorPicker.Color
            _preferenceState = 1
        End If
        ApiState.ConfigState.CustomColors = AppContext.MainFormAccessor.DialogHost().ColorPicker.CustomColors
        CObj(_blocksWindow).CustomColorWrite()
        Me.Text = "Options"
        Exit Sub
cmdColorGuidesError:
        Me.Text = "Options"
    End Sub

    'Shadow color command button
    Private Sub PickShadowColor(sender As Object, e As EventArgs) Handles cmdColorShadow.Click, shpColorShadow.Click
        Me.Text = "Options: Shadow Color"
        On Error GoTo cmdColorShadowError
        AppContext.MainFormAccessor.DialogHost().ColorPicker.AllowFullOpen = True
        AppContext.MainFormAccessor.DialogHost().ColorPicker.CustomColors = ApiState.ConfigState.CustomColors
        ' The shadow colour lives in BlockTitles row 22, a different table from the column
        ' colour's PageNotes row 22, and is staged in _shadowColorValue.
        AppContext.MainFormAccessor.DialogHost().ColorPicker.Color = ColorTranslator.FromOle(CInt(Val(ApiState.ConfigState.BlockTitles(22, WritersBlocks.State.AppSettings.BlockWindowIndex))))
        If AppContext.MainFormAccessor.DialogHost().ColorPicker.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            _shadowColorValue = ColorTranslator.ToOle(AppContext.MainFormAccessor.DialogHost().ColorPicker.Color)
            shpColorShadow.BackColor = AppContext.MainFormAccessor.DialogHost().ColorPicker.Color
            _preferenceState = 1
        End If
        ApiState.ConfigState.CustomColors = AppContext.MainFormAccessor.DialogHost().ColorPicker.CustomColors
        CObj(_blocksWindow).CustomColorWrite()
        Me.Text = "Options"
        Exit Sub
cmdColorShadowError:
        Me.Text = "Options"
    End Sub

    Private Sub CmdFontEditor_Click(sender As Object, e As EventArgs) Handles CmdFontEditor.Click
    End Sub

    'Footnote font command button
    Private Sub PickFootnoteFont(sender As Object, e As EventArgs) Handles CmdFontFootnote.Click, CmdFoot2.Click
        ' PageNotes rows 23 to 29 hold the footnote font's name, size, bold, italic, underline,
        ' strikeout and colour. Sizes offered run from 4 to 48 points.
        On Error GoTo cmdFontFootnoteError
        Me.Text = "Options: Footnote Font"
        AppContext.MainFormAccessor.DialogHost().FontPicker.MinSize = 4
        AppContext.MainFormAccessor.DialogHost().FontPicker.MaxSize = 48

        ' Initialize font dialog to current footnote font
        Dim startFont As System.Drawing.Font = WritersBlocks.State.AppSettings.BuildFont(ApiState.ConfigState.PageNotes(23, WritersBlocks.State.AppSettings.BlockWindowIndex), CInt(ApiState.ConfigState.PageNotes(24, WritersBlocks.State.AppSettings.BlockWindowIndex)), ApiState.ConfigState.PageNotes(25, WritersBlocks.State.AppSettings.BlockWindowIndex), ApiState.ConfigState.PageNotes(26, WritersBlocks.State.AppSettings.BlockWindowIndex), ApiState.ConfigState.PageNotes(27, WritersBlocks.State.AppSettings.BlockWindowIndex), ApiState.ConfigState.PageNotes(28, WritersBlocks.State.AppSettings.BlockWindowIndex))
        ' When BuildFont gives Nothing, the picker keeps whatever font it last had. A size cell
        ' that CInt cannot convert raises an error and jumps to the error label.
        If startFont IsNot Nothing Then AppContext.MainFormAccessor.DialogHost().FontPicker.Font = startFont
        ' The font colour is set separately because a Font object carries no colour; ShowColor
        ' lets the user change it.
        AppContext.MainFormAccessor.DialogHost().FontPicker.Color = ColorTranslator.FromOle(CInt(Val(ApiState.ConfigState.PageNotes(29, WritersBlocks.State.AppSettings.BlockWindowIndex))))
        AppContext.MainFormAccessor.DialogHost().FontPicker.ShowColor = True

        ' Show font common dialog
        If AppContext.MainFormAccessor.DialogHost().FontPicker.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            _fontSettings(23) = AppContext.MainFormAccessor.DialogHost().FontPicker.Font.Name
            ' Sizes are rounded to whole points with Math.Round's default midpoint-to-even rule.
            ' For example, 10.5 stays 10 and 11.5 becomes 12.
            _fontSettings(24) = Math.Round(AppContext.MainFormAccessor.DialogHost().FontPicker.Font.Size, 0)
            _fontSettings(25) = AppContext.MainFormAccessor.DialogHost().FontPicker.Font.Bold
            _fontSettings(26) = AppContext.MainFormAccessor.DialogHost().FontPicker.Font.Italic
            _fontSettings(27) = AppContext.MainFormAccessor.DialogHost().FontPicker.Font.Underline
            _fontSettings(28) = AppContext.MainFormAccessor.DialogHost().FontPicker.Font.Strikeout
            _fontSettings(29) = ColorTranslator.ToOle(AppContext.MainFormAccessor.DialogHost().FontPicker.Color)
            ' Builds text such as "Footnote Font:  Arial, 10 pt, Bold", then appends each active
            ' style in a fixed order.
            Me.lblFootnoteFont.Text = "Footnote Font:  " & _fontSettings(23) & ", " & _fontSettings(24) & " pt"
            If AppContext.MainFormAccessor.DialogHost().FontPicker.Font.Bold = True Then Me.lblFootnoteFont.Text = Me.lblFootnoteFont.Text & ", Bold"
            If AppContext.MainFormAccessor.DialogHost().FontPicker.Font.Italic = True Then Me.lblFootnoteFont.Text = Me.lblFootnoteFont.Text & ", Italic"
            If AppContext.MainFormAccessor.DialogHost().FontPicker.Font.Underline = True Then Me.lblFootnoteFont.Text = Me.lblFootnoteFont.Text & ", Underline"
            If AppContext.MainFormAccessor.DialogHost().FontPicker.Font.Strikeout = True Then Me.lblFootnoteFont.Text = Me.lblFootnoteFont.Text & ", Strikethru"
            _preferenceState = 1
        End If
        ' The font handlers both close and release the dialog host, on success and on the error
        ' path alike.
        AppContext.MainFormAccessor.DialogHost().Close()
        AppContext.MainFormAccessor.ReleaseDialogHost(Nothing)
        Me.Text = "Options"
        Exit Sub
cmdFontFootnoteError:
        Me.Text = "Options"
        AppContext.MainFormAccessor.DialogHost().Close()
        AppContext.MainFormAccessor.ReleaseDialogHost(Nothing)
    End Sub

    'Title font command button
    Private Sub PickTitleFont(sender As Object, e As EventArgs) Handles CmdFontTitles.Click
        ' The title font uses PageNotes rows 0 to 6 in the same name, size, style and colour
        ' layout as the footnote font.
        On Error GoTo cmdFontTitlesError
        Me.Text = "Options: Title Font"

        ' Initialize font dialog to current title font


        Dim startFont As System.Drawing.Font = WritersBlocks.State.AppSettings.BuildFont(ApiState.ConfigState.PageNotes(0, WritersBlocks.State.AppSettings.BlockWindowIndex), CInt(ApiState.ConfigState.PageNotes(1, WritersBlocks.State.AppSettings.BlockWindowIndex)), ApiState.ConfigState.PageNotes(2, WritersBlocks.State.AppSettings.BlockWindowIndex), ApiState.ConfigState.PageNotes(3, WritersBlocks.State.AppSettings.BlockWindowIndex), ApiState.ConfigState.PageNotes(4, WritersBlocks.State.AppSettings.BlockWindowIndex), ApiState.ConfigState.PageNotes(5, WritersBlocks.State.AppSettings.BlockWindowIndex))
        If startFont IsNot Nothing Then AppContext.MainFormAccessor.DialogHost().FontPicker.Font = startFont

        AppContext.MainFormAccessor.DialogHost().FontPicker.MinSize = 4
        ' Title sizes are limited to 4 to 12 points, unlike the 4 to 48 range of the other font
        ' buttons.
        AppContext.MainFormAccessor.DialogHost().FontPicker.MaxSize = 12
        AppContext.MainFormAccessor.DialogHost().FontPicker.Color = ColorTranslator.FromOle(CInt(Val(ApiState.ConfigState.PageNotes(6, WritersBlocks.State.AppSettings.BlockWindowIndex))))
        AppContext.MainFormAccessor.DialogHost().FontPicker.ShowColor = True

        ' Show font common dialog
        If AppContext.MainFormAccessor.DialogHost().FontPicker.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            _fontSettings(0) = AppContext.MainFormAccessor.DialogHost().FontPicker.Font.Name
            _fontSettings(1) = Math.Round(AppContext.MainFormAccessor.DialogHost().FontPicker.Font.Size, 0)
            _fontSettings(2) = AppContext.MainFormAccessor.DialogHost().FontPicker.Font.Bold
            _fontSettings(3) = AppContext.MainFormAccessor.DialogHost().FontPicker.Font.Italic
            _fontSettings(4) = AppContext.MainFormAccessor.DialogHost().FontPicker.Font.Underline
            _fontSettings(5) = AppContext.MainFormAccessor.DialogHost().FontPicker.Font.Strikeout
            _fontSettings(6) = ColorTranslator.ToOle(AppContext.MainFormAccessor.DialogHost().FontPicker.Color)
            ' The size in the label is the rounded value just staged, so it may differ from the
            ' dialog's fractional size.
            Me.lblTitleFont.Text = "Title Font:  " & _fontSettings(0) & ", " & _fontSettings(1) & " pt"
            If AppContext.MainFormAccessor.DialogHost().FontPicker.Font.Bold = True Then Me.lblTitleFont.Text = Me.lblTitleFont.Text & ", Bold"
            If AppContext.MainFormAccessor.DialogHost().FontPicker.Font.Italic = True Then Me.lblTitleFont.Text = Me.lblTitleFont.Text & ", Italic"
            If AppContext.MainFormAccessor.DialogHost().FontPicker.Font.Underline = True Then Me.lblTitleFont.Text = Me.lblTitleFont.Text & ", Underline"
            If AppContext.MainFormAccessor.DialogHost().FontPicker.Font.Strikeout = True Then Me.lblTitleFont.Text = Me.lblTitleFont.Text & ", Strikethru"
            _preferenceState = 1
        End If
        AppContext.MainFormAccessor.DialogHost().Close()
        AppContext.MainFormAccessor.ReleaseDialogHost(Nothing)
        Me.Text = "Options"
        Exit Sub
cmdFontTitlesError:
        Me.Text = "Options"
        AppContext.MainFormAccessor.DialogHost().Close()
        AppContext.MainFormAccessor.ReleaseDialogHost(Nothing)
    End Sub

    ''' <summary>
    ''' Each option is first reset to "0" and then set to "1" when its box is not Unchecked, so an
    ''' Indeterminate box counts as on. Unlike the pickers, this writes straight into ConfigState
    ''' for the current BlockWindowIndex column.
    ''' </summary>
    Private Sub SaveCheckboxStates()

        '
        'This function should be written to read the control checkbuttons
        'into the variables.
        '
        ApiState.ConfigState.BlockTitles(1, WritersBlocks.State.AppSettings.BlockWindowIndex) = "0"
        ' Rows 1, 4, 5, 16, 17 and 26 are the same rows LoadOptions reads back into these six
        ' checkboxes, so both lists must change together. StoreOptions calls this after writing
        ' the other entries, so these rows are set last.
        If ChkAutoCen.CheckState <> System.Windows.Forms.CheckState.Unchecked Then ApiState.ConfigState.BlockTitles(1, WritersBlocks.State.AppSettings.BlockWindowIndex) = "1"
        ApiState.ConfigState.BlockTitles(4, WritersBlocks.State.AppSettings.BlockWindowIndex) = "0"
        If ChkAutoArrange.CheckState <> System.Windows.Forms.CheckState.Unchecked Then ApiState.ConfigState.BlockTitles(4, WritersBlocks.State.AppSettings.BlockWindowIndex) = "1"
        ApiState.ConfigState.BlockTitles(5, WritersBlocks.State.AppSettings.BlockWindowIndex) = "0"
        If ChkAutoScroll.CheckState <> System.Windows.Forms.CheckState.Unchecked Then ApiState.ConfigState.BlockTitles(5, WritersBlocks.State.AppSettings.BlockWindowIndex) = "1"
        ApiState.ConfigState.BlockTitles(16, WritersBlocks.State.AppSettings.BlockWindowIndex) = "0"
        If ChkAutoNumber.CheckState <> System.Windows.Forms.CheckState.Unchecked Then ApiState.ConfigState.BlockTitles(16, WritersBlocks.State.AppSettings.BlockWindowIndex) = "1"
        ApiState.ConfigState.BlockTitles(17, WritersBlocks.State.AppSettings.BlockWindowIndex) = "0"
        If chkAutoSize.CheckState <> System.Windows.Forms.CheckState.Unchecked Then ApiState.ConfigState.BlockTitles(17, WritersBlocks.State.AppSettings.BlockWindowIndex) = "1"
        ApiState.ConfigState.BlockTitles(26, WritersBlocks.State.AppSettings.BlockWindowIndex) = "0"
        If chkAutoType.CheckState <> System.Windows.Forms.CheckState.Unchecked Then ApiState.ConfigState.BlockTitles(26, WritersBlocks.State.AppSettings.BlockWindowIndex) = "1"
    End Sub
End Class
End Namespace
