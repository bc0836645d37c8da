' Carries out document commands for the MDI editor: clipboard actions, replace, colour choice,
' ruler, status bar and toolbar toggles, page layout, and loading and saving of documents.
' Commands that act on the focused window first call Set_UF, which refreshes activeForm from the
' main form's active MDI child at call time. Loading routes by file extension through
' PromptImportFile to LoadDocumentFile. For the native type, LoadDocumentFile reads a binary
' signature header; for other types it lets the text control read the file through the shared
' docLoadSettings. Page margins and size pass between the text control and CurrentPageSetup, which
' the native loader fills straight from the file. New untitled windows come from
' FindFreeWindowSlot, which keeps UntitledWindows and ToggleStateList aligned by index.
Imports System.Runtime.CompilerServices
Imports Microsoft.VisualBasic.Compatibility
Imports WritersBlocks.State

Namespace WriterBlocks
Partial Module DocumentCommands

    ''' <summary>
    ''' Shared by every non-native load; after each Load it holds the page size and margins the
    ''' control read from that file, which LoadDocumentFile then copies back selectively.
    ''' </summary>
    Private docLoadSettings As New TXTextControl.LoadSettings
    Private docSaveSettings As New TXTextControl.SaveSettings
    Private activeFormObject As Object
    Private activeForm As WB_4014D.frmBase
    Private activeControl As Windows.Forms.Control

    ''' <summary>
    ''' OLE colour values offered as custom colours in ChooseColor; the list persists between calls
    ''' and grows by one per call until it holds 16 entries.
    ''' </summary>
    Private customColors As New List(Of Integer)

    Public PaperKind As Short
    Public MeasureUnit As Short
    Public SelectedItem As Object
    Public ViewMode As Short
    Public LastFilePath As String

    Public Const A4WidthMm As Short = 210
    Public Const MaxHeightMm As Short = 270

    ''' <summary>
    ''' 1440 twips per inch divided by 25.4 mm per inch gives about 56.69, rounded here to 56.7.
    ''' </summary>
    Public Const TwipsPerMillimetre As Double = 56.7

    Public Const TwipsPerCentimetre As Short = 567
    Public Const TwipsPerInch As Short = 1440

    Public Const PaperNameA4 As String = "A4"
    Public Const PaperNameA5 As String = "A5"
    Public Const PaperNameB5 As String = "B5"
    Public Const PaperNameLetter As String = "Letter"
    Public Const PaperNameLegal As String = "Legal"
    Public Const PaperNameUserDefined As String = "User Defined"

    'a4 portrait
    Public Const A4WidthTwips As Short = 11906
    ''' <summary>
    ''' The A4 pair is the default page size for native documents whose header carries
    ''' SignatureDocument.
    ''' </summary>
    Public Const A4HeightTwips As Short = 16837

    'a5 portrait 
    Public Const A5WidthTwips As Short = 8418
    Public Const A5HeightTwips As Short = 11906

    'b5 portrait 
    Public Const B5WidthTwips As Short = 9978
    Public Const B5HeightTwips As Short = 14174

    Public Const LetterWidthTwips As Short = 12240  '8.5 inch
    Public Const LetterHeightTwips As Short = 15840 '11 inch
    Public Const LegalWidthTwips As Short = 12240
    ''' <summary>
    ''' Legal height 20160 is 14 inches at 1440 twips per inch, with the same 8.5 inch width as
    ''' Letter.
    ''' </summary>
    Public Const LegalHeightTwips As Short = 20160

    Public Const OrientationFlagPortrait As Short = 4
    Public Const SingleFlag As Short = 1
    ''' <summary>
    ''' In a Short, bit 15 is the sign bit, so its mask is written as -32768; 32768 would not fit in
    ''' a Short.
    ''' </summary>
    Public Const FlagBit15 As Short = -32768
    Public Const FlagBit14 As Short = 16384
    Public Const FlagBit13 As Short = 8192
    Public Const FlagBit10 As Short = 1024

    Public Const CommandCode1139 As Integer = 1139
    Public Const CommandCode1136 As Integer = 1136
    Public Const CommandCode1230 As Integer = 1230
    Public Const CommandCode1225 As Integer = 1225
    Public Const CommandCode1168 As Integer = 1168
    Public Const CommandCode1229 As Integer = 1229
    Public Const CommandCode1149 As Integer = 1149
    Public Const CommandCode1141 As Integer = 1141

    Public Const ModeOne As Short = 1
    Public Const ModeThree As Short = 3
    Public Const ModeFour As Short = 4
    Public Const ModeFive As Short = 5
    Public Const ModeNine As Short = 9

    Public Const StyleOne As Short = 1
    Public Const StyleTwo As Short = 2
    Public Const StyleThree As Short = 3
    Public Const StyleFour As Short = 4

    Public Const AlignOne As Short = 1
    Public Const AlignTwo As Short = 2
    Public Const AlignThree As Short = 3

    Public Const LevelZero As Short = 0
    Public Const LevelOne As Short = 1
    Public Const LevelTwo As Short = 2

    Public Const KindOne As Short = 1
    Public Const KindTwo As Short = 2
    Public Const KindThree As Short = 3
    Public Const KindTen As Short = 10
    Public Const KindEleven As Short = 11
    Public Const KindTwelve As Short = 12
    Public Const KindMinimum As Short = -32768

    Public Const ChoiceOne As Short = 1
    Public Const ChoiceTwo As Short = 2
    Public Const ChoiceThree As Short = 3
    Public Const ChoiceFour As Short = 4

    Public Const ChoiceZeroAlt As Short = 0
    Public Const ChoiceOneAlt As Short = 1
    Public Const ChoiceTwoAlt As Short = 2
    Public Const ChoiceThreeAlt As Short = 3

    Public CurrentPageSetup As PageSetup2

    Public Const UnitOne As Short = 1
    Public Const UnitTwo As Short = 2
    Public Const UnitNameInch As String = "inch"
    Public Const UnitNameCm As String = "cm"

    Public Const KindMaximum As Short = 32767

    Public Const CommandCode1151 As Integer = 1151
    Public Const CommandCode1169 As Integer = 1169

    Public Const FlagBit11 As Short = 2048
    Public Const FlagBit5 As Short = 32

    ''' <summary>
    ''' Values of the first Integer in a native file: SignatureManuscript means a PageSetup2 record
    ''' follows, and SignatureDocument means there is no page record and default page settings are
    ''' applied.
    ''' </summary>
    Private Const SignatureDocument As Integer = 20
    Private Const SignatureManuscript As Integer = 23

    ''' <summary>
    ''' Declares the user32 SendMessageA entry point with every argument and the result passed as a
    ''' 32-bit Integer.
    ''' </summary>
    Declare Function SendMessageA Lib "user32" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    ''' <summary>
    ''' The clipboard commands pass only a numeric action code to Clip on TXText1; late binding
    ''' through CObj resolves TXText1 at run time on whatever form Set_UF found.
    ''' </summary>
    Public Sub CutSelection()
        Set_UF()
        CObj(activeForm).TXText1.Clip(1)
    End Sub

    Public Sub CopySelection()
        Set_UF()
        CObj(activeForm).TXText1.Clip(2)
    End Sub

    Public Sub PasteSelection()
        Set_UF()
        CObj(activeForm).TXText1.Clip(3)
    End Sub

    Public Sub ApplyReplaceForMode(ByRef replaceMode As Short)
        Set_UF()

        ' Only ModeBOS 2 and 3 have a replace target, TXText2 and TXText1 of a frmBlocksNew
        ' respectively; any other mode does nothing. ReplaceDialogOpened is set on the main form
        ' before Replace is called.
        Select Case activeForm.ModeBOS
            Case 2
                AppContext.MainFormAccessor.MainForm().ReplaceDialogOpened = True
                CType(activeForm, WB_4014D.frmBlocksNew).TXText2.Replace()
            Case 3
                AppContext.MainFormAccessor.MainForm().ReplaceDialogOpened = True
                CType(activeForm, WB_4014D.frmBlocksNew).TXText1.Replace()
        End Select


    End Sub

    ''' <summary>
    ''' Makes the same Clip call as PasteSelection.
    ''' </summary>
    Public Sub PasteClipboardText()
        Set_UF()
        CObj(activeForm).TXText1.Clip(3)
    End Sub

    Public Sub ResetSelectionPointer()
        Set_UF()
        Dim saveMousePointer As Short
        ' The pointer is saved first and restored afterwards, so the hourglass is shown only while
        ' the selection changes.
        saveMousePointer = CObj(activeForm).TXText1.MousePointer
        CObj(activeForm).TXText1.MousePointer = 11 'hourglass
        CObj(activeForm).TXText1.Selection.Start = 0
        CObj(activeForm).TXText1.Selection.Length = -1
        CObj(activeForm).TXText1.MousePointer = saveMousePointer
    End Sub
    Public Sub OpenNewDocumentWindow()
        Dim UntitledNum As Short

        'Load a new Untitled window
        UntitledNum = FindFreeWindowSlot()

        ' Tag and caption both carry the slot number; for example, slot 3 gives the caption
        ' Untitled:3.
        If UntitledNum Then
            AppSettings.UntitledWindows(UntitledNum).Tag = UntitledNum
            AppSettings.UntitledWindows(UntitledNum).Text = "Untitled:" & UntitledNum
            AppSettings.UntitledWindows(UntitledNum).Show()
        End If
    End Sub

    ''' <summary>
    ''' Reuses the first slot from 1 upward whose IsFreeSlot flag marks it free, clearing IsFreeSlot
    ''' and NeedsClosing. If none is free, both arrays grow by one and the new last index is returned.
    ''' The result is never 0, so slot 0 is never handed out.
    ''' </summary>
    Public Function FindFreeWindowSlot() As Short
        Dim FreeWinID, a As Short
        ' Example: with UntitledWindows sized 0 to 3 and slots 1 to 3 all busy, the loop finds
        ' nothing. Both arrays are resized to 0 to 4, a new frmBlocksNew parented to the main form
        ' goes in at index 4, and 4 is returned.
        FreeWinID = UBound(AppSettings.UntitledWindows)

        For a = 1 To FreeWinID
            If AppSettings.ToggleStateList(a).IsFreeSlot Then
                FindFreeWindowSlot = a
                AppSettings.ToggleStateList(a).IsFreeSlot = False
                AppSettings.ToggleStateList(a).NeedsClosing = False 'No longer needed to be closed
                Exit Function
            End If
        Next a

        ReDim Preserve AppSettings.UntitledWindows(FreeWinID + 1)
        AppSettings.UntitledWindows(FreeWinID + 1) = New WB_4014D.frmBlocksNew() 'Load a new window at the end of the window array
        AppSettings.UntitledWindows(FreeWinID + 1).MdiParent = AppContext.MainFormAccessor.MainForm()
        ' ToggleStateList must stay the same length as UntitledWindows, because the loop above indexes
        ' both with the same number.
        ReDim Preserve AppSettings.ToggleStateList(FreeWinID + 1)
        FindFreeWindowSlot = UBound(AppSettings.UntitledWindows)
    End Function

    Public Sub ChooseColor(ByRef bytWhichBackColour As Short)
        Dim dlg As System.Windows.Forms.ColorDialog
        Dim currColor As System.Drawing.Color
        Set_UF()
        dlg = New System.Windows.Forms.ColorDialog

        ' Only ModeBOS 3 does anything; in other modes the dialog is created but never shown.
        If activeForm.ModeBOS = 3 Then

            ' A value of 1 reads the selection's text colour, 2 reads its text background, and any
            ' other value reads the whole control's BackColor; the same mapping is used when the
            ' chosen colour is written back.
            If bytWhichBackColour = 1 Then 'foreground
                currColor = CObj(activeForm).TXText1.Selection.ForeColor
            ElseIf bytWhichBackColour = 2 Then 'background
                currColor = CObj(activeForm).TXText1.Selection.TextBackColor
            Else 'frame
                currColor = CObj(activeForm).TXText1.BackColor
            End If
            ' The current colour is appended on each call, even if it is already present, until 16
            ' entries are stored; after that, no more colours are added.
            If customColors.Count < 16 Then
                customColors.Add(ColorTranslator.ToOle(currColor))
            End If
            dlg.CustomColors = customColors.ToArray
            dlg.Color = currColor

            ' Cancelling leaves every colour unchanged.
            If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If bytWhichBackColour = 1 Then 'forground
                    CObj(activeForm).TXText1.Selection.ForeColor = dlg.Color
                ElseIf bytWhichBackColour = 2 Then 'background
                    CObj(activeForm).TXText1.Selection.TextBackColor = dlg.Color
                Else 'frame
                    CObj(activeForm).TXText1.backColor = dlg.Color
                End If

            End If

        End If
    End Sub

    ''' <summary>
    ''' Copies the control's four margins and page size into CurrentPageSetup, then writes those
    ''' same values back to the control from the record.
    ''' </summary>
    Public Sub SavePageSetup(ByRef textControl As TXTextControl.TextControl)

        CurrentPageSetup.LeftMargin = textControl.PageMargins.Left
        CurrentPageSetup.TopMargin = textControl.PageMargins.Top
        CurrentPageSetup.RightMargin = textControl.PageMargins.Right
        CurrentPageSetup.BottomMargin = textControl.PageMargins.Bottom
        CurrentPageSetup.PageWidth = textControl.PageSize.Width
        CurrentPageSetup.PageHeight = textControl.PageSize.Height

        textControl.PageMargins.Left = CurrentPageSetup.LeftMargin
        textControl.PageMargins.Top = CurrentPageSetup.TopMargin
        textControl.PageMargins.Right = CurrentPageSetup.RightMargin
        textControl.PageMargins.Bottom = CurrentPageSetup.BottomMargin
        textControl.PageSize = New Drawing.Size(CurrentPageSetup.PageWidth, CurrentPageSetup.PageHeight)
    End Sub

    Public Sub ArrangeLayout(ByRef frm As Windows.Forms.Form)

        ' The background is grey when the form is wider than TXText1 and white otherwise; the
        ' Count guard keeps a form with no controls from reaching the Item lookups.
        If frm.Controls.Count > 0 AndAlso Not frm.Controls.Item("TXText1") Is Nothing AndAlso VB6.PixelsToTwipsX(frm.Width) > VB6.PixelsToTwipsX(frm.Controls.Item("TXText1").Width) Then
            frm.BackColor = ColorTranslator.FromOle(&HC0C0C0)
        Else
            frm.BackColor = ColorTranslator.FromOle(&HFFFFFF)
        End If

        ' Resizes only when a ruler exists, the form is not minimized and the client area is
        ' taller than the ruler. TXText1 first gets the full client height, then loses the ruler
        ' height if the ruler is visible: a 500-pixel client area with a 30-pixel visible ruler
        ' leaves TXText1 470 pixels tall.
        If frm.Controls.Count > 0 AndAlso Not frm.Controls.Item("TXRuler1") Is Nothing AndAlso frm.WindowState <> FormWindowState.Minimized AndAlso VB6.PixelsToTwipsY(frm.ClientRectangle.Height) - VB6.PixelsToTwipsY(frm.Controls.Item("TXRuler1").Height) > 0 Then
            frm.Controls.Item("TXText1").Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(frm.ClientRectangle.Height))
            If frm.Controls.Item("TXRuler1").Visible Then
                frm.Controls.Item("TXText1").Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(frm.Controls.Item("TXText1").Height) - VB6.PixelsToTwipsY(frm.Controls.Item("TXRuler1").Height))
            End If
        End If
    End Sub

    ''' <summary>
    ''' MeasureUnit 1 gives inches and 2 gives centimetres, both to two decimals. For example, 2160
    ''' twips with unit 1 is 2160.0005 / 1440, shown as 1.50, and 1134 twips with unit 2 is shown as
    ''' 2.00. Any other MeasureUnit leaves the result Nothing.
    ''' </summary>
    Public Function FormatMeasurement(ByVal twips As Single) As String
        If MeasureUnit = 1 Then
            FormatMeasurement = VB6.Format((twips + 0.0005) / TwipsPerInch, "###0.00")
        ElseIf MeasureUnit = 2 Then
            FormatMeasurement = VB6.Format((twips + 0.0005) / TwipsPerCentimetre, "###0.00")
        End If
    End Function

    Public Sub EmptyFormHandler(ByRef frm As Windows.Forms.Form)
    End Sub
    Public Sub ToggleRuler(ByRef frm As Windows.Forms.Form)

        ' The ruler is flipped first so that ArrangeLayout sees its new visibility when it sets
        ' TXText1's height.
        frm.Controls.Item("TXRuler1").Visible = Not (frm.Controls.Item("TXRuler1").Visible)

        ArrangeLayout(frm) 'slight grey background

    End Sub
    Public Sub ToggleStatusBar(ByRef frm As Windows.Forms.Form)
        Set_UF()

        ' Acts on the status bar of the active MDI child found by Set_UF, not on frm.
        CObj(activeForm).TXStatusBar1.Visible = Not CObj(activeForm).TXStatusBar1.Visible

    End Sub

    Public Sub ToggleToolbar(ByRef frm As Windows.Forms.Form)
        ' Toggles the main form's toolbar, mirrors its new visibility in the check mark of frm's
        ' mnuView_Toolbar item, and moves the toolbar to the top edge.
        AppContext.MainFormAccessor.MainForm().Controls.Item("picToolbar").Visible = Not AppContext.MainFormAccessor.MainForm().Controls.Item("picToolbar").Visible
        CObj(frm.Controls.Item("mnuView_Toolbar")).Checked = AppContext.MainFormAccessor.MainForm().Controls.Item("picToolbar").Visible
        AppContext.MainFormAccessor.MainForm().Controls.Item("picToolbar").Top = 0
    End Sub

    Public Sub PromptImportFile(ByRef fileName As String)
        ' An empty name opens the Import picker, and cancelling loads nothing. Because fileName is
        ' ByRef, the caller sees the picked, unquoted name.
        If fileName = "" Then
            AppContext.MainFormAccessor.DialogHost().FilePicker.Title = "Import"
            AppContext.MainFormAccessor.DialogHost().FilePicker.FileName = "" 'Default is the base directory
            AppContext.MainFormAccessor.DialogHost().FilePicker.Filter = "Writer's Blocks Manuscript (*.wbm)|*.wbm|Microsoft Word (*.doc)|*.doc|Rich Text Format (*.rtf)|*.rtf|Hypertext Markup Language (*.htm)|*.htm|Text Documents (*.txt)|*.txt"
            AppContext.MainFormAccessor.DialogHost().FilePicker.FilterIndex = 1
            AppContext.MainFormAccessor.DialogHost().FilePicker.CheckFileExists = True
            AppContext.MainFormAccessor.DialogHost().FilePicker.ShowReadOnly = False ' False makes the default OK button; True makes a Open as Read Only button
            If AppContext.MainFormAccessor.DialogHost().FilePicker.ShowDialog() <> DialogResult.OK Then
                Exit Sub
            End If

            fileName = AppContext.MainFormAccessor.DialogHost().FilePicker.FileName
        End If

        'treat a file with quotes around the filename ""
        If (Right(fileName, 1) = Chr(34)) And (Left(fileName, 1) = Chr(34)) Then
            fileName = Mid(fileName, 2, Len(fileName) - 2)
        End If
        'Open all types of text file
        If UCase(Right(fileName, 3)) = "WBM" Then
            LoadDocumentFile(fileName, 3)
        ElseIf UCase(Right(fileName, 3)) = "RTF" Then
            LoadDocumentFile(fileName, 5)
        ElseIf UCase(Right(fileName, 3)) = "HTM" Or UCase(Right(fileName, 4)) = "HTML" Then
            LoadDocumentFile(fileName, 4)
        ElseIf UCase(Right(fileName, 3)) = "DOC" Then
            LoadDocumentFile(fileName, 9)
        Else
            LoadDocumentFile(fileName, 1)
        End If

    End Sub

    ''' <summary>
    ''' Refreshes activeForm, activeFormObject and activeControl from the main form. The CType cast
    ''' throws if the active child is not a frmBase, and gives Nothing when no child is active.
    ''' </summary>
    Private Sub Set_UF()
        activeForm = CType(AppContext.MainFormAccessor.MainForm().ActiveMdiChild, WB_4014D.frmBase)

        activeFormObject = activeForm
        activeControl = AppContext.MainFormAccessor.MainForm().MyActiveControl
    End Sub

    Public Sub SaveDocument()
        Dim StrTitle As String
        Set_UF()

        ' An empty name from AskSaveFileName skips the save.
        StrTitle = AskSaveFileName()

        If StrTitle <> "" Then

            SaveDocumentFile(StrTitle)
        End If
    End Sub

    ''' <summary>
    ''' The attribute stops the JIT from optimizing this method.
    ''' </summary>
    <MethodImpl(MethodImplOptions.NoOptimization)>
    Public Sub LoadDocumentFile(ByRef fileName As String, ByRef fileType As Short)

        Dim X As Integer
        Dim CurrTXT As TXTextControl.TextControl
        Dim fileSig As FileSignature

        Dim WelcomeIndex As Object

        Set_UF()

        AppSettings.ShowWaitCursor()

        ' A truthy result means the file is already open in some window, so it is reported and not
        ' loaded again.
        WelcomeIndex = AppSettings.FindOpenWindow(fileName)

        If WelcomeIndex Then
            WB_4014D.ShowMessage.ShowMsgBox(fileName & " is already open", WB_4014D.ShowMsgImage.Alert, "Writer's Blocks")
            AppSettings.RestoreDefaultCursor()

        Else
            AppContext.MainFormAccessor.MainForm().ActiveMdiChild.Cursor = Cursors.WaitCursor
            CurrTXT = CType(CObj(activeForm).TXText1, TXTextControl.TextControl)

            'check WBM format
            If fileType = 3 Then
                ' A file that can't be opened sets Err for the test below. One that can't be read
                ' goes to loadFailed, which tells why it can't be loaded.
                On Error Resume Next
                FileOpen(1, fileName, OpenMode.Binary)

                If Err.Number Then
                    WB_4014D.ShowMessage.ShowMsgBox("Can't open file: " & fileName)
                Else
                    On Error GoTo loadFailed

                    ' The first four bytes are read as the signature Integer; for a manuscript,
                    ' the PageSetup2 record is read straight after it, field by field in
                    ' declaration order.
                    FileGet(1, fileSig)
                    If fileSig.Signature <> SignatureDocument And fileSig.Signature <> SignatureManuscript Then
                        WB_4014D.ShowMessage.ShowMsgBox("Wrong file type: " & fileName)
                    Else
                        If fileSig.Signature = SignatureManuscript Then
                            FileGet(1, CurrentPageSetup)

                            ' The header's margins and page size are applied to the control before
                            ' its content is loaded.
                            CurrTXT.PageMargins.Left = CurrentPageSetup.LeftMargin
                            CurrTXT.PageMargins.Top = CurrentPageSetup.TopMargin
                            CurrTXT.PageMargins.Right = CurrentPageSetup.RightMargin
                            CurrTXT.PageMargins.Bottom = CurrentPageSetup.BottomMargin
                            'set page size
                            CurrTXT.PageSize = New Drawing.Size(CurrentPageSetup.PageWidth, CurrentPageSetup.PageHeight)

                        Else
                            'set page size,margins
                            CurrTXT.PageMargins.Left = 100 'left margin
                            CurrTXT.PageMargins.Top = 100 'top margin
                            CurrTXT.PageMargins.Right = 100 'right margin
                            CurrTXT.PageMargins.Bottom = 100 'bottom margin
                            CurrTXT.PageSize = New Drawing.Size(A4WidthTwips, A4HeightTwips) 'page dimensions
                        End If

                        X = Loc(1)
                        FileClose(1)

                        ' The binary handle is closed before the control loads the same file
                        ' itself.
                        CurrTXT.Load(fileName, TXTextControl.StreamType.All)

                        ' With On Error GoTo loadFailed active, a failing Load jumps to
                        ' loadFailed; on success the file is recorded and control jumps past the
                        ' failure messages.
                        If Err.Number = 0 Then
                            RecordLoadedFile(fileName, CurrTXT)
                            GoTo loadDone
                        End If
