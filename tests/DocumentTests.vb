Option Strict Off
Option Explicit On

Imports WriterBlocks
Imports WritersBlocks.State

''' <summary>
''' Document commands (D1-D8) on the blocks window the program opens at its start.
''' </summary>
Public Class DocumentTests

    ''' <summary>
    ''' Starts the program (shows the main window, which opens its blocks window), makes that blocks
    ''' window the active one and returns it.
    ''' </summary>
    Private Shared Function BlocksWindow() As WB_4014D.frmBlocksNew
        ' Reads the main window through the accessor and shows it only when it is still hidden, so
        ' every test in the class works on the same running instance instead of opening another
        ' one.
        Dim main = AppContext.MainFormAccessor.MainForm()
        If Not main.Visible Then main.Show()
        ' DoEvents lets the show and the creation of the MDI child be processed before the blocks
        ' window is activated; without it the child may not exist yet.
        Application.DoEvents()
        ' Activates the blocks window in the slot BlockWindowIndex points at, so that
        ' GetBlocksForm returns the window the document commands act on.
        AppSettings.mdiChildBlocks(AppSettings.BlockWindowIndex).Activate()
        Application.DoEvents()
        Return AppContext.MainFormAccessor.GetBlocksForm()
    End Function

    ''' <summary>
    ''' Runs action and answers every modal dialog it opens with result; returns the dialogs' texts.
    ''' </summary>
    Private Shared Function Answering(ByVal result As DialogResult, ByVal action As Action) As String
        ' Collects the texts of every dialog answered, in the order they were met; it stays empty
        ' when the action opens none, which the tests use to assert that no dialog appeared.
        Dim seen As String = ""
        ' A Windows Forms timer ticks only while messages are pumped, and a modal dialog's own
        ' message loop does that while action is blocked inside ShowDialog, so every 200 ms the
        ' handler gets a chance to answer it.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   ' Copies OpenForms into a list first, because answering a form
                                   ' closes it and would change the collection while it is being
                                   ' walked.
                                   For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form))
                                       If f.Modal Then
                                           seen &= Texts(f)
                                           ' Setting DialogResult on a modal form closes it, and
                                           ' ShowDialog returns this value to the code under test.
                                           f.DialogResult = result
                                       End If
                                   Next
                               End Sub
        timer.Start()
        action()
        ' Stopped straight after the action returns, so the timer cannot answer dialogs opened
        ' later by other tests.
        timer.Stop()
        Return seen
    End Function

    Private Shared Function Texts(ByVal c As Control) As String
        ' The function's own name is its return variable: each control adds its Text and a "|",
        ' then the texts of its children depth first, so a form titled "A" holding one label "B"
        ' gives "A|B|".
        Texts = c.Text & "|"
        For Each child As Control In c.Controls
            ' With an argument, Texts(child) is a recursive call, not a use of the return
            ' variable.
            Texts &= Texts(child)
        Next
    End Function

    Private Shared Function TempFile(ByVal ext As String) As String
        ' The "N" format gives the GUID's 32 hex digits without dashes, so each call names a new
        ' file in the temp folder and tests never share a file.
        Return IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ext)
    End Function

    ''' <summary>
    ''' Writes a WBM file: the signature, for 23 a page setup record, then RTF text.
    ''' </summary>
    Private Shared Function WbmFile(ByVal signature As Integer, ByVal setup As DocumentCommands.PageSetup2) As String
        Dim path As String = TempFile(".wbm")
        Dim sig As DocumentCommands.FileSignature
        sig.Signature = signature
        Dim n As Integer = FreeFile()
        ' In Binary mode FilePut writes each structure's fields one after another from the start
        ' of the file.
        FileOpen(n, path, OpenMode.Binary)
        FilePut(n, sig)
        ' Only signature 23 carries a page setup record; any other signature is followed directly
        ' by the text, which the signature 20 and signature 7 tests rely on.
        If signature = 23 Then FilePut(n, setup)
        FileClose(n)
        ' The append flag of True puts the RTF text after the binary records instead of
        ' overwriting them.
        My.Computer.FileSystem.WriteAllText(path, "{\rtf1\ansi manuscript text\par}", True)
        Return path
    End Function

    ''' <summary>
    ''' Chooses an item of the main window's File menu.
    ''' </summary>
    Private Shared Sub FileCommand(ByVal key As String)
        Dim file = CType(CType(AppContext.MainFormAccessor.MainForm().Controls("id_MenuBar"), ToolStrip).Items("id_File"), ToolStripDropDownButton)
        ' The drop-down is opened before the item is clicked, so the click goes through the same
        ' path as a user's.
        file.ShowDropDown()
        file.DropDownItems(key).PerformClick()
    End Sub

    <Fact>
    Public Sub D1_CutCopyPasteAndSelectAllWorkOnTheManuscriptText()
        Dim tx = BlocksWindow().TXText1
        tx.Text = "Hello world"
        ' Selects the six characters "Hello " with the space, so cutting them leaves "world".
        tx.Selection.Start = 0 : tx.Selection.Length = 6
        DocumentCommands.CutSelection()
        Assert.Equal("world", tx.Text)
        ' Start 5 puts the caret at the end of "world", so pasting the cut text gives "worldHello
        ' ".
        tx.Selection.Start = 5 : tx.Selection.Length = 0
        DocumentCommands.PasteSelection()
        Assert.Equal("worldHello ", tx.Text)
        tx.Selection.Start = 0 : tx.Selection.Length = 5
        DocumentCommands.CopySelection()
        ' The copied "world" is pasted at position 0, which gives "worldworldHello ", 16
        ' characters.
        tx.Selection.Start = 0 : tx.Selection.Length = 0
        DocumentCommands.PasteClipboardText()
        Assert.Equal("worldworldHello ", tx.Text)
        ' ResetSelectionPointer is expected to put the start at 0 and select the whole
        ' 16-character text.
        DocumentCommands.ResetSelectionPointer()
        Assert.Equal(0, tx.Selection.Start)
        Assert.Equal("worldworldHello ", tx.Selection.Text)
    End Sub

    <Fact>
    Public Sub D2_ReplaceOpensOnlyInTheTextViews()
        Dim w = BlocksWindow()
        w.ShowView(1)
        ' In view 1 no dialog opens (empty text); in view 3 the Replace dialog opens and sets
        ' ReplaceDialogOpened.
        Assert.Equal("", Answering(DialogResult.Cancel, Sub() DocumentCommands.ApplyReplaceForMode(1)))
        w.ShowView(3)
        ' The flag is cleared first, so the assertion below proves that this call set it.
        AppContext.MainFormAccessor.MainForm().ReplaceDialogOpened = False
        Assert.NotEqual("", Answering(DialogResult.Cancel, Sub() DocumentCommands.ApplyReplaceForMode(3)))
        Assert.True(AppContext.MainFormAccessor.MainForm().ReplaceDialogOpened)
        w.ShowView(1)
    End Sub

    <Fact>
    Public Sub D3_NewDocumentWindowIsAnUntitledMdiChild()
        BlocksWindow()
        DocumentCommands.OpenNewDocumentWindow()
        ' The new window takes the last slot of UntitledWindows; its title is "Untitled:" and the
        ' slot number, and its Tag is the slot.
        Dim slot As Integer = UBound(AppSettings.UntitledWindows)
        Dim w = AppSettings.UntitledWindows(slot)
        Assert.Equal("Untitled:" & slot, w.Text)
        Assert.Equal(slot, CInt(w.Tag))
        Assert.True(w.Visible)
        Assert.Same(AppContext.MainFormAccessor.MainForm(), w.MdiParent)
        w.Text5.Text = "closed document"
        w.Close()
        ' Closing the window marks its slot free in ToggleStateList.
        Assert.True(AppSettings.ToggleStateList(slot).IsFreeSlot)
        DocumentCommands.OpenNewDocumentWindow()
        Dim reopened = AppSettings.UntitledWindows(slot)
        ' Reusing the freed slot creates a new form with an empty Text5, not the closed one
        ' holding "closed document".
        Assert.NotSame(w, reopened)
        Assert.Equal("", reopened.Text5.Text)
        Assert.True(reopened.Visible)
        reopened.Close()
    End Sub

    <Fact>
    Public Sub FindFreeWindowSlot_ReusesAFreedSlotElseGrowsBothArrays()
        BlocksWindow()
        ' With no free slot, FindFreeWindowSlot grows UntitledWindows and ToggleStateList together
        ' and returns the new upper bound.
        Dim slot As Short = DocumentCommands.FindFreeWindowSlot()
        Assert.Equal(CInt(slot), UBound(AppSettings.UntitledWindows))
        Assert.Equal(CInt(slot), UBound(AppSettings.ToggleStateList))
        AppSettings.ToggleStateList(slot).IsFreeSlot = True
        AppSettings.ToggleStateList(slot).NeedsClosing = True
        ' A slot flagged free is handed out again and both of its flags are cleared; the next call
        ' finds no free slot and grows to slot + 1.
        Assert.Equal(slot, DocumentCommands.FindFreeWindowSlot())
        Assert.False(AppSettings.ToggleStateList(slot).IsFreeSlot Or AppSettings.ToggleStateList(slot).NeedsClosing)
        Assert.Equal(slot + 1, DocumentCommands.FindFreeWindowSlot())
    End Sub

    <Fact>
    Public Sub D4_ColoursAreChosenOnlyInTheManuscriptView()
        Dim w = BlocksWindow()
        w.ShowView(1)
        Assert.Equal("", Answering(DialogResult.OK, Sub() DocumentCommands.ChooseColor(1)))
        w.ShowView(3)
        w.TXText1.Text = "colour"
        w.TXText1.Selection.Start = 0 : w.TXText1.Selection.Length = 6
        ' Answering OK must leave the selection red, and the later page call must leave the yellow
        ' background, so each entry works on its own colour.
        w.TXText1.Selection.ForeColor = Color.Red
        Assert.NotEqual("", Answering(DialogResult.OK, Sub() DocumentCommands.ChooseColor(1)))
        Assert.Equal(Color.Red.ToArgb(), w.TXText1.Selection.ForeColor.ToArgb())
        w.TXText1.BackColor = Color.Yellow
        Answering(DialogResult.OK, Sub() DocumentCommands.ChooseColor(3))
        Assert.Equal(Color.Yellow.ToArgb(), w.TXText1.BackColor.ToArgb())
        w.ShowView(1)
    End Sub

    <Fact>
    Public Sub D5_PageSetupRecordAndMeasurementText()
        Dim tx = BlocksWindow().TXText1
        ' Values are in twips at 1440 to the inch: 720 is half an inch, and the 12240 by 15840
        ' page is 8.5 by 11 inches.
        tx.PageMargins.Left = 720 : tx.PageMargins.Top = 360 : tx.PageMargins.Right = 540 : tx.PageMargins.Bottom = 180
        tx.PageSize = New Size(12240, 15840)
        DocumentCommands.SavePageSetup(tx)
        Dim r = DocumentCommands.CurrentPageSetup
        ' The record's fields are compared in the order left, top, right, bottom, width, height.
        Assert.Equal({720, 360, 540, 180, 12240, 15840}, {r.LeftMargin, r.TopMargin, r.RightMargin, r.BottomMargin, r.PageWidth, r.PageHeight})
        Assert.Equal(New Size(12240, 15840), tx.PageSize)
    End Sub

    <Fact>
    Public Sub FormatMeasurement_InchesCentimetresOrNothing()
        DocumentCommands.MeasureUnit = 1
        ' 2880 twips divided by 1440 per inch is 2.00 inches; at 567 twips to the centimetre, 1134
        ' is 2.00 cm; unit 0 gives Nothing.
        Assert.Equal("2.00", DocumentCommands.FormatMeasurement(2880))
        DocumentCommands.MeasureUnit = 2
        Assert.Equal("2.00", DocumentCommands.FormatMeasurement(1134))
        DocumentCommands.MeasureUnit = 0
        Assert.Null(DocumentCommands.FormatMeasurement(1134))
    End Sub

    <Fact>
    Public Sub D6_RulerStatusBarAndToolbarToggle()
        Dim w = BlocksWindow()
        w.ShowView(3)
        DocumentCommands.ToggleRuler(w)
        Assert.False(w.TXRuler1.Visible)
        Assert.Equal(w.ClientRectangle.Height, w.TXText1.Height)
        DocumentCommands.ToggleRuler(w)
        Assert.Equal(w.ClientRectangle.Height - w.TXRuler1.Height, w.TXText1.Height)
        DocumentCommands.ToggleStatusBar(w)
        Assert.False(w.TXStatusBar1.Visible)
        Dim toolbar As Control = AppContext.MainFormAccessor.MainForm().Controls.Item("picToolbar")
        Dim shown As Boolean = toolbar.Visible
        DocumentCommands.ToggleToolbar(w)
        Assert.Equal(Not shown, toolbar.Visible)
        Assert.Equal(toolbar.Visible, w.mnuView_Toolbar.Checked)
        DocumentCommands.ToggleToolbar(w)
        w.ShowView(1)
    End Sub

    <Fact>
    Public Sub D7_ImportOpensWbmRtfAndTextFilesAndRefusesAnOpenOne()
        Dim w = BlocksWindow()
        ' A 20160-twip height is 14 inches, so the page size read back proves the record was used
        ' and not a default.
        Dim setup As New DocumentCommands.PageSetup2 With {.LeftMargin = 500, .TopMargin = 600, .RightMargin = 700, .BottomMargin = 800, .PageWidth = 12240, .PageHeight = 20160}
        DocumentCommands.PromptImportFile(WbmFile(23, setup))
        Assert.Equal(New Size(12240, 20160), w.TXText1.PageSize)
        Assert.Equal({500, 600, 700, 800}, {w.TXText1.PageMargins.Left, w.TXText1.PageMargins.Top, w.TXText1.PageMargins.Right, w.TXText1.PageMargins.Bottom})
        Assert.Contains("manuscript text", w.TXText1.Text)

        Dim rtf As String = TempFile(".rtf")
        IO.File.WriteAllText(rtf, "{\rtf1\ansi Rich \b text\b0\par}")
        ' The path is wrapped in double quotes; since the window title must equal the bare path,
        ' the import is expected to strip them.
        DocumentCommands.PromptImportFile(Chr(34) & rtf & Chr(34))
        Assert.Contains("Rich text", w.TXText1.Text)
        Assert.Equal(rtf, w.Text)
        Assert.Equal(rtf, AppSettings.RecentFileNames(0))
        ' A second import of the path the window already shows is refused with a message, and
        ' nothing is loaded.
        Assert.Contains("is already open", Answering(DialogResult.OK, Sub() DocumentCommands.PromptImportFile(rtf)))

        Dim txt As String = TempFile(".txt")
        IO.File.WriteAllText(txt, "plain words")
        DocumentCommands.PromptImportFile(txt)
        ' TrimEnd allows for a line break the control may add after plain text.
        Assert.Equal("plain words", w.TXText1.Text.TrimEnd())
    End Sub

    <Fact>
    Public Sub WbmSignature20GivesA4AndWrongSignatureIsRefused()
        Dim w = BlocksWindow()
        ' Signature 20 carries no record, yet it must give a 11906 by 16837 twip page with
        ' 100-twip margins.
        DocumentCommands.PromptImportFile(WbmFile(20, Nothing))
        Assert.Equal(New Size(11906, 16837), w.TXText1.PageSize)
        Assert.Equal(100, w.TXText1.PageMargins.Left)
        Assert.Equal(100, w.TXText1.PageMargins.Bottom)
        Dim before As String = w.TXText1.Text
        ' Signature 7 is refused with "Wrong file type" and leaves the manuscript text as it was.
        Assert.Contains("Wrong file type", Answering(DialogResult.OK, Sub() DocumentCommands.PromptImportFile(WbmFile(7, Nothing))))
        Assert.Equal(before, w.TXText1.Text)
    End Sub

    <Fact>
    Public Sub D8_SaveAsWritesTheTextUnderTheWindowsNameAndAsksForAnUntitledOne()
        Dim w = BlocksWindow()
        Dim path As String = TempFile(".txt")
        w.TXText1.Text = "saved words"
        w.Text = path
        ' A window titled with a path is saved there without a dialog; an "Untitled:" title makes
        ' Save As ask, and cancelling keeps the title.
        DocumentCommands.SaveDocumentAs()
        Assert.Equal("saved words", IO.File.ReadAllText(path).TrimEnd())
        w.Text = "Untitled:0"
        Assert.NotEqual("", Answering(DialogResult.Cancel, Sub() DocumentCommands.SaveDocumentAs()))
        Assert.Equal("Untitled:0", w.Text)
    End Sub

    <Fact>
    Public Sub SaveAs_WbmKeepsThePageSetupThatOpenReadsBack()
        Dim w = BlocksWindow()
        w.TXText1.Text = "round trip"
        w.TXText1.PageMargins.Left = 300
        Dim wbm As String = TempFile(".wbm")
        ' The .wbm extension makes the save write the page setup ahead of the text, which the
        ' import below reads back.
        w.Text = wbm
        DocumentCommands.SaveDocumentAs()
        ' Retitling the window keeps the import from being refused as a file that is already open.
        w.Text = "Untitled:0"
        w.TXText1.Text = "" : w.TXText1.PageMargins.Left = 0
        DocumentCommands.PromptImportFile(wbm)
        Assert.Equal("round trip", w.TXText1.Text.TrimEnd())
        Assert.Equal(300, w.TXText1.PageMargins.Left)
    End Sub

    <Fact>
    Public Sub FileOpenCancelledLeavesTheWindowAsItWas()
        Dim w = BlocksWindow()
        w.ShowView(1)
        Dim title As String = w.Text
        ' The Open command shows a dialog whose texts include "Import"; cancelling it leaves the
        ' title and ModeBOS 1 untouched.
        Assert.Contains("Import", Answering(DialogResult.Cancel, Sub() FileCommand("id_FileOpen")))
        Assert.Equal(title, w.Text)
        Assert.Equal(1, w.ModeBOS)
    End Sub

    <Fact>
    Public Sub DamagedWbmGivesTheLoadMessageAndLeavesFile1Closed()
        Dim w = BlocksWindow()
        Dim damaged As String = WbmFile(23, New DocumentCommands.PageSetup2 With {.LeftMargin = 500, .TopMargin = 600})
        ' Cutting the file to its first 12 bytes leaves the page setup record incomplete, so
        ' loading fails.
        IO.File.WriteAllBytes(damaged, IO.File.ReadAllBytes(damaged).Take(12).ToArray())
        Assert.Contains("Can't load file: " & damaged, Answering(DialogResult.OK, Sub() DocumentCommands.PromptImportFile(damaged)))
        Assert.NotEqual(damaged, w.Text)
        ' The next import succeeding and naming the window shows that the failed load left nothing
        ' in the way of a new one.
        Dim good As String = WbmFile(20, Nothing)
        DocumentCommands.PromptImportFile(good)
        Assert.Equal(good, w.Text)
    End Sub

    <Fact>
    Public Sub LoadedWbmNamesItsWindow_ReopenIsRefused_SaveWritesIt()
        Dim w = BlocksWindow()
        Dim wbm As String = WbmFile(20, Nothing)
        DocumentCommands.PromptImportFile(wbm)
        Assert.Equal(wbm, w.Text)
        ' Loading a WBM also records its path as the main window's last block name.
        Assert.Equal(wbm, AppContext.MainFormAccessor.MainForm().get_LastBlockName())
        Assert.Contains("is already open", Answering(DialogResult.OK, Sub() DocumentCommands.PromptImportFile(wbm)))
        w.TXText1.Text = "saved again"
        ' ID_Save on a window named after a file writes it without any dialog.
        Assert.Equal("", Answering(DialogResult.Cancel, Sub() FileCommand("ID_Save")))
        Assert.Contains("saved again", IO.File.ReadAllText(wbm))
    End Sub

    <Fact>
    Public Sub FileSaveAsAlwaysAsks_SaveWritesANamedWindowWithoutAsking()
        Dim w = BlocksWindow()
        Dim path As String = TempFile(".txt")
        w.TXText1.Text = "named"
        w.Text = path
        ' Save As asks even for a named window, and cancelling writes no file; only Save writes it
        ' without asking.
        Assert.Contains("Save As", Answering(DialogResult.Cancel, Sub() FileCommand("id_FileSaveAs")))
        Assert.False(IO.File.Exists(path))
        Assert.Equal("", Answering(DialogResult.Cancel, Sub() FileCommand("ID_Save")))
        Assert.Equal("named", IO.File.ReadAllText(path).TrimEnd())
    End Sub

End Class
