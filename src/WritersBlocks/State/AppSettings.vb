Option Strict Off
Option Explicit On

Namespace WritersBlocks.State
''' <summary>
''' Program-wide settings, plus the cursors and icons shared by the editing forms.
''' </summary>
Module AppSettings
	
	Public IsInitialized As Boolean
	Public BlockForms() As WB_4014D.frmBlocksNew
	
	Public IsToolbarVisible As Boolean
	Public IsRulerVisible As Boolean
	
	Public CurrentZoomIndex As Integer
	Public LastSavedPath As String
	Public MinZoomStep As Short
	Public MaxZoomStep As Short
	Public LastPageNumber As Integer
	Public SelectedBlockIndex As Short
	Public IsRecentListChanged As Boolean
	
	Public Const RegistrySectionName As String = "WBlocks5a" 'Application name for Registry-based
	'profile-saving settings.
	Public Const RecentFilesKey As String = "Recent Files" 'Subkey under which your MRU files are
	'stored.
	
	
	
	Public BlockWindowIndex As Short
	
	Public LineSpacingIndex As Short
	Public ParagraphIndent As Short
	
	
	
	Public TabStopIndex As Short
	Public MarginIndex As Short
	Public PageOrientation As Short
	Public PrintCopies As Short
	Public PageWidthIndex As Short
	Public PageHeightIndex As Short
	
	
	
	
	
	Public ZoomPercent As Single 'Zoom % (v4.4+)
	Public ThemeColor4Red As Integer
	
	Public ThemeColor3Red As Integer
	
	Public ThemeColor4Green As Integer
	Public DecimalPlaces As Integer
	
	Public ThemeColor4Blue As Integer
	
	
	Public ThemeColor3Blue As Integer
	
	
	
	Public ThemeColor2Red As Integer
	
	
	Public ThemeColor1Red As Integer
	
	
	
	Public ThemeColor2Green As Integer
	Public CaretPosition As Integer
	Public ThemeColor2Blue As Integer
	Public ThemeColor1Blue As Integer
	Public CurrentFileName As String
	Public DefaultTemplatePath As String
	Public ExportFormat As String
	Public AutoSaveInterval As Integer
	
	Private privacyMode As Short
	Private lastCheckDay As Short

	Private defaultCursor As Cursor
	Public MoveCursor As Cursor
	''' <summary>
	''' These bitmaps are read from the resources when the module is initialized, not each time they
	''' are used.
	''' </summary>
	Public MoveIcon As Bitmap = My.Resources._3Dwmove
	Public RemoveLinkCursor As Cursor
	Public RemoveLinkIcon As Bitmap = My.Resources.RemoveLink
	Public AddLinkCursor As Cursor
	Public AddLinkIcon As Bitmap = My.Resources.AddLink
	Public QuickViewCursor As Cursor
	Public QuickViewIcon As Bitmap = My.Resources.quickview2
	Public FormatPainterCursor As Cursor
	Public FormatPainterIcon As Bitmap = My.Resources.FormatPainter
	
	Private editorKind As Short
	Private routePreference As Short
	
	
	Public RecentFileNames() As String
	
	Public MaxBlockLength As Short
	Public ActiveBlockNumber As Integer
	Public PreviousSelection As Object
	Public ClipboardSnapshot As Object
	Public LastSaveTicks As Long
	Public BlockStyleIndex As Short
	Public BlockColorIndex As Short
	Public SearchSelectionPending As Short
	Public SavedSelectionStart As Short
	Public SavedSelectionLength As Short
	
	''' <summary>
	''' A bound of 400 gives 401 entries, indices 0 to 400. BlockGrid is 401 by 126.
	''' </summary>
	Public BlockWidths(400) As Short
	Public BlockHeights(400) As Short
	Public BlockGrid(400, 125) As Short
	
	Public IsSpellCheckEnabled As Boolean
	Public IsAutoSaveEnabled As Boolean
	Public IsWordWrapEnabled As Boolean
	Public DefaultFontName As String
	Public DefaultFolderPath As String
	
	''' <summary>
	''' Fifteen ascending steps, indices 0 to 14. Literals like 1 and 3 box as Integer and the rest
	''' box as Double, so an element read back can be either type.
	''' </summary>
	Public ScaleSteps() As Object = New Object() {0.5, 0.75, 1, 1.25, 1.5, 2.0, 2.5, 3, 4, 5, 6, 7, 8, 9, 9.99}
	
	
	''' <summary>
	''' Ten presets, indices 0 to 9. The value 1 (100 %) sits at index 4.
	''' </summary>
	Public ZoomPresets() As Object = New Object() {0.25, 0.5, 0.75, 0.85, 1, 1.25, 1.5, 2.0, 2.5, 3}
	Private activeFormObject As Object
	Private activeForm As WB_4014D.frmBase
	Private activeControl As System.Windows.Forms.Control
	Public Const MaxRecentFiles As Integer = 20
	Public Structure ToggleStates
		Dim IsFreeSlot As Boolean
		Dim IsItalic As Boolean
		Dim NeedsClosing As Boolean
		Dim IsStrikethrough As Boolean
		Dim IsHighlighted As Boolean
		' The flags the forms mark on a window's entry.
		Dim IsEnabled As Boolean
		Dim IsModified As Boolean
		Dim NeedsRefresh As Boolean
		Dim Modified As Boolean
		Dim NeedsRedraw As Boolean
		Dim StyleChanged As Boolean
		Dim IsDirty As Boolean
		Dim IsFontSet As Boolean
		Dim IsChanged As Boolean
		
	End Structure
	Public ToggleStateList() As ToggleStates
	
	''' <summary>
	''' Each module keeps its own copy of this routine and of the three fields it fills. With no MDI
	''' child open, activeForm becomes Nothing. A child that is not a frmBase throws
	''' InvalidCastException on the assignment.
	''' </summary>
	Private Sub CaptureActiveForm()
		activeForm = AppContext.MainFormAccessor.MainForm.ActiveMdiChild
		activeFormObject = activeForm
		activeControl = AppContext.MainFormAccessor.MainForm.MyActiveControl
	End Sub
	''' <summary>
	''' Works in Single precision, so 25 gives 2.5 but 1 gives only the nearest Single to 0.1.
	''' MultiplyByTen reverses it up to that rounding.
	''' </summary>
	Public Function DivideByTen(ByVal value As Single) As Single
		DivideByTen = value / 10
	End Function
	Public Function MultiplyByTen(ByVal value As Single) As Single
		MultiplyByTen = value * 10
	End Function
	
	' ---- The program's windows and the values its forms share ----
	
	''' <summary>
	''' The blocks windows the main window opens, indexed by AppSettings.BlockWindowIndex (their Tag).
	''' </summary>
	Public mdiChildBlocks() As WB_4014D.frmBlocksNew
	''' <summary>
	''' The untitled document windows, indexed by their slot (Tag); slot 0 is never handed out.
	''' Kept the same length as ToggleStateList.
	''' </summary>
	Public UntitledWindows(0) As WB_4014D.frmBlocksNew
	''' <summary>
	''' Green channels of the first and third theme colours; ApplyThemeColors sets all twelve
	''' channels of the four colours.
	''' </summary>
	Public ThemeColor1Green As Integer
	Public ThemeColor3Green As Integer
	''' <summary>
	''' Zoom factor of the power panel's text boxes, and the one the Quick View last had.
	''' </summary>
	Public ZoomLevel As Single = 1
	Public QuickViewZoomFactor As Single = 1
	''' <summary>
	''' The maximum block sizes offered in the options (fractions shown as percentages).
	''' </summary>
	Public MaxBlockSizeChoices() As Object = New Object() {0.5, 0.75, 1, 1.5, 2, 3}
	
	''' <summary>
	''' Makes a font from the settings strings (style flags "True"/"1" are on); Nothing when no
	''' font name is stored.
	''' </summary>
	Public Function BuildFont(ByVal name As String, ByVal size As Integer, ByVal bold As String, ByVal italic As String, ByVal underline As String, ByVal strikeout As String) As Font
		If name = "" Then Return Nothing
		Dim isOn As Func(Of String, Boolean) = Function(v) v = "1" OrElse String.Equals(v, "True", StringComparison.OrdinalIgnoreCase)
		Dim style As FontStyle = FontStyle.Regular
		If isOn(bold) Then style = style Or FontStyle.Bold
		If isOn(italic) Then style = style Or FontStyle.Italic
		If isOn(underline) Then style = style Or FontStyle.Underline
		If isOn(strikeout) Then style = style Or FontStyle.Strikeout
		Return New Font(name, If(size > 0, size, 10), style)
	End Function
	
	''' <summary>
	''' Opens the options dialog.
	''' </summary>
	Public Sub ShowOptionsDialog()
		Dim prefs As New WB_4014D.frmPrefsNew
		prefs.ShowDialog()
	End Sub
	
	''' <summary>
	''' Before a file is loaded: the hourglass on the main window.
	''' </summary>
	Public Sub ShowWaitCursor()
		AppContext.MainFormAccessor.MainForm.Cursor = Cursors.WaitCursor
	End Sub
	
	''' <summary>
	''' After a file is loaded (or refused): the normal pointer on the main window and its active
	''' window again.
	''' </summary>
	Public Sub RestoreDefaultCursor()
		AppContext.MainFormAccessor.MainForm.Cursor = Cursors.Default
		If AppContext.MainFormAccessor.MainForm.ActiveMdiChild IsNot Nothing Then AppContext.MainFormAccessor.MainForm.ActiveMdiChild.Cursor = Cursors.Default
	End Sub
	
	''' <summary>
	''' The 1-based position of the window that already shows fileName (its title), 0 if none.
	''' </summary>
	Public Function FindOpenWindow(ByRef fileName As String) As Integer
		Dim children() As Form = AppContext.MainFormAccessor.MainForm.MdiChildren
		For i As Integer = 0 To children.Length - 1
			If String.Equals(children(i).Text, fileName, StringComparison.OrdinalIgnoreCase) Then Return i + 1
		Next
		Return 0
	End Function
	
End Module
End Namespace