' Reached by a read or load error, or by falling through; shows the file name and then the error
' description.
loadFailed:
                        WB_4014D.ShowMessage.ShowMsgBox("Can't load file: " & fileName)
                        WB_4014D.ShowMessage.ShowMsgBox(Err.Description)
                    End If
                End If
                ' Runs on every native-format path except success, which jumps to loadDone.
                FileClose(1)

                AppContext.MainFormAccessor.MainForm().ActiveMdiChild.Cursor = Cursors.Default
                AppSettings.RestoreDefaultCursor()

                ' Exit Sub keeps the native format from also going through the generic load below.
                Exit Sub
            End If

            ' Every other type is loaded with docLoadSettings, which the control fills with the
            ' page size and margins stored in the file.
            CurrTXT.Load(fileName, TXTextControl.StreamType.All, docLoadSettings)

            RecordLoadedFile(fileName, CurrTXT)

            Dim newdoc_width, newDoc_height As Single
            'user margins if word doc margins do not exist
            newdoc_width = 0
            newDoc_height = 0
            newdoc_width = docLoadSettings.PageSize.Width
            newDoc_height = docLoadSettings.PageSize.Height

            ' Only positive values read from the file replace the control's current ones, so a
            ' file without page size or margins keeps the window's settings. Width and height are
            ' checked separately: width 12240 with height 0 changes only the width.
            If (newdoc_width > 0) Then
                CurrTXT.PageSize = New Drawing.Size(CInt(newdoc_width), CurrTXT.PageSize.Height)
            End If
            If (newDoc_height > 0) Then
                CurrTXT.PageSize = New Drawing.Size(CurrTXT.PageSize.Width, CInt(newDoc_height))
            End If


            If (docLoadSettings.PageMargins.Left > 0) Then
                CurrTXT.PageMargins.Left = docLoadSettings.PageMargins.Left
            End If
            If (docLoadSettings.PageMargins.Top > 0) Then
                CurrTXT.PageMargins.Top = docLoadSettings.PageMargins.Top
            End If
            If (docLoadSettings.PageMargins.Right > 0) Then
                CurrTXT.PageMargins.Right = docLoadSettings.PageMargins.Right
            End If
            If (docLoadSettings.PageMargins.Bottom > 0) Then
                CurrTXT.PageMargins.Bottom = docLoadSettings.PageMargins.Bottom

            End If

