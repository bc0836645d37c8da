' Ties a toolbar, a printer object and the active blocks window together for editing blocks.
' Printer setup reads values from ConfigState.BlockMetadata for the current
' AppSettings.BlockWindowIndex. It fits the page to the chosen orientation and stores the usable
' height and width back in ConfigState, then may open a print preview on ActiveBlocksForm.
' Alignment formatting writes CurrentAlignment into the active rich text control or into each
' Text3 box whose CellValues row is switched on, and raises the Setting_Block_Font flag on
' ActiveBlocksForm while it runs. Under Option Compare Text, string equality and Select Case
' matching in this file ignore case, so "ON" or "text3" also match.
Option Compare Text

Imports Microsoft.Win32
Imports TXTextControl
Imports Keyoti.RapidSpell
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports IDEALSoftware.VpeProfessional
Imports WritersBlocks.State
Imports ApiState

Namespace PageViewer
Partial Class BlockEditorForm
    Inherits WB_4014D.frmBase

    Friend WithEvents cmdBStageOpenSampleFiles As Infragistics.Win.Misc.UltraButton
    Public SavedEditText As String
    Private _allowEdits As Boolean
    Private _lastBlockName As String
    Public DocumentPath As String
    Public TemplateName As String
    Public BlockFilePath As String
    Private IsModified As Boolean
    Private IsSelectionActive As Boolean
    Private IsFormattingEnabled As Boolean
    Private IsToolbarLocked As Boolean
    ''' <summary>
    ''' The active blocks window, the one the main window's commands act on.
    ''' </summary>
    Private ActiveBlocksForm As WB_4014D.frmBase
    Private ZoomKeyPressed As Boolean
    Public _pageNumber As Short
    Public _printState As Short
    Public CurrentAlignment As System.Windows.Forms.HorizontalAlignment
    Public UseLegacyRendering As Boolean
    ''' <summary>
    ''' Divisor that shifts a value right by one byte: &amp;H3400 \ 256 gives &amp;H34 in
    ''' GetGreenComponent.
    ''' </summary>
    Private Const ByteValueRange As Integer = 256
    Public IsDirty As Boolean
    ''' <summary>
    ''' Held at class level, so every BlockEditorForm instance uses one engine; it stays Nothing
    ''' until GetThesaurusEngine first runs.
    ''' </summary>
    Private Shared _thesaurusEngine As Keyoti.Thesaurus.Model.ThesaurusEngine

    ''' <summary>
    ''' Creates the engine on the first call and returns that same object on every later call.
    ''' </summary>
    Public Shared Function GetThesaurusEngine() As Keyoti.Thesaurus.Model.ThesaurusEngine
        If (_thesaurusEngine Is Nothing) Then
            _thesaurusEngine = New Keyoti.Thesaurus.Model.ThesaurusEngine

        End If

        Return _thesaurusEngine

    End Function

    ''' <summary>
    ''' Each get_/set_ pair below reads or writes its field as is, with no checks or side effects;
    ''' several of these fields are also Public and can be set directly.
    ''' </summary>
    Public Function get_DocumentPath() As String
        Return DocumentPath
    End Function
    Public Sub set_DocumentPath(ByVal Value As String)
        Me.DocumentPath = Value
    End Sub
    Public Function get_TemplateName() As String
        Return TemplateName
    End Function
    Public Sub set_TemplateName(ByVal Value As String)
        Me.TemplateName = Value
    End Sub
    Public Function get_BlockFilePath() As String
        Return BlockFilePath
    End Function
    Public Sub set_BlockFilePath(ByVal Value As String)
        Me.BlockFilePath = Value
    End Sub
    Public Function get_LastBlockName() As String
        Return _lastBlockName
    End Function
    Public Sub set_LastBlockName(ByVal Value As String)
        Me._lastBlockName = Value
    End Sub
    Public Function get_AllowEdits() As Boolean
        Return _allowEdits
    End Function
    Public Sub set_AllowEdits(ByVal Value As Boolean)
        Me._allowEdits = Value
    End Sub
    Public Function get_IsModified() As Boolean
        Return IsModified
    End Function
    Public Sub set_IsModified(ByVal Value As Boolean)
        Me.IsModified = Value
    End Sub
    Public Function get_IsSelectionActive() As Boolean
        Return IsSelectionActive
    End Function
    Public Sub set_IsSelectionActive(ByVal Value As Boolean)
        Me.IsSelectionActive = Value
    End Sub
    Public Function get_IsFormattingEnabled() As Boolean
        Return IsFormattingEnabled
    End Function
    Public Sub set_IsFormattingEnabled(ByVal Value As Boolean)
        Me.IsFormattingEnabled = Value
    End Sub
    Public Function get_IsToolbarLocked() As Boolean
        Return IsToolbarLocked
    End Function
    Public Sub set_IsToolbarLocked(ByVal Value As Boolean)
        Me.IsToolbarLocked = Value
    End Sub

    ''' <summary>
    ''' InitializeForm runs before the resets below, so SavedEditText, ZoomKeyPressed and IsDirty
    ''' start as an empty string, False and False whatever it assigned.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        InitializeForm(Me)

        SavedEditText = ""
        ZoomKeyPressed = False
        IsDirty = False

        MyZorder()


    End Sub

    ''' <summary>
    ''' The osVersionInfo result is compared case-insensitively with one fixed string. A match
    ''' clears UseLegacyRendering and returns True, and any other value sets it and returns False.
    ''' The flag is set on the form MainFormAccessor returns, which need not be this instance.
    ''' </summary>
    Public Function runningOnVistaOr2008Server() As Boolean
        If osVersionInfo() = "Vista/Win2008Server" Then
            AppContext.MainFormAccessor.GetBlockEditorForm().UseLegacyRendering = False
            Return True
        Else
            AppContext.MainFormAccessor.GetBlockEditorForm().UseLegacyRendering = True


            Return False

        End If

    End Function
    Private Sub RestoreToolbarLayout()


        ' Dir returns an empty string when nothing matches, so a missing toolbar file goes
        ' straight to HandleMissingBlocks.
        If Dir(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments) & _
          "\Writer's Blocks\wblocks.atb") <> "" Then
            Dim ver As DateTime = FileDateTime(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments) & _
                                        "\Writer's Blocks\wblocks.atb")
            ' Only the day of the month of today and of the file's timestamp are compared. When
            ' they are equal the current toolbar layout is saved as XML to wBlocks.xml, and
            ' otherwise HandleMissingBlocks runs.
            If Not (DateAndTime.Day(Today) = DateAndTime.Day(ver)) Then
                HandleMissingBlocks()
            Else
                Me.SSActiveToolBars1New.SaveAsXml(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments) & _
                                       "\Writer's Blocks\wBlocks.xml", True)
                OnBlocksSaved()
            End If
        Else
            HandleMissingBlocks()
        End If


        ' Whichever branch ran, id_DisplayZoom and id_StyleTX end hidden and ID_Zoom and ID_Style
        ' end shown.
        Me.SSActiveToolBars1New.Tools("id_DisplayZoom").SharedProps.Visible = False
        Me.SSActiveToolBars1New.Tools("ID_Zoom").SharedProps.Visible = True
        Me.SSActiveToolBars1New.Tools("id_StyleTX").SharedProps.Visible = False
        Me.SSActiveToolBars1New.Tools("ID_Style").SharedProps.Visible = True



    End Sub
