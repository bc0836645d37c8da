Option Strict Off
Option Explicit On

Namespace ApiState
''' <summary>
''' Shared constants, editing and print state, block and template tables, and INI-file calls.
''' </summary>
Module ConfigState
	
	Public Const AppTitle As String = "Writer's Blocks"
	''' <summary>
	''' 24 hours times 60 minutes.
	''' </summary>
	Public Const MinutesPerDay As Short = 1440
	Public BlockTypeIndex As Short
	Public BlockLevel As Short
	Public SectionIndex As Short
	Public ItemIndex As Short
	Public Const DefaultLineHeight As Double = 3.8
	Public Const ColumnWidthCm As Double = 2.6333333333
	Public Const TopMarginCm As Double = 3.8
	Public PageBreakIndex As Short
	Public HeadingIndex As Short
	Public ListIndex As Short
	Public QuoteIndex As Short
	Public TableIndex As Short
	Public ImageIndex As Short
	Public LinkIndex As Short
	Public LeftPadding As Single
	Public RightPadding As Single
	Public TopPadding As Single
	Public PreviewPageScale As Single
	Public FontWeight As Short
	Public FontStyleIndex As Short
	Public UnderlineIndex As Short
	Public StrikeIndex As Short
	Public SuperscriptIndex As Short
	Public SubscriptIndex As Short
	Public HighlightIndex As Short
	Public ForeColorIndex As Short
	Public BackColorIndex As Short
	Public AlignmentIndex As Short
	Public LineSpacing As Single
	Public ParagraphSpacing As Single
	Public CharSpacing As Single
	Public WordSpacing As Single
	Public IndentLeft As Single
	Public IndentRight As Single
	Public IndentFirstLine As Single
	Public TabWidth As Single
	Public BorderWidth As Single
	Public ShadowOffset As Single
	Public OutlineWidth As Single
	Public ScaleFactor As Single
	Public MaxUndoSteps As Integer
	Public MaxHistoryItems As Integer
	Public DocumentWidth As Integer
	Public DocumentHeight As Integer
	Public ViewportWidth As Integer
	Public ViewportHeight As Integer
	Public GridColumns As Integer
	Public GridRows As Integer
	Public SnapDistance As Integer
	Public GuideCount As Integer
	Public RulerUnits As Integer
	Public ZoomSteps As Integer
	Public ScrollSteps As Integer
	Public PageMarginTop As Integer
	Public PageMarginBottom As Integer
	Public ExportQuality As Short
	Public ExportDpi As Integer
	Public ExportColorDepth As Integer
	Public PrinterSetupFileName As String
	Public SpellCheckLevel As Short
	Public GrammarCheckLevel As Short
	Public UserDictionaryPath As String
	Public LastAppliedSetting As Object
	Public InstallDate As Date
	Public LastUpdateCheck As Date
	Public LastBackupTime As Date
	Public LastOpenedTime As Date
	Public OutputMethod As Short
	Public TitlesOnly As Short
	Public RecentCount As Short
	Public DirectoryPathLength As Single
	Public ScreenScaleMode As Short
	Public AnimationSpeed As Short
	Public FadeDuration As Single
	Public BlinkRate As Short
	Public CaretWidth As Short
	Public SelectionOpacity As Short
	Public HoverDelay As Short
	Public DragThreshold As Single
	Public ClickTolerance As Short
	Public DoubleClickTime As Short
	Public ThemeName As String
	Public IconSetName As String
	Public BlockLayers() As Short 'For the layered matrix approach for word blocks (V3.5+).
	Public ColumnWidths() As Short
	Public CustomStyleValue As Object
	Public RowHeights() As Short
	Public GuidePositions() As Short
	''' <summary>
	''' Arrays declared without bounds are Nothing until a ReDim sizes them. Reading one before that
	''' throws NullReferenceException.
	''' </summary>
	Public CellValues(,) As Object
	Public StyleValues() As Object
	Public CellTexts(,) As String
	Public CellColors(,) As Integer
	Public CellFlags(,) As Short
	Public PageBreakRows() As Short
	Public ActiveSheetIndex As Short
	Public ActiveColumnIndex As Short
	Public MenuLabels() As String
	Public ToolbarLabels() As String
	Public ShortcutKeys() As Short
	Public ClipboardItems() As Object
	Public ClipboardCount As Short
	Private scratchObject As Object
	Public FindOptions As Short
	Public ReplaceOptions As Short
	Public SearchDirection As Short
	Public SearchWrapMode As Short
	Public SearchScope As Short
	Public FindText As String
	Public ReplaceText As String
	Public LastSearchTerm As String
	Public ZoomPreset As Short
	Public PreviewScale As Short
	Public PrinterName As String
	Public PaperName As String
	Public PaperSizeCode As Short
	Public PaperSourceCode As Short
	Public PrintOrientation As Short
	Public PrintColorMode As Short
	Public HeaderText As String
	Public FooterText As String
	Public WatermarkText As String
	Public HeaderAlignment As Short
	Public FooterAlignment As Short
	Public PrintScaleMode As Short
	Public PrintDuplexMode As Short
	Public PrintQualityCode As Short
	Public PrintStartPage As Integer
	Public PrintDeviceFile As String
	''' <summary>
	''' A bound of 100 gives 101 entries, indices 0 to 100.
	''' </summary>
	Public RecentDocuments(100) As String
	Public CustomColors() As Integer
	Public PageTextPositions(,) As Integer
	Public PageTexts(,) As String
	Public PageNotes(,) As String
	Public Const MenuItemHeight As Short = 58
	Public Const ButtonHeight As Short = 37
	Public Const ToolbarHeight As Short = 58
	Public Const StatusBarHeight As Short = 34
	''' <summary>
	''' Nothing until a ReDim sizes it. A later ReDim Preserve can resize only the second dimension.
	''' </summary>
	Public BlockTitles(,) As String
	Public BlockBodies(,) As String
	Public BlockTags(,) As String
	Public BlockNotes(,) As String
	Public BlockSources(,) As String
	Public BlockMetadata(,) As Object
	Public BlockAliases(,) As String
	Public BlockCount As Short
	Public BlockVersion As Short
	''' <summary>
	''' 31 rows by one column. ReDim Preserve can change only the last dimension, so the columns can
	''' grow while the 31 rows stay fixed.
	''' </summary>
	Public TemplateNames(30, 0) As String
	Public TemplateTags(30, 0) As String
	Public TemplateBodies(,) As String
	Public TemplateNotes(,) As String
	Public TemplateSources(,) As String
	Public TemplateAliases(,) As String
	Public TemplateCount As Integer
	Public TemplateIndex As Integer
	Public LastTemplateName As String
	Public LastTemplateStyle As Short
	Public SplitPosition As Short
	Public SplitMode As Short
	Public TempFolderPath As String
	Public BackupFolderPath As String
	Public PendingChange As Object
	Public ReadOnlyFlag As Short
	Public OpenDocumentCount As Integer
	Public Const MaxDisplayNameLength As Short = 15
	Public ActiveDocumentId As Integer
	
	''' <summary>
	''' Returns the handle of the window with keyboard focus in the calling thread, or 0 when there
	''' is none.
	''' </summary>
	Public Declare Function GetFocus Lib "user32" Alias "GetFocus" () As Integer
	
	'Ini file access.
	Public Declare Function GetPrivateProfileString Lib "kernel32"  Alias "GetPrivateProfileStringA"(ByVal sectionName As String, ByVal keyName As String, ByVal defaultValue As String, ByVal returnedValue As String, ByVal size As Integer, ByVal fileName As String) As Integer
	''' <summary>
	''' A Nothing keyName removes the whole section, and a Nothing value removes only the key.
	''' Returns 0 on failure.
	''' </summary>
	Public Declare Function WritePrivateProfileString Lib "kernel32"  Alias "WritePrivateProfileStringA"(ByVal sectionName As String, ByVal keyName As String, ByVal value As String, ByVal fileName As String) As Integer
	Public Declare Function GetModuleHandle Lib "kernel32" Alias "GetModuleHandleA" (ByVal moduleName As String) As Integer
	''' <summary>
	''' As with the profile read, fileName must be preallocated to size characters. The return is
	''' the length of the path copied.
	''' </summary>
	Public Declare Function GetModuleFileName Lib "kernel32" Alias "GetModuleFileNameA" (ByVal moduleHandle As Integer, ByVal fileName As String, ByVal size As Integer) As Integer

	' ---- The printer's page values, and the sizing of the settings tables ----

	''' <summary>
	''' Printable page height (mm) that the printer setup computes from the page and the margins.
	''' </summary>
	Public cdlgHeight As Double
	''' <summary>
	''' Columns of the settings tables: one per blocks window slot (AppSettings.BlockWindowIndex and
	''' the window tags), 0 to this bound.
	''' </summary>
	Public Const MaxBlockWindows As Integer = 32

	''' <summary>
	''' Sizes the settings tables once at the start, rows as the code indexes them and a column per
	''' blocks window, with plain defaults: PageNotes rows 0-6 title font and 23-29 footnote font
	''' (name, size, bold, italic, underline, strikeout, colour), 22 column colour; BlockTitles
	''' "0"/"1" option flags (row 2 power panel shown), 22 shadow and 25 background colours;
	''' BlockMetadata rows 0-3 margins in inches, 12 orientation (1 portrait, 2 landscape);
	''' CellValues row 1 the block's index, row 2 "on" when the block is selected; ToggleStateList one
	''' entry per window slot, as long as AppSettings.UntitledWindows.
	''' </summary>
	Public Sub SizeSettingsTables()
		Dim n, i As Integer
		ReDim BlockTitles(37, MaxBlockWindows)
		ReDim PageNotes(37, MaxBlockWindows)
		ReDim BlockMetadata(12, MaxBlockWindows)
		For n = 0 To MaxBlockWindows
			For i = 0 To 37
				BlockTitles(i, n) = "0"
			Next
			BlockTitles(2, n) = "1"
			BlockTitles(22, n) = CStr(&H808080)
			BlockTitles(25, n) = CStr(&HFFFFFF)
			' Options dialog rows 27-32: its other lists and the footnote marks, empty so that each
			' shows its own default; rows 33-37: its other checkboxes.
			For i = 27 To 32
				BlockTitles(i, n) = ""
			Next
			For i = 0 To 37
				PageNotes(i, n) = "False"
			Next
			PageNotes(0, n) = "Arial"
			PageNotes(1, n) = "10"
			PageNotes(6, n) = "0"
			PageNotes(22, n) = CStr(&HC0C0C0)
			PageNotes(23, n) = "Arial"
			PageNotes(24, n) = "8"
			PageNotes(29, n) = "0"
			' Options dialog (frmPrefsNew): PageNotes 7-13 text font, 14-20 column font, 21 block colour,
			' 30-36 link font, 37 link colour; BlockTitles rows of its entry fields and lists (StoredEntries).
			PageNotes(7, n) = "Arial"
			PageNotes(8, n) = "10"
			PageNotes(13, n) = "0"
			PageNotes(14, n) = "Arial"
			PageNotes(15, n) = "8"
			PageNotes(20, n) = "0"
			PageNotes(21, n) = CStr(&HFFFFFF)
			PageNotes(30, n) = "Arial"
			PageNotes(31, n) = "8"
			PageNotes(36, n) = "0"
			PageNotes(37, n) = CStr(&HFF0000)
			BlockTitles(0, n) = ""
			BlockTitles(3, n) = "10"
			BlockTitles(6, n) = "2"
			BlockTitles(7, n) = "Column"
			BlockTitles(8, n) = "1"
			BlockTitles(9, n) = "1"
			BlockTitles(10, n) = "1"
			BlockTitles(11, n) = "10"
			BlockTitles(12, n) = ""
			BlockTitles(13, n) = "."
			BlockTitles(14, n) = "100"
			BlockTitles(15, n) = "Medium"
			BlockTitles(18, n) = "Thin"
			BlockTitles(19, n) = "Thin"
			BlockTitles(20, n) = "Solid"
			BlockTitles(21, n) = "Thin"
			BlockTitles(23, n) = "Arrow"
			BlockTitles(24, n) = ""
			For i = 0 To 12
				BlockMetadata(i, n) = Choose(i + 1, 0.75, 0.75, 0.75, 0.75, 0.5, 0.5, "", "", 0, 0, 1.0, 1.0, 2)
			Next
		Next
		ReDim CellValues(2, WB_4014D.frmBlocksNew.DefaultBlockCount)
		For n = 0 To WB_4014D.frmBlocksNew.DefaultBlockCount
			CellValues(1, n) = n
			CellValues(2, n) = "off"
		Next
		ReDim CustomColors(15)
		ReDim Preserve WritersBlocks.State.AppSettings.ToggleStateList(UBound(WritersBlocks.State.AppSettings.UntitledWindows))
	End Sub
End Module
End Namespace
