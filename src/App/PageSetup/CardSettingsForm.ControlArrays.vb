Namespace App.PageSetup
Partial Friend Class CardSettingsForm
    Inherits WB_4014D.frmBase

    ''' <summary>
    ''' _Thumbnail_0 and _Thumbnail_1 are gathered with _Thumbnail_2 and _Thumbnail_3 into
    ''' _thumbnailImages, and ApplyModeSettings shows at most one of them for the checked layout.
    ''' </summary>
    Public WithEvents _Thumbnail_1 As PictureBox
    Public WithEvents _Thumbnail_0 As PictureBox
    Friend WithEvents pnlMoreIndexCardOptions As Panel
    Friend WithEvents lblMoreOptions As Label
    Friend WithEvents opt1BlocksPerPage As RadioButton
    Friend WithEvents opt3BlocksPerPage As RadioButton
    Friend WithEvents cboPaperSize As ComboBox
    Friend WithEvents lblPaperSize As Label
    ''' <summary>
    ''' _Thumbnail_4x is kept out of _thumbnailImages, so every branch of ApplyModeSettings hides it
    ''' by name.
    ''' </summary>
    Friend WithEvents _Thumbnail_4x As PictureBox
    Public WithEvents _Text1_19 As TextBox
    Public WithEvents _Text1_20 As TextBox
    Public WithEvents _Picture3_9 As Panel
    Public WithEvents _optDensity_2 As RadioButton
    Public WithEvents _optDensity_1 As RadioButton
    Public WithEvents _optDensity_0 As RadioButton
    Public WithEvents Frame3D14 As GroupBox
    Public WithEvents Frame3D15 As GroupBox
    Public WithEvents _Picture3_10 As Panel
    Public WithEvents _chkColor_0 As CheckBox
    Public WithEvents _chkColor_1 As CheckBox
    Public WithEvents _chkColor_2 As CheckBox
    Public WithEvents _chkIndexCard_7 As CheckBox
    Public WithEvents _chkIndexCard_5 As CheckBox
    Public WithEvents _chkIndexCard_6 As CheckBox
    Public WithEvents _chkIndexCard_8 As CheckBox
    Friend WithEvents frmBase_Fill_Panel As Panel
    Friend WithEvents UltraFormManager1 As Infragistics.Win.UltraWinForm.UltraFormManager
    Friend WithEvents _frmBase_UltraFormManager_Dock_Area_Left As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents _frmBase_UltraFormManager_Dock_Area_Right As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents _frmBase_UltraFormManager_Dock_Area_Top As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents _frmBase_UltraFormManager_Dock_Area_Bottom As Infragistics.Win.UltraWinForm.UltraFormDockArea

    ''' <summary>
    ''' A VB array bound is the upper index, so _stateValues(28) holds 29 slots and
    ''' _layoutOptionChecks(2) holds three.
    ''' </summary>
    Private _stateValues(28) As Object
    Private _savedStates(13) As Object
    ''' <summary>
    ''' ApplyModeSettings shows slot 0 only in one-up and reads slot 1 to pick the portrait or
    ''' landscape four-up preview.
    ''' </summary>
    Private _layoutOptionChecks(2) As CheckBox
    Private _groupBoxSet(0) As GroupBox
    ''' <summary>
    ''' Slot k pairs with _textBoxSet(k). One step of a bar is a tenth of an inch in its box.
    ''' </summary>
    Private _scrollBarSet(5) As ScrollBar
    Private _footerJustifyRadios(2) As RadioButton
    Private _headerJustifyRadios(2) As RadioButton
    Private _pagePanels(0) As Panel
    Private _shapeLabels(1) As Label
    Private _textBoxSet(21) As TextBox
    ''' <summary>
    ''' Slot 1 is the one-up preview, 0 is four-up portrait, 3 is four-up landscape and 2 is address
    ''' labels.
    ''' </summary>
    Private _thumbnailImages(3) As PictureBox
    Private _colorOptionChecks(2) As CheckBox
    Private _indexCardCheckBoxSet(7) As CheckBox
    Private _groupBoxSet2(15) As GroupBox
    Private _colWidthBars(1) As ScrollBar
    ''' <summary>
    ''' Slots 0 and 1 mark the column widths in the portrait four-up preview, and 2 and 3 do so in
    ''' landscape.
    ''' </summary>
    Private _colWidthImages(3) As PictureBox
    Private _pictureBoxSet3(1) As PictureBox
    Private _indexCardLabels(5) As Label
    Private _densityRadios(2) As RadioButton
    Private _modeRadios(4) As RadioButton
    Private _indexMarginBars(3) As ScrollBar
    Private _colWidthBoxes(1) As TextBox
    Private _indexMarginBoxes(3) As TextBox

    ''' <summary>
    ''' InitializeComponent must run first, because every array below is filled from the designer's
    ''' controls. Handlers are joined with AddHandler, so all members of a set share one handler,
    ''' which finds its slot with Array.IndexOf.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        _layoutOptionChecks(0) = _Check1_0
        _layoutOptionChecks(1) = _Check1_1
        _layoutOptionChecks(2) = _Check1_2
        Dim k As Integer
        ' GetLength(0) - 1 is the upper index, 2 for three boxes, so the loop covers every slot.
        For k = 0 To _layoutOptionChecks.GetLength(0) - 1
            AddHandler _layoutOptionChecks(k).CheckStateChanged, AddressOf Check1_CheckStateChanged
        Next
        _groupBoxSet(0) = _Frame1_0
        _scrollBarSet(0) = _HScroll1_0
        _scrollBarSet(1) = _HScroll1_1
        _scrollBarSet(2) = _HScroll1_2
        _scrollBarSet(3) = _HScroll1_3
        _scrollBarSet(4) = _HScroll1_4
        _scrollBarSet(5) = _HScroll1_5
        For k = 0 To _scrollBarSet.GetLength(0) - 1
            AddHandler _scrollBarSet(k).Enter, AddressOf HScroll1_Enter
            AddHandler _scrollBarSet(k).Scroll, AddressOf HScroll1_Scroll
        Next
        _footerJustifyRadios(0) = _JustFooter_0
        _footerJustifyRadios(1) = _JustFooter_1
        _footerJustifyRadios(2) = _JustFooter_2
        For k = 0 To _footerJustifyRadios.GetLength(0) - 1
            AddHandler _footerJustifyRadios(k).Enter, AddressOf JustFooter_Enter
        Next
        _headerJustifyRadios(0) = _JustHeader_0
        _headerJustifyRadios(1) = _JustHeader_1
        _headerJustifyRadios(2) = _JustHeader_2
        For k = 0 To _headerJustifyRadios.GetLength(0) - 1
            AddHandler _headerJustifyRadios(k).Enter, AddressOf JustHeader_Enter
        Next
        _pagePanels(0) = _Picture2_0
        _shapeLabels(0) = _Shape1_0
        _shapeLabels(1) = _Shape1_2
        _textBoxSet(0) = _Text1_0
        _textBoxSet(1) = _Text1_1
        _textBoxSet(2) = _Text1_2
        _textBoxSet(3) = _Text1_3
        _textBoxSet(4) = _Text1_4
        _textBoxSet(5) = _Text1_5
        _textBoxSet(6) = _Text1_6
        _textBoxSet(7) = _Text1_7
        _textBoxSet(8) = _Text1_8
        ' Slot 9 gets a new box that is never added to the form. The loop below joins handlers on
        ' every slot, so an empty slot would throw a NullReferenceException there.
        _textBoxSet(9) = New TextBox()
        _textBoxSet(10) = _Text1_10
        _textBoxSet(11) = _Text1_11
        _textBoxSet(12) = _Text1_12
        _textBoxSet(13) = _Text1_13
        _textBoxSet(14) = _Text1_14
        _textBoxSet(15) = _Text1_15
        _textBoxSet(16) = _Text1_16
        _textBoxSet(17) = _Text1_17
        _textBoxSet(18) = _Text1_18
        _textBoxSet(19) = _Text1_19
        _textBoxSet(20) = _Text1_20
        _textBoxSet(21) = _Text1_21
        ' Every box gets the numeric key filter. Only boxes with an index up to _scrollBarSetUpper
        ' are tied to the scroll bar at the same index.
        For k = 0 To _textBoxSet.GetLength(0) - 1
            AddHandler _textBoxSet(k).Enter, AddressOf Text1_Enter
            AddHandler _textBoxSet(k).KeyPress, AddressOf Text1_KeyPress
            AddHandler _textBoxSet(k).Leave, AddressOf Text1_Leave
            AddHandler _textBoxSet(k).TextChanged, AddressOf Text1_TextChanged
        Next
        _thumbnailImages(0) = _Thumbnail_0
        _thumbnailImages(1) = _Thumbnail_1
        _thumbnailImages(2) = _Thumbnail_2
        _thumbnailImages(3) = _Thumbnail_3
        _colorOptionChecks(0) = _chkColor_0
        _colorOptionChecks(1) = _chkColor_1
        _colorOptionChecks(2) = _chkColor_2
        For k = 0 To _colorOptionChecks.GetLength(0) - 1
            ' The colour checks share a handler with the index card checks. Array.IndexOf on
            ' _indexCardCheckBoxSet gives -1 for them, and only _colorOptionChecks(2) is matched,
            ' to switch the density radios.
            AddHandler _colorOptionChecks(k).CheckStateChanged, AddressOf chkOption_CheckStateChanged
        Next
        ' The order here is read through the previewLine table in chkOption_CheckStateChanged.
        ' Slot 0 toggles _indexCardLabels(2), and slots 5 and 7 toggle no label, so reordering
        ' changes which preview line each check hides.
        _indexCardCheckBoxSet(0) = _chkIndexCard_0
        _indexCardCheckBoxSet(1) = _chkIndexCard_1
        _indexCardCheckBoxSet(2) = _chkIndexCard_2
        _indexCardCheckBoxSet(3) = _chkIndexCard_3
        _indexCardCheckBoxSet(4) = _chkIndexCard_4
        _indexCardCheckBoxSet(5) = _chkIndexCard_5
        _indexCardCheckBoxSet(6) = _chkIndexCard_6
        _indexCardCheckBoxSet(7) = _chkIndexCard_7
        For k = 0 To _indexCardCheckBoxSet.GetLength(0) - 1
            AddHandler _indexCardCheckBoxSet(k).CheckStateChanged, AddressOf chkOption_CheckStateChanged
        Next
        _groupBoxSet2(0) = _frm3D_0
        _groupBoxSet2(1) = _frm3D_1
        _groupBoxSet2(2) = _frm3D_2
        _groupBoxSet2(3) = _frm3D_3
        _groupBoxSet2(4) = _frm3D_4
        _groupBoxSet2(5) = _frm3D_5
        _groupBoxSet2(6) = _frm3D_6
        _groupBoxSet2(7) = _frm3D_7
        _groupBoxSet2(8) = _frm3D_8
        _groupBoxSet2(9) = FootnoteGroup
        _groupBoxSet2(10) = TextGroup
        _groupBoxSet2(11) = IndexMarginGroup
        _groupBoxSet2(12) = ColumnGroup
        _groupBoxSet2(13) = TitleGroup
        _groupBoxSet2(14) = Frame3D14
        _groupBoxSet2(15) = Frame3D15
        _colWidthBars(0) = _hscColWidth_0
        _colWidthBars(1) = _hscColWidth_1
        For k = 0 To _colWidthBars.GetLength(0) - 1
            AddHandler _colWidthBars(k).Scroll, AddressOf hscColWidth_Scroll
        Next
        _colWidthImages(0) = _imgColWidth_0
        _colWidthImages(1) = _imgColWidth_1
        _colWidthImages(2) = _imgColWidth_2
        _colWidthImages(3) = _imgColWidth_3
        _pictureBoxSet3(0) = _imgToolbarDisabled_0
        _pictureBoxSet3(1) = _imgToolbarDisabled_1
        _indexCardLabels(0) = _lblIndexCard_0
        _indexCardLabels(1) = _lblIndexCard_1
        _indexCardLabels(2) = _lblIndexCard_2
        _indexCardLabels(3) = _lblIndexCard_3
        _indexCardLabels(4) = _lblIndexCard_4
        _indexCardLabels(5) = _lblIndexCard_5
        ' The slot picks the Choose factor in optDensity_CheckedChanged. Slot 0 gives 255 - 64 =
        ' 191, slot 1 gives 223 and slot 2 gives 255 - CInt(6.4) = 249 grey.
        _densityRadios(0) = _optDensity_0
        _densityRadios(1) = _optDensity_1
        _densityRadios(2) = _optDensity_2
        For k = 0 To _densityRadios.GetLength(0) - 1
            AddHandler _densityRadios(k).CheckedChanged, AddressOf optDensity_CheckedChanged
        Next
        ' Slot 0 decides the orientation flag: checked stores 2, otherwise 1. LoadFormValues
        ' checks slot 0 or 1 from that flag, and slots 2, 3 and 4 choose the one-up, four-up and
        ' label branches of ApplyModeSettings.
        _modeRadios(0) = _optOrient_0
        _modeRadios(1) = _optOrient_1
        _modeRadios(2) = _optOrient_2
        _modeRadios(3) = _optOrient_3
        _modeRadios(4) = _optOrient_4
        For k = 0 To _modeRadios.GetLength(0) - 1
            AddHandler _modeRadios(k).CheckedChanged, AddressOf optOrient_CheckedChanged
        Next
        _indexMarginBars(0) = _scrIndexMargin_0
        _indexMarginBars(1) = _scrIndexMargin_1
        _indexMarginBars(2) = _scrIndexMargin_2
        _indexMarginBars(3) = _scrIndexMargin_3
        For k = 0 To _indexMarginBars.GetLength(0) - 1
            AddHandler _indexMarginBars(k).Scroll, AddressOf scrIndexMargin_Scroll
        Next
        ' The column-width boxes get no KeyPress handler, so any key is typed. Val reads only the
        ' leading number.
        _colWidthBoxes(0) = _txtColWidth_0
        _colWidthBoxes(1) = _txtColWidth_1
        For k = 0 To _colWidthBoxes.GetLength(0) - 1
            AddHandler _colWidthBoxes(k).Enter, AddressOf txtColWidth_Enter
            AddHandler _colWidthBoxes(k).Leave, AddressOf txtColWidth_Leave
            AddHandler _colWidthBoxes(k).TextChanged, AddressOf txtColWidth_TextChanged
        Next
        _indexMarginBoxes(0) = _txtIndexMargin_0
        _indexMarginBoxes(1) = _txtIndexMargin_1
        _indexMarginBoxes(2) = _txtIndexMargin_2
        _indexMarginBoxes(3) = _txtIndexMargin_3
        For k = 0 To _indexMarginBoxes.GetLength(0) - 1
            AddHandler _indexMarginBoxes(k).Enter, AddressOf txtIndexMargin_Enter
            AddHandler _indexMarginBoxes(k).KeyPress, AddressOf txtIndexMargin_KeyPress
            AddHandler _indexMarginBoxes(k).Leave, AddressOf txtIndexMargin_Leave
            AddHandler _indexMarginBoxes(k).TextChanged, AddressOf txtIndexMargin_TextChanged
        Next
        ' These are the first four margin boxes. ApplyModeSettings reads slots 2 and 3 as the
        ' horizontal margins.
        _marginBoxes = New TextBox() {_Text1_0, _Text1_1, _Text1_2, _Text1_3}
        ' This must be set before LoadFormValues. Checking a layout radio there raises
        ' CheckedChanged, which runs ApplyModeSettings, and that method reads _marginBoxes and
        ' _blocksForm.LinkShw.
        _blocksForm = AppContext.MainFormAccessor.GetBlocksForm()
        ' LoadFormValues uses rows 8 and 9 as indexes into the three justification radios, so a
        ' stored value outside 0 to 2 throws here. Handlers are already joined, so the text it
        ' sets also raises TextChanged.
        Call LoadFormValues()
        ' Each margin and edge scroll bar starts at the value its box shows.
        For k = 0 To _scrollBarSetUpper
            ' For example, a box showing 0.5" reads as 0.5 through Val and moves its bar to 5. A
            ' value outside the bar's Minimum to Maximum range leaves the bar where the designer
            ' put it.
            Call FollowBoxValue(_textBoxSet(k), _scrollBarSet(k))
        Next
    End Sub

    Public Sub ResetState()
    End Sub
End Class
End Namespace