#Region "Printing options"

    Public Sub ConfigurePrinter()

        TrackActiveBlocksForm()

        ' The document is opened only if it is not already open; the cancel path and the normal
        ' path both call CloseDoc, so it is closed when this returns.
        If Me.VpePrinter.IsOpen() = False Then
            Me.VpePrinter.OpenDoc()
            Me.VpePrinter.GridVisible = False
        End If

        Me.VpePrinter.PrintOptions = CType(16, PrintOptions)

        Dim Cancel As Short
        Cancel = Me.VpePrinter.SetupPrinter(ConfigState.PrinterSetupFileName, 0)
        ' A cancelled printer dialog keeps the page sizes as they were and opens no preview.
        If Cancel <> 0 Then
            Me.VpePrinter.CloseDoc()
            Exit Sub
        End If
        ' The device page size is taken first, then swapped if its shape disagrees with the
        ' orientation: for Portrait with width 2970 and height 2100, the two are exchanged to 2100
        ' by 2970, and Landscape swaps the other way.
        Me.VpePrinter.PageOrientation = CType(ConfigState.BlockMetadata(12, AppSettings.BlockWindowIndex), PageOrientation)
        Me.VpePrinter.PageWidth = Me.VpePrinter.DevPhysPageWidth
        Me.VpePrinter.PageHeight = Me.VpePrinter.DevPhysPageHeight
        If Me.VpePrinter.PageOrientation = PageOrientation.Portrait Then
            If Me.VpePrinter.PageWidth > Me.VpePrinter.PageHeight Then
                Me.VpePrinter.PageWidth = Me.VpePrinter.DevPhysPageHeight
                Me.VpePrinter.PageHeight = Me.VpePrinter.DevPhysPageWidth
            End If
        Else
            If Me.VpePrinter.PageWidth < Me.VpePrinter.PageHeight Then
                Me.VpePrinter.PageWidth = Me.VpePrinter.DevPhysPageHeight
                Me.VpePrinter.PageHeight = Me.VpePrinter.DevPhysPageWidth
            End If
        End If
        ' Two BlockMetadata values are each scaled by 25.4 and taken from the page size: height
        ' 2970 with values 1 and 1.5 gives 2970 - 25.4 - 38.1 = 2906.5 in cdlgHeight, and
        ' ExportDpi gets the same from the width using indexes 2 and 3.
        ConfigState.cdlgHeight = Me.VpePrinter.PageHeight - (ConfigState.BlockMetadata(0, AppSettings.BlockWindowIndex) * 25.4) - (ConfigState.BlockMetadata(1, AppSettings.BlockWindowIndex) * 25.4)
        ConfigState.ExportDpi = Me.VpePrinter.PageWidth - (ConfigState.BlockMetadata(2, AppSettings.BlockWindowIndex) * 25.4) - (ConfigState.BlockMetadata(3, AppSettings.BlockWindowIndex) * 25.4)
        Me.VpePrinter.CloseDoc()
        ' The preview opens only when _printState is 1 and the dialog was not cancelled.
        If _printState = 1 Then
            ActiveBlocksForm.menuFPrintPreview_()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Setting_Block_Font on ActiveBlocksForm is 1 while this runs and is set back to 0 at the end,
    ''' and the wait cursor shows until then.
    ''' </summary>
    Public Sub ApplyBlockFormatting()

        TrackActiveBlocksForm()

        ActiveBlocksForm.Setting_Block_Font = 1
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Set block display font options for the current block/header section
        If ActiveBlocksForm.T = 0 Or ActiveBlocksForm.ModeBOS <> 1 Then
            If TypeOf ActiveBlocksForm.MyActiveControl Is System.Windows.Forms.RichTextBox Then

                ' With BlockStyleIndex 3 or more, the blocks form from MainFormAccessor is used
                ' and checked for a RichTextBox. Below 3, ActiveMdiChild is cast straight to
                ' frmBlocksNew and its control to RichTextBox, so both must hold there.
                If Not (AppSettings.BlockStyleIndex < 3) Then
                    If TypeOf AppContext.MainFormAccessor.GetBlocksForm().MyActiveControl Is System.Windows.Forms.RichTextBox Then
                        CType(AppContext.MainFormAccessor.GetBlocksForm().MyActiveControl, RichTextBox).SelectionAlignment = CurrentAlignment
                    End If
                Else
                    CType(CType(ActiveMdiChild, WB_4014D.frmBlocksNew).MyActiveControl, RichTextBox).SelectionAlignment = CurrentAlignment
                End If
                ActiveBlocksForm.SyncPanelWithBlockContents_Forotherforms()
            End If
        Else
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            ActiveBlocksForm.CopySelectDat()
            ' A row is acted on only when column 2 reads "on" in any case, and column 1 gives the
            ' index of the Text3 box whose alignment is set.
            For n As Integer = 1 To ActiveBlocksForm.T
                If ConfigState.CellValues(2, n) = "on" Then
                    ' The type and name tests look at ActiveBlocksForm's active control, not at
                    ' the Text3 box being changed, so the loop changes nothing unless that control
                    ' is a text box named Text3 or UserLabel.
                    If TypeOf ActiveBlocksForm.MyActiveControl Is TextBox Or TypeOf ActiveBlocksForm.MyActiveControl Is RichTextBox Then
                        Select Case ActiveBlocksForm.MyActiveControl.Name
                            Case "Text3", "UserLabel"
                                ' This selects all the text, sets the chosen alignment, then
                                ' collapses the selection, so the caret ends at the start with
                                ' nothing selected.
                                ActiveBlocksForm.Text3(ConfigState.CellValues(1, n)).SelectionStart = 0
                                ActiveBlocksForm.Text3(ConfigState.CellValues(1, n)).SelectionLength = (Len(ActiveBlocksForm.Text3(ConfigState.CellValues(1, n)).Text))
                                ActiveBlocksForm.Text3(ConfigState.CellValues(1, n)).SelectionAlignment = CurrentAlignment
                                ActiveBlocksForm.Text3(ConfigState.CellValues(1, n)).SelectionLength = 0
                        End Select
                    End If
                End If
            Next n
            Me.Cursor = System.Windows.Forms.Cursors.Default

        End If
        ' ActiveBlocksForm.Tag must convert with CInt to an index into ToggleStateList; that entry
        ' is marked as having its font set and as changed.
        AppSettings.ToggleStateList(CInt(ActiveBlocksForm.Tag)).IsFontSet = True
        AppSettings.ToggleStateList(CInt(ActiveBlocksForm.Tag)).IsChanged = True
        ActiveBlocksForm.MyActiveControl.Focus()
        Me.Cursor = System.Windows.Forms.Cursors.Default
        ActiveBlocksForm.Setting_Block_Font = 0
    End Sub

    Public Sub InitializeDefaults()

    End Sub

    Public Sub UpdateSelectionState(ByRef oButton As Object, ByRef sText As String)
    End Sub

    Public Sub RefreshDocumentView(ByRef oButton As Object, ByRef sText As String)



    End Sub
    Public Sub SyncToolbarState(ByRef oButton As Object, ByRef sText As String)

    End Sub
    Public Sub ResetPageNumber()
        TrackActiveBlocksForm()
        ' Only the stored page number is cleared here; the printer state and the blocks window are
        ' left as they are.
        _pageNumber = 0
    End Sub
    Private Sub OnBlocksSaved()

    End Sub
    Private Sub HandleMissingBlocks()

    End Sub
    ''' <summary>
    ''' True enables every listed tool and False disables them.
    ''' </summary>
    Public Sub SetEditCommandsEnabled(ByRef enable As Boolean)

        ' enable is passed ByRef but only read, so the caller's variable is never changed.
        Me.SSActiveToolBars1New.Tools("ID_Close").SharedProps.Enabled = enable
        Me.SSActiveToolBars1New.Tools("ID_Print").SharedProps.Enabled = enable
        Me.SSActiveToolBars1New.Tools("ID_Save").SharedProps.Enabled = enable
        Me.SSActiveToolBars1New.Tools("ID_Undo").SharedProps.Enabled = enable
        Me.SSActiveToolBars1New.Tools("ID_Cut").SharedProps.Enabled = enable
        Me.SSActiveToolBars1New.Tools("ID_Copy").SharedProps.Enabled = enable
        Me.SSActiveToolBars1New.Tools("ID_Paste").SharedProps.Enabled = enable
        Me.SSActiveToolBars1New.Tools("ID_Find").SharedProps.Enabled = enable
        Me.SSActiveToolBars1New.Tools("ID_Font").SharedProps.Enabled = enable
        Me.SSActiveToolBars1New.Tools("ID_Size").SharedProps.Enabled = enable
        Me.SSActiveToolBars1New.Tools("ID_Bold").SharedProps.Enabled = enable
        Me.SSActiveToolBars1New.Tools("ID_Italic").SharedProps.Enabled = enable
        Me.SSActiveToolBars1New.Tools("ID_Underline").SharedProps.Enabled = enable
        Me.SSActiveToolBars1New.Tools("ID_Color").SharedProps.Enabled = enable
        Me.SSActiveToolBars1New.Tools("ID_Left").SharedProps.Enabled = enable
        Me.SSActiveToolBars1New.Tools("ID_Right").SharedProps.Enabled = enable
        Me.SSActiveToolBars1New.Tools("ID_Center").SharedProps.Enabled = enable

    End Sub
    ''' <summary>
    ''' Takes the third byte of the value: for &amp;H123456, (&amp;H123456 And &amp;HFF0000) \
    ''' &amp;H10000 gives &amp;H12.
    ''' </summary>
    Private Function GetRedComponent(ByRef intColor As Integer) As Integer

        GetRedComponent = (intColor And &HFF0000) \ &H10000

    End Function
    Private Function GetBlueComponent(ByRef intColor As Integer) As Integer

        ' Keeps only the low byte: &H123456 gives &H56.
        GetBlueComponent = intColor And &HFF

    End Function
    Private Sub LoadSelectionColor()

        TrackActiveBlocksForm()

        Dim C As Integer
        ' The selection color of Text3(0) is converted to an OLE color integer, which is passed to
        ' each of the three byte extractors.
        C = ColorTranslator.ToOle(ActiveBlocksForm.Text3(0).SelectionColor)
        GetRedComponent(C)
        GetGreenComponent(C)
        GetBlueComponent(C)

    End Sub

    Private Function GetGreenComponent(ByRef intColor As Integer) As Integer

        ' Keeps the middle byte: &H123456 And &HFF00 is &H3400, and dividing by ByteValueRange
        ' gives &H34.
        GetGreenComponent = (intColor And &HFF00) \ ByteValueRange

    End Function
    Public Sub ReleaseResources()

    End Sub
    Public Sub OnActivatedView()

    End Sub

End Class
End Namespace
