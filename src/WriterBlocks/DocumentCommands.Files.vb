Option Strict Off
Option Explicit On

Imports WritersBlocks.State

Namespace WriterBlocks
''' <summary>
''' The file part of the document commands: asking for a name to save under, saving the active
''' window's text, and recording a loaded file on its window.
''' </summary>
Partial Module DocumentCommands

    Private Const DocumentFilter As String = "Writer's Blocks Manuscript (*.wbm)|*.wbm|Microsoft Word (*.doc)|*.doc|Rich Text Format (*.rtf)|*.rtf|Hypertext Markup Language (*.htm)|*.htm|Text Documents (*.txt)|*.txt"

    ''' <summary>
    ''' Asks for the name to save the document under; "" when the dialog is cancelled.
    ''' </summary>
    Public Function AskSaveFileName() As String
        Using dlg As New SaveFileDialog
            dlg.Title = "Save As"
            dlg.Filter = DocumentFilter
            dlg.FilterIndex = 3
            dlg.OverwritePrompt = True
            If dlg.ShowDialog() = DialogResult.OK Then Return dlg.FileName
        End Using
        Return ""
    End Function

    ''' <summary>
    ''' Saves the active window's manuscript text to fileName in the format its extension names
    ''' (WBM: the signature 23 and the page setup record, then the text) and makes the name the
    ''' window's title and the last document's name.
    ''' </summary>
    Public Sub SaveDocumentFile(ByRef fileName As Object)
        Dim name As String = CStr(fileName)
        Dim CurrTXT As TXTextControl.TextControl = CType(CObj(activeForm).TXText1, TXTextControl.TextControl)
        Dim ext As String = UCase(IO.Path.GetExtension(name))

        Select Case ext
            Case ".WBM"
                Dim fileSig As FileSignature
                Dim textPath As String = IO.Path.GetTempFileName()
                fileSig.Signature = SignatureManuscript
                SavePageSetup(CurrTXT)
                CurrTXT.Save(textPath, TXTextControl.StreamType.RichTextFormat)
                If IO.File.Exists(name) Then IO.File.Delete(name)
                FileOpen(1, name, OpenMode.Binary)
                FilePut(1, fileSig)
                FilePut(1, CurrentPageSetup)
                FileClose(1)
                My.Computer.FileSystem.WriteAllBytes(name, IO.File.ReadAllBytes(textPath), True)
                IO.File.Delete(textPath)
            Case ".RTF"
                CurrTXT.Save(name, TXTextControl.StreamType.RichTextFormat)
            Case ".HTM", ".HTML"
                CurrTXT.Save(name, TXTextControl.StreamType.HTMLFormat)
            Case ".DOC"
                CurrTXT.Save(name, TXTextControl.StreamType.MSWord)
            Case Else
                CurrTXT.Save(name, TXTextControl.StreamType.PlainText)
        End Select

        activeForm.Text = name
        LastFilePath = name
        AppContext.MainFormAccessor.MainForm().set_LastBlockName(name)
    End Sub

    ''' <summary>
    ''' Records a loaded file: the window that holds the text control takes its name as title, the
    ''' name is the last document's name and goes first in the recent files.
    ''' </summary>
    Public Sub RecordLoadedFile(ByVal fileName As String, ByVal textControl As TXTextControl.TextControl)
        textControl.FindForm().Text = fileName
        LastFilePath = fileName
        AppContext.MainFormAccessor.MainForm().set_LastBlockName(fileName)

        Dim recent As New List(Of String)
        If AppSettings.RecentFileNames IsNot Nothing Then recent.AddRange(AppSettings.RecentFileNames)
        recent.RemoveAll(Function(f) String.Equals(f, fileName, StringComparison.OrdinalIgnoreCase))
        recent.Insert(0, fileName)
        If recent.Count > AppSettings.MaxRecentFiles Then recent.RemoveRange(AppSettings.MaxRecentFiles, recent.Count - AppSettings.MaxRecentFiles)
        AppSettings.RecentFileNames = recent.ToArray()
        AppSettings.IsRecentListChanged = True
    End Sub

End Module
End Namespace