' Success in the native branch also lands here, so both load paths restore the cursor.
loadDone:
            AppSettings.RestoreDefaultCursor()
        End If

    End Sub

    Public Sub SaveDocumentAs()
        Dim fileName As String

        Set_UF()

        ' A title starting with Untitled marks a window that was never saved, so a name is asked
        ' for; otherwise the title itself is used as the file name.
        If Left(activeForm.Text, 8) = "Untitled" Then 'New file wasn't saved
            fileName = AskSaveFileName()
        Else
            fileName = activeForm.Text
        End If


        If fileName <> "" Then
            SaveDocumentFile(fileName)
        End If

    End Sub

    ''' <summary>
    ''' Read from native files by FileGet in field order: six 4-byte Integers, then a 2-byte Short.
    ''' Changing the fields or their order changes how existing files are read.
    ''' </summary>
    Public Structure PageSetup2
        Dim LeftMargin As Integer 'left margin
        Dim TopMargin As Integer 'top margin
        Dim RightMargin As Integer 'right margin
        Dim BottomMargin As Integer 'bottom margin 
        Dim PageHeight As Integer 'page height
        Dim PageWidth As Integer 'page width
        Dim PageFlags As Short
    End Structure

    Public Structure StoredRecord
        Dim RecordId As Integer
        Dim Margins As MarginBox
    End Structure

    ''' <summary>
    ''' The leading Integer of a native file, compared with SignatureDocument and
    ''' SignatureManuscript.
    ''' </summary>
    Public Structure FileSignature
        Dim Signature As Integer
    End Structure

    Public Structure Offset
        Dim X As Integer
        Dim Y As Integer
    End Structure

    Public Structure MarginBox
        Dim Left As Integer
        Dim Top As Integer
        Dim Right As Integer
        Dim Bottom As Integer
    End Structure

End Module
End Namespace
