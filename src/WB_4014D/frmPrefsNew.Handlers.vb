Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Namespace WB_4014D
Partial Public Class frmPrefsNew
    Inherits WB_4014D.frmBase

    ''' <summary>
    ''' The entry fields, lists and checkboxes the dialog keeps in ConfigState.BlockTitles, each
    ''' with its row (the rows of the checkboxes SaveCheckboxStates writes, and of the shadow and
    ''' background colours, are left out). A checkbox is kept as "1" when ticked, else "0".
    ''' </summary>
    Private Function StoredEntries() As Object(,)
        Return New Object(,) {{AutoSaveText, 3}, {TextBlocksPerColumn, 6}, {TextColumn, 7}, {TextFirstBlock, 8}, {TextFirstColumn, 9}, {TextIncrement, 10}, {TextLastColumn, 11}, {TextPrefix, 12}, {TextSuffix, 13}, {cmbZoomPref, 14}, {cmbScrollSpeed, 15}, {cmbBlockWeight, 18}, {cmbColWeight, 19}, {cmbLinkStyle, 20}, {cmbLinkWeight, 21}, {cmbLinkArrow, 23}, {cboMaxBlockSize, 24}, {cboAutoMaxSize, 0},
            {cmbAppStyleTheme, 27}, {TextFoot1, 28}, {TextFoot2, 29}, {TextFoot3, 30}, {TextFoot4, 31}, {cmbAspectRatio, 32}, {ChkAutoSave, 33}, {ChkStandardTool, 34}, {ChkFormatTool, 35}, {chkShowFootnotes, 36}, {chkEnlargeOnly, 37}}
    End Function

    ''' <summary>
    ''' Shows the stored settings of the current window (column BlockWindowIndex): the checkboxes
    ''' SaveCheckboxStates writes, the entry fields, the colour swatches and the font labels. The
    ''' colours and fonts are staged again from the tables, and the dialog counts as unchanged.
    ''' </summary>
    Friend Sub LoadOptions()
        Dim i As Integer
        Dim idx As Short = WritersBlocks.State.AppSettings.BlockWindowIndex
        _isInitialized = False
        ReDim _fontSettings(VB.UBound(ApiState.ConfigState.PageNotes, 1))
        For i = 0 To VB.UBound(_fontSettings)
            _fontSettings(i) = ApiState.ConfigState.PageNotes(i, idx)
        Next
        _shadowColorValue = ApiState.ConfigState.BlockTitles(22, idx)
        _backColorValue = ApiState.ConfigState.BlockTitles(25, idx)
        Dim boxes() As CheckBox = {ChkAutoCen, ChkAutoArrange, ChkAutoScroll, ChkAutoNumber, chkAutoSize, chkAutoType}
        Dim boxRows() As Integer = {1, 4, 5, 16, 17, 26}
        For i = 0 To VB.UBound(boxes)
            boxes(i).Checked = (ApiState.ConfigState.BlockTitles(boxRows(i), idx) = "1")
        Next
        Dim entries As Object(,) = StoredEntries()
        For i = 0 To entries.GetUpperBound(0)
            ' An empty cell keeps the field's own default.
            If TypeOf entries(i, 0) Is CheckBox Then
                entries(i, 0).Checked = (ApiState.ConfigState.BlockTitles(entries(i, 1), idx) = "1")
            ElseIf VB.Len(ApiState.ConfigState.BlockTitles(entries(i, 1), idx)) > 0 Then
                entries(i, 0).Text = ApiState.ConfigState.BlockTitles(entries(i, 1), idx)
            End If
        Next
        shpBackgroundColor.BackColor = ColorTranslator.FromOle(CInt(Val(_backColorValue)))
        shpColorShadow.BackColor = ColorTranslator.FromOle(CInt(Val(_shadowColorValue)))
        Dim swatches() As PictureBox = {shpColorBlock, shpColorColumn, shpColorFootnote, shpColorLink}
        Dim swatchRows() As Integer = {21, 22, 29, 37}
        For i = 0 To VB.UBound(swatches)
            swatches(i).BackColor = ColorTranslator.FromOle(CInt(Val(_fontSettings(swatchRows(i)))))
        Next
        Dim fontLabels() As Label = {lblTitleFont, lblTextFont, lblColumnFont, lblFootnoteFont, lblLinkFont}
        Dim fontTitles() As String = {"Title Font", "Text Font", "Column Font", "Footnote Font", "Link Font"}
        Dim fontRows() As Integer = {0, 7, 14, 23, 30}
        For i = 0 To VB.UBound(fontLabels)
            fontLabels(i).Text = FontLabelText(fontTitles(i), fontRows(i))
        Next
        _preferenceState = 0
        _isInitialized = True
    End Sub

    ''' <summary>
    ''' The label text for the font staged at rows firstRow (name), +1 (size), +2..+5 (bold, italic,
    ''' underline, strikeout as "True"/"False"), e.g. "Title Font:  Arial, 10 pt, Bold, Italic".
    ''' </summary>
    Friend Function FontLabelText(ByVal title As String, ByVal firstRow As Integer) As String
        FontLabelText = title & ":  " & _fontSettings(firstRow) & ", " & _fontSettings(firstRow + 1) & " pt"
        If _fontSettings(firstRow + 2) = CStr(True) Then FontLabelText = FontLabelText & ", Bold"
        If _fontSettings(firstRow + 3) = CStr(True) Then FontLabelText = FontLabelText & ", Italic"
        If _fontSettings(firstRow + 4) = CStr(True) Then FontLabelText = FontLabelText & ", Underline"
        If _fontSettings(firstRow + 5) = CStr(True) Then FontLabelText = FontLabelText & ", Strikethru"
    End Function

    ''' <summary>
    ''' True once the custom colours of an earlier run have been read back (once per run).
    ''' </summary>
    Private Shared _customColorsRead As Boolean

    'Opening the dialog
    Private Sub ShowOptions(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The active blocks window keeps the custom colours (CustomColorWrite); those written by an
        ' earlier run are read back the first time the dialog opens.
        _blocksWindow = AppContext.MainFormAccessor.GetBlocksForm()
        If Not _customColorsRead Then
            Dim saved As String = GetSetting(WritersBlocks.State.AppSettings.RegistrySectionName, "Options", "CustomColors", "")
            If saved <> "" Then ApiState.ConfigState.CustomColors = Array.ConvertAll(saved.Split(","c), Function(s As String) CInt(s))
            _customColorsRead = True
        End If
        LoadOptions()
        ShowPage(1)
    End Sub

    'OK command button
    Private Sub StoreOptions(sender As Object, e As EventArgs) Handles CmdOK.Click
        '
        'The staged colours and fonts, the entry fields and the checkboxes are written into the
        'current window's column of the settings tables, which the active blocks window then
        'shows; then the dialog closes.
        '
        Dim i As Integer
        Dim idx As Short = WritersBlocks.State.AppSettings.BlockWindowIndex
        For i = 0 To VB.UBound(_fontSettings)
            ApiState.ConfigState.PageNotes(i, idx) = _fontSettings(i)
        Next
        ApiState.ConfigState.BlockTitles(22, idx) = _shadowColorValue
        ApiState.ConfigState.BlockTitles(25, idx) = _backColorValue
        Dim entries As Object(,) = StoredEntries()
        For i = 0 To entries.GetUpperBound(0)
            ApiState.ConfigState.BlockTitles(entries(i, 1), idx) = If(TypeOf entries(i, 0) Is CheckBox, IIf(entries(i, 0).Checked, "1", "0"), entries(i, 0).Text)
        Next
        SaveCheckboxStates()
        UpdatePPStats()
        ' The active blocks window shows the settings just kept.
        If AppContext.MainFormAccessor.GetBlocksForm() IsNot Nothing Then AppContext.MainFormAccessor.GetBlocksForm().ApplyOptions()
        _preferenceState = 0
        Me.Close()
    End Sub

    'Restore command button
    Private Sub RestoreOptions(sender As Object, e As EventArgs) Handles CmdRestore.Click
        ' Every change made since the dialog opened is dropped: the stored settings show again.
        LoadOptions()
    End Sub

    'Help command button
    Private Sub ShowOptionsHelp(sender As Object, e As EventArgs) Handles cmdHelp.Click
        MsgBox("Choose a page on the left and change its settings." & vbCrLf & "OK keeps the changes, Cancel drops them and Restore shows the stored settings again.", MsgBoxStyle.Information, "Options: " & lblSelectedTab.Text)
    End Sub

    ''' <summary>
    ''' Shows page n (1 to 6) and marks its button; the other pages are hidden.
    ''' </summary>
    Friend Sub ShowPage(ByVal n As Integer)
        Dim pages() As Panel = {picPanel1, picPanel2, picPanel3, picPanel4, picPanel5, picPanel6}
        Dim buttons() As Panel = {PicButton1, PicButton2, PicButton3, PicButton4, PicButton5, PicButton6}
        Dim labels() As Label = {picLabel1, picLabel2, picLabel3, picLabel4, picLabel5, picLabel6}
        For i As Integer = 0 To 5
            pages(i).Visible = (i + 1 = n)
            buttons(i).BackColor = IIf(i + 1 = n, SystemColors.Highlight, SystemColors.Control)
            labels(i).ForeColor = IIf(i + 1 = n, SystemColors.HighlightText, SystemColors.ControlText)
        Next
        lblSelectedTab.Text = labels(n - 1).Text
    End Sub

    'Page buttons: each button and its label carry their page number in Tag.
    Private Sub ShowOptionsPage(sender As Object, e As EventArgs) Handles PicButton1.Click, PicButton2.Click, PicButton3.Click, PicButton4.Click, PicButton5.Click, PicButton6.Click, picLabel1.Click, picLabel2.Click, picLabel3.Click, picLabel4.Click, picLabel5.Click, picLabel6.Click
        ShowPage(CInt(sender.Tag))
    End Sub

    'The page strip, the pages and the first page button get a thin frame.
    Private Sub DrawPanelFrame(sender As Object, e As PaintEventArgs) Handles Panel2.Paint, PicButton1.Paint, picPanel1.Paint, picPanel2.Paint, picPanel3.Paint, picPanel4.Paint, picPanel5.Paint
        ControlPaint.DrawBorder(e.Graphics, CType(sender, Control).ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
    End Sub

    ''' <summary>
    ''' A caption label hands a click on to the field after it, as its access key would.
    ''' </summary>
    Private Sub FocusLabelledField(sender As Object, e As EventArgs) Handles Label9.Click, Label19.Click, Label25.Click, _Text1_13.Click
        CType(sender, Control).Parent.SelectNextControl(CType(sender, Control), True, True, False, False)
    End Sub

    Private Sub MarkNumberingFieldChanged(sender As Object, e As EventArgs) Handles TextBlocksPerColumn.TextChanged, TextColumn.TextChanged, TextFirstBlock.TextChanged, TextFirstColumn.TextChanged, TextIncrement.TextChanged, TextLastColumn.TextChanged, TextPrefix.TextChanged, TextSuffix.TextChanged
        _preferenceState = 1
    End Sub

    Private Sub MarkBlockSizeOptionChanged(sender As Object, e As EventArgs) Handles cboMaxBlockSize.SelectedIndexChanged, chkAutoSize.CheckStateChanged, chkEnlargeOnly.CheckStateChanged, chkEnlargeOnly.CheckedChanged, cmbAspectRatio.SelectedIndexChanged, cmbBlockSizeMaximum.SelectedIndexChanged
        _preferenceState = 1
    End Sub

    ''' <summary>
    ''' Blocks are arranged either in columns or in rows: ticking one clears the other.
    ''' </summary>
    Private Sub ChooseArrangement(sender As Object, e As EventArgs) Handles chkArrange_in_columns.CheckedChanged, chkArrange_in_rows.CheckedChanged
        If sender.Checked Then
            If sender Is chkArrange_in_columns Then chkArrange_in_rows.Checked = False Else chkArrange_in_columns.Checked = False
        End If
        _preferenceState = 1
    End Sub

    'Theme list: the picture of the chosen theme shows.
    Private Sub ShowThemePreview(sender As Object, e As EventArgs) Handles cmbAppStyleTheme.SelectedIndexChanged
        ImageLight.Visible = (cmbAppStyleTheme.SelectedIndex = 0)
        ImageMedium.Visible = (cmbAppStyleTheme.SelectedIndex = 1)
        ImageDark.Visible = (cmbAppStyleTheme.SelectedIndex = 2)
        _preferenceState = 1
    End Sub

    'Link lists: the preview shows the chosen style, weight and arrow.
    Private Sub ShowLinkPreview(sender As Object, e As EventArgs) Handles cmbLinkStyle.SelectedIndexChanged, cmbLinkWeight.SelectedIndexChanged, cmbLinkWeight.TextChanged, cmbLinkArrow.SelectedIndexChanged
        Dim i As Integer
        For i = 0 To LastLinkStyle
            lineLinkStyle(i).Visible = (i = cmbLinkStyle.SelectedIndex)
        Next
        For i = 0 To LastLinkWeight
            lineLinkWeight(i).Visible = (i = cmbLinkWeight.SelectedIndex)
        Next
        For i = 0 To LastArrowImage
            ImgArrow(i).Visible = (i = cmbLinkArrow.SelectedIndex)
        Next
        _preferenceState = 1
    End Sub

    'Entry fields: entering one selects its text and remembers it, so that Leave can put it back.
    Private Sub SelectEntryText(sender As Object, e As EventArgs) Handles AutoSaveText.Enter, TextBlocksPerColumn.Enter, TextColumn.Enter, TextFirstBlock.Enter, TextFirstColumn.Enter, TextIncrement.Enter, TextLastColumn.Enter, TextPrefix.Enter, TextSuffix.Enter, cmbZoomPref.Enter
        _activeControl = sender
        _textOnEnter = sender.Text
        sender.SelectAll()
    End Sub

    ''' <summary>
    ''' The first click into a field selects all of its text, as entering it by Tab does.
    ''' </summary>
    Private Sub SelectEntryOnClick(sender As Object, e As MouseEventArgs) Handles AutoSaveText.MouseDown, TextBlocksPerColumn.MouseDown, TextColumn.MouseDown, TextIncrement.MouseDown, TextLastColumn.MouseDown, TextPrefix.MouseDown, TextSuffix.MouseDown
        If _lastControl IsNot sender Then
            sender.SelectAll()
            _lastControl = sender
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the next field. The number fields take only digits (and Backspace); the
    ''' suffix takes any text.
    ''' </summary>
    Private Sub FilterEntryKey(sender As Object, e As KeyPressEventArgs) Handles AutoSaveText.KeyPress, TextBlocksPerColumn.KeyPress, TextFirstBlock.KeyPress, TextFirstColumn.KeyPress, TextIncrement.KeyPress, TextLastColumn.KeyPress, TextSuffix.KeyPress, cmbZoomPref.KeyPress
        If e.KeyChar = ChrW(13) Then
            Me.SelectNextControl(sender, True, True, True, True)
            e.Handled = True
        ElseIf sender IsNot TextSuffix AndAlso Not Char.IsDigit(e.KeyChar) AndAlso e.KeyChar <> ChrW(8) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Leaving a number field that holds no number puts back the value it had on entry.
    ''' </summary>
    Private Sub CheckEntryText(sender As Object, e As EventArgs) Handles AutoSaveText.Leave, TextBlocksPerColumn.Leave, TextFirstBlock.Leave, TextFirstColumn.Leave, TextIncrement.Leave, TextLastColumn.Leave, TextSuffix.Leave, cmbZoomPref.Leave
        _lastControl = Nothing
        If sender IsNot TextSuffix AndAlso Not IsNumeric(sender.Text) Then sender.Text = _textOnEnter
    End Sub

    ''' <summary>
    ''' Opens the colour dialog on the colour staged at row (of _fontSettings, like PageNotes) and
    ''' stages the chosen one, as the column colour button does; the custom colours are kept.
    ''' </summary>
    Private Sub PickColor(ByVal title As String, ByVal row As Integer, ByVal colorSwatch As PictureBox)
        Me.Text = "Options: " & title
        On Error GoTo PickColorError
        AppContext.MainFormAccessor.DialogHost().ColorPicker.AllowFullOpen = True
        AppContext.MainFormAccessor.DialogHost().ColorPicker.CustomColors = ApiState.ConfigState.CustomColors
        AppContext.MainFormAccessor.DialogHost().ColorPicker.Color = ColorTranslator.FromOle(CInt(Val(_fontSettings(row))))
        If AppContext.MainFormAccessor.DialogHost().ColorPicker.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            _fontSettings(row) = ColorTranslator.ToOle(AppContext.MainFormAccessor.DialogHost().ColorPicker.Color)
            colorSwatch.BackColor = AppContext.MainFormAccessor.DialogHost().ColorPicker.Color
            _preferenceState = 1
        End If
        ApiState.ConfigState.CustomColors = AppContext.MainFormAccessor.DialogHost().ColorPicker.CustomColors
        CObj(_blocksWindow).CustomColorWrite()
        Me.Text = "Options"
        AppContext.MainFormAccessor.ReleaseDialogHost(Nothing)
        Exit Sub
PickColorError:
        Me.Text = "Options"
    End Sub

    'Block, footnote and link colour command buttons
    Private Sub PickBlockColor(sender As Object, e As EventArgs) Handles CmdColorBlocks.Click
        PickColor("Block Color", 21, shpColorBlock)
    End Sub

    Private Sub PickFootnoteColor(sender As Object, e As EventArgs) Handles CmdColorFootNote.Click
        PickColor("Footnote Color", 29, shpColorFootnote)
    End Sub

    Private Sub PickLinkColor(sender As Object, e As EventArgs) Handles cmdColorLink.Click
        PickColor("Link Color", 37, shpColorLink)
    End Sub

    ''' <summary>
    ''' Opens the font dialog on the font staged at rows firstRow..firstRow + 6 (name, size, bold,
    ''' italic, underline, strikeout, colour) and stages the chosen one, as the footnote font button
    ''' does; the label then describes it.
    ''' </summary>
    Private Sub PickFont(ByVal title As String, ByVal firstRow As Integer, ByVal fontLabel As Label)
        On Error GoTo PickFontError
        Me.Text = "Options: " & title
        AppContext.MainFormAccessor.DialogHost().FontPicker.MinSize = 4
        AppContext.MainFormAccessor.DialogHost().FontPicker.MaxSize = 48
        Dim startFont As System.Drawing.Font = WritersBlocks.State.AppSettings.BuildFont(_fontSettings(firstRow), CInt(_fontSettings(firstRow + 1)), _fontSettings(firstRow + 2), _fontSettings(firstRow + 3), _fontSettings(firstRow + 4), _fontSettings(firstRow + 5))
        If startFont IsNot Nothing Then AppContext.MainFormAccessor.DialogHost().FontPicker.Font = startFont
        AppContext.MainFormAccessor.DialogHost().FontPicker.Color = ColorTranslator.FromOle(CInt(Val(_fontSettings(firstRow + 6))))
        AppContext.MainFormAccessor.DialogHost().FontPicker.ShowColor = True
        If AppContext.MainFormAccessor.DialogHost().FontPicker.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            _fontSettings(firstRow) = AppContext.MainFormAccessor.DialogHost().FontPicker.Font.Name
            _fontSettings(firstRow + 1) = Math.Round(AppContext.MainFormAccessor.DialogHost().FontPicker.Font.Size, 0)
            _fontSettings(firstRow + 2) = AppContext.MainFormAccessor.DialogHost().FontPicker.Font.Bold
            _fontSettings(firstRow + 3) = AppContext.MainFormAccessor.DialogHost().FontPicker.Font.Italic
            _fontSettings(firstRow + 4) = AppContext.MainFormAccessor.DialogHost().FontPicker.Font.Underline
            _fontSettings(firstRow + 5) = AppContext.MainFormAccessor.DialogHost().FontPicker.Font.Strikeout
            _fontSettings(firstRow + 6) = ColorTranslator.ToOle(AppContext.MainFormAccessor.DialogHost().FontPicker.Color)
            fontLabel.Text = FontLabelText(title, firstRow)
            _preferenceState = 1
        End If
        AppContext.MainFormAccessor.DialogHost().Close()
        AppContext.MainFormAccessor.ReleaseDialogHost(Nothing)
        Me.Text = "Options"
        Exit Sub
PickFontError:
        Me.Text = "Options"
        AppContext.MainFormAccessor.DialogHost().Close()
        AppContext.MainFormAccessor.ReleaseDialogHost(Nothing)
    End Sub

    'Text, column and link font command buttons
    Private Sub PickTextFont(sender As Object, e As EventArgs) Handles CmdFontText.Click
        PickFont("Text Font", 7, lblTextFont)
    End Sub

    Private Sub PickColumnFont(sender As Object, e As EventArgs) Handles CmdFontGuides.Click
        PickFont("Column Font", 14, lblColumnFont)
    End Sub

    Private Sub PickLinkFont(sender As Object, e As EventArgs) Handles CmdFontLink.Click
        PickFont("Link Font", 30, lblLinkFont)
    End Sub
End Class
End Namespace
