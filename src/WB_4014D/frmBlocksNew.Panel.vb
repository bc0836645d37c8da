Option Strict Off
Option Explicit On

Namespace WB_4014D
''' <summary>
''' The blocks window's members that the power panel calls: undo records of fonts, the selected
''' blocks' data, the title box, styles, block sizes, the panel menu's commands, links and the
''' toolbar's font display.
''' </summary>
Partial Public Class frmBlocksNew

    ''' <summary>
    ''' 1 while a font change applies to the footnotes, 0 otherwise.
    ''' </summary>
    Public Setting_Footnote_Font As Integer
    ''' <summary>
    ''' Which list the next Undo_ call records in: 0 the undo list, otherwise the redo list.
    ''' </summary>
    Public UndoRedo As Integer
    ''' <summary>
    ''' Index of the column label being edited (UserLabel).
    ''' </summary>
    Public ClickedColumn As Short
    ''' <summary>
    ''' Font records taken before a change: the control, its font and, for rich text, its RTF.
    ''' </summary>
    Public ReadOnly UndoList As New List(Of Tuple(Of Control, Font, String))
    Public ReadOnly RedoList As New List(Of Tuple(Of Control, Font, String))
    ''' <summary>
    ''' The window's popup menu items, by index: 0 show first, 1 show last, 2 show if error, 4 hide
    ''' footnote (check items); 5 copy block text, 6 paste replace, 8 cut, 10 paste after; 3, 7 and
    ''' 9 are separators.
    ''' </summary>
    Public ReadOnly mPopup As List(Of ToolStripMenuItem) = MakePopup()

    ''' <summary>
    ''' Index of the block last clicked: the block whose title, text or footnote last had the focus.
    ''' </summary>
    Public ClickedBlock As Short

    ''' <summary>
    ''' The window's focused field; a block's title, text or footnote also makes that block the
    ''' clicked one (ClickedBlock).
    ''' </summary>
    Public Overrides Property MyActiveControl() As Control
        Get
            Return MyBase.MyActiveControl
        End Get
        Set(ByVal value As Control)
            MyBase.MyActiveControl = value
            For n As Integer = 1 To T
                If value Is Task(n) OrElse value Is Text3(n) OrElse value Is Text3f(n) Then ClickedBlock = n
            Next
        End Set
    End Property

    ''' <summary>
    ''' Makes the popup items, by index as mPopUpClick runs them.
    ''' </summary>
    Private Function MakePopup() As List(Of ToolStripMenuItem)
        MakePopup = New List(Of ToolStripMenuItem)
        For Each caption As String In New String() {"Show &First", "Show &Last", "Show If &Error", "-", "Hide &Footnote", "&Copy Block Text", "Paste &Replace", "-", "Cu&t", "-", "Paste &After"}
            MakePopup.Add(New ToolStripMenuItem(caption))
        Next
    End Function

    ''' <summary>
    ''' Records a control's font (and rich text) in the list UndoRedo names.
    ''' </summary>
    Private Sub RecordFont(ByVal c As Control)
        Dim record As New Tuple(Of Control, Font, String)(c, c.Font, If(TypeOf c Is RichTextBox, CType(c, RichTextBox).Rtf, Nothing))
        If UndoRedo = 0 Then UndoList.Add(record) Else RedoList.Add(record)
    End Sub

    ''' <summary>
    ''' Records the font of the column label being edited.
    ''' </summary>
    Public Sub Undo_ColumnFont()
        RecordFont(UserLabel(ClickedColumn))
    End Sub

    ''' <summary>
    ''' Records the font of the clicked block's title.
    ''' </summary>
    Public Sub Undo_BlockTitleFont()
        RecordFont(Task(ClickedBlock))
    End Sub

    ''' <summary>
    ''' Records the font and text of the clicked block's text.
    ''' </summary>
    Public Sub Undo_BlockTextFont()
        RecordFont(Text3(ClickedBlock))
    End Sub

    ''' <summary>
    ''' Records the font and text of the clicked block's footnote.
    ''' </summary>
    Public Sub Undo_BlockFootNoteFont()
        RecordFont(Text3f(ClickedBlock))
    End Sub

    ''' <summary>
    ''' Records the font of the field a style is given to.
    ''' </summary>
    Public Sub Undo_BlockStyle()
        RecordFont(MyActiveControl)
    End Sub

    ''' <summary>
    ''' Copies the window's blocks into the shared CellValues table before a change to the selected
    ''' blocks: row 1 each block's index, row 2 "on" for the clicked block and "off" for the others.
    ''' </summary>
    Public Overrides Sub CopySelectDat()
        If UBound(ApiState.ConfigState.CellValues, 2) < T Then ReDim Preserve ApiState.ConfigState.CellValues(2, T)
        For n As Integer = 1 To T
            ApiState.ConfigState.CellValues(1, n) = n
            ApiState.ConfigState.CellValues(2, n) = If(n = ClickedBlock, "on", "off")
        Next
    End Sub

    ''' <summary>
    ''' Brings the title box's font in step with the clicked block's title; its text stays as typed.
    ''' </summary>
    Public Sub SyncTitleBoxFont()
        Text5.Font = Task(ClickedBlock).Font
    End Sub

    ''' <summary>
    ''' Gives the focused field the font style named in the toolbar's ID_Style list ("Regular",
    ''' "Bold", "Italic", "Underline", "Strikeout", or several joined by commas).
    ''' </summary>
    Public Sub StyleAssign()
        Dim style As FontStyle
        If [Enum].TryParse(CType(AppContext.MainFormAccessor.GetMainForm().SSActiveToolBars1New.Tools.Item("ID_Style"), Infragistics.Win.UltraWinToolbars.ComboBoxTool).Text, True, style) Then
            MyActiveControl.Font = New Font(MyActiveControl.Font, style)
        End If
    End Sub

    ''' <summary>
    ''' Fits the clicked block's text box to the height of its text.
    ''' </summary>
    Public Sub SizeText3RTF()
        Dim box As RichTextBox = Text3(ClickedBlock)
        box.Height = box.GetPositionFromCharIndex(box.TextLength).Y + box.Font.Height + 8
    End Sub

    ''' <summary>
    ''' Runs popup item Index: 0, 1, 2 and 4 switch their option; 5 copies the clicked block's
    ''' selected text (all of it when none is selected) to the clipboard; 6 replaces the block's
    ''' text with the clipboard's; 8 cuts the selected text to the clipboard; 10 adds the
    ''' clipboard's text after the block's text. Copying an empty block, or cutting with nothing
    ''' selected, does nothing.
    ''' </summary>
    Public Sub mPopUpClick(ByVal Index As Short)
        Dim box As RichTextBox = Text3(ClickedBlock)
        Select Case Index
            Case 0, 1, 2, 4
                mPopup.Item(Index).Checked = Not mPopup.Item(Index).Checked
            Case 5
                If box.Text <> "" Then Clipboard.SetText(If(box.SelectedText <> "", box.SelectedText, box.Text))
            Case 6
                box.Text = Clipboard.GetText()
            Case 8
                If box.SelectedText = "" Then Exit Sub
                Clipboard.SetText(box.SelectedText)
                box.SelectedText = ""
            Case 10
                box.AppendText(Clipboard.GetText())
        End Select
    End Sub

    ''' <summary>
    ''' A click in the Quick View ends the pending search selection, so it is not restored.
    ''' </summary>
    Public Sub ResetQuickView()
        WritersBlocks.State.AppSettings.SearchSelectionPending = 0
    End Sub

    ''' <summary>
    ''' Opens a link clicked in the Quick View with the program the system has for it; when the
    ''' system has none, says so.
    ''' </summary>
    Public Sub OpenLink(ByVal link As String)
        Try
            System.Diagnostics.Process.Start(link)
        Catch ex As System.ComponentModel.Win32Exception
            ShowMessage.ShowMsgBox("Can't open link: " & link, ShowMsgImage.Alert)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the font of the power panel's focused field (this window's when the panel has none) in
    ''' the toolbar's ID_Font and ID_FontSize lists.
    ''' </summary>
    Public Sub UpdateToolbar()
        Dim c As Control = AppContext.MainFormAccessor.CurrentPowerPanel().MyActiveControl
        If c Is Nothing Then c = MyActiveControl
        If c Is Nothing Then Exit Sub
        Dim f As Font = If(TypeOf c Is RichTextBox, CType(c, RichTextBox).SelectionFont, c.Font)
        If f Is Nothing Then f = c.Font
        CType(AppContext.MainFormAccessor.GetMainForm().SSActiveToolBars1New.Tools.Item("ID_Font"), Infragistics.Win.UltraWinToolbars.ComboBoxTool).Text = f.Name
        CType(AppContext.MainFormAccessor.GetMainForm().SSActiveToolBars1New.Tools.Item("ID_FontSize"), Infragistics.Win.UltraWinToolbars.ComboBoxTool).Text = CStr(f.SizeInPoints)
    End Sub

    ''' <summary>
    ''' Hides the power panel (its close button while this window hosts it).
    ''' </summary>
    Public Sub HidePowerPanel()
        AppContext.MainFormAccessor.CurrentPowerPanel().Hide()
    End Sub

End Class
End Namespace
