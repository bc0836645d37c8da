Option Strict Off
Option Explicit On

Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinToolbars
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports WritersBlocks.State

Namespace PageViewer
Partial Friend Class BlockEditorForm
    Inherits WB_4014D.frmBase

    ''' <summary>
    ''' Owns the timers, the popup container, the control arrays and the toolbars manager that
    ''' InitializeComponent creates with it, so they share its lifetime.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Tools of the toolbars manager, one "kind|key|caption" entry each: B button, S state button,
    ''' C combo box, P colour picker, M popup menu.
    ''' </summary>
    Private Shared ReadOnly ToolSpecs() As String = { _
        "M|id_File|&File", "M|id_Edit|&Edit", "M|id_Display|&Display", "M|id_Tools|&Tools", _
        "B|id_FileNew|New", "B|id_FileOpen|Open...", "B|id_FileSaveAs|Save As...", "S|id_DisplayManuscript|Manuscript", _
        "B|id_BStageOpen|Open Page", "B|id_BStageExport|Export", "B|id_BStageImport|Import", "B|id_BStagePrintPreview|Print Preview Page", _
        "B|ID_Save|Save", "B|ID_Print|Print Preview", "B|ID_PageSetup|Page Setup", "B|ID_ClearHeader|Clear Header", _
        "B|ID_Close|Close", "B|ID_Exit|Exit", "B|ID_Undo|Undo", "B|id_EditUndo|Undo", "B|ID_Cut|Cut", "B|ID_Copy|Copy", _
        "B|ID_Paste|Paste", "B|ID_Find|Find", "B|ID_Options|Options", "B|id_keyotithesaurus|Thesaurus", _
        "B|id_EditSelectAll|Select All", "B|id_EditPasteText|Paste as Text", "B|id_DisplayRuler|Ruler", "B|id_DisplayStatusBar|Status Bar", _
        "B|id_ToolsTextColor|Text Color...", "B|id_ToolsHighlightColor|Highlight Color...", "B|id_ToolsPageColor|Page Color...", _
        "C|ID_Zoom|Zoom", "C|id_DisplayZoom|Zoom", "C|ID_Font|Font", "C|ID_FontSize|Size", "B|ID_Size|Size", _
        "C|ID_Style|Style", "C|id_StyleTX|Style", "S|ID_Bold|Bold", "S|ID_Italic|Italic", "S|ID_Underline|Underline", _
        "P|ID_ColorText|Text Color", "P|ID_Color|Color", "S|ID_Left|Left", "S|ID_Center|Center", "S|ID_Right|Right", _
        "S|id_DisplayHideStandardToolbar|Standard Toolbar", "S|id_DisplayHideFormattingToolbar|Formatting Toolbar", _
        "B|id_DisplayHidePowerPanel|Power Panel", "S|id_DisplayLayoutNormal|Normal Layout", "S|id_DisplayLayoutPage|Page Layout", _
        "S|id_DisplayLayoutPrint|Print Layout", "B|id_DisplayOutlineMode|&Outline Mode", "B|id_DisplayQuickView|Quick View", _
        "S|id_OptionsAutoSize|Auto Size"}

    ''' <summary>
    ''' Creates the control under the name, places it below the controls already in the parent
    ''' (a new column after twelve) and gives it its text.
    ''' </summary>
    Private Function Make(Of T As {Control, New})(ByVal parent As Control, ByVal name As String, Optional ByVal text As String = "") As T
        Dim ctl As New T
        ' The count is read before the control is added, so it is the new control's slot: 0 for
        ' the first child, 1 for the next, and so on.
        Dim n As Integer = parent.Controls.Count
        ctl.Name = name
        ctl.Text = text
        ' Slots fill a column of twelve 32-pixel rows, then move 260 pixels right. Slot 13 gives
        ' column 1 and row 1, so the control goes to (272, 44). Callers can override this
        ' afterwards: Frame1's buttons are laid out again in a row, and pnlBStage9PrintPreview
        ' gets its own bounds.
        ctl.SetBounds(12 + (n \ 12) * 260, 12 + (n Mod 12) * 32, 250, 28)
        ' Adding the control after placing it raises the parent's count, so the next call takes
        ' the next slot.
        parent.Controls.Add(ctl)
        Return ctl
    End Function

    ''' <summary>
    ''' Creates the main window: the MDI client, the toolbars (menu bar, id_Standard, id_Formatting),
    ''' the page preview pane PrevBox and the backstage panels, both hidden at the start.
    ''' </summary>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
        SuspendLayout()
        Name = "frmMDI"
        Text = ApiState.ConfigState.AppTitle
        ClientSize = New Size(1000, 700)
        IsMdiContainer = True
        KeyPreview = True
        Timer1 = New Timer(components)
        Timer2 = New Timer(components)
        UltraPopupControlContainer1 = New UltraPopupControlContainer(components)

        ' Page preview pane: controls strip, VPE preview, and the text page view (PrevTxText1).
        PrevBox = New Panel With {.Name = "PrevBox", .Dock = DockStyle.Fill, .BackColor = Color.Gray, .Visible = False}
        PrevCntrl = New Panel With {.Name = "PrevCntrl", .Dock = DockStyle.Top, .Height = 64}
        PrevTxText1 = New Panel With {.Name = "PrevTxText1", .Dock = DockStyle.Fill, .Visible = False}
        Frame1 = New Panel With {.Name = "Frame1", .Dock = DockStyle.Top, .Height = 36}
        PicMain = New Panel With {.Name = "PicMain", .Top = 36, .BackColor = Color.DarkGray}
        picPage1 = New PictureBox With {.Name = "picPage1", .BackColor = Color.White, .BorderStyle = BorderStyle.FixedSingle}
        picPage2 = New PictureBox With {.Name = "picPage2", .BackColor = Color.White, .BorderStyle = BorderStyle.FixedSingle, .Visible = False}
        PicMain.Controls.AddRange(New Control() {picPage1, picPage2})
        scrollH = New HScrollBar With {.Name = "scrollH", .Visible = False}
        scrollV = New VScrollBar With {.Name = "scrollV", .Top = 36, .Visible = False}
        PrevTxText1.Controls.AddRange(New Control() {PicMain, scrollH, scrollV, Frame1})
        btnPrevious = Make(Of Button)(Frame1, "btnPrevious", "Previous")
        btnNext = Make(Of Button)(Frame1, "btnNext", "Next")
        btnPages = Make(Of Button)(Frame1, "btnPages", "Two Pages")
        btnZoomIn = Make(Of Button)(Frame1, "btnZoomIn", "Zoom In")
        btnZoomOut = Make(Of Button)(Frame1, "btnZoomOut", "Zoom Out")
        btnPrint = Make(Of Button)(Frame1, "btnPrint", "Refresh")
        lblPage = Make(Of Label)(Frame1, "lblPage")
        For Each ctl As Control In Frame1.Controls
            ctl.SetBounds(4 + Frame1.Controls.IndexOf(ctl) * 96, 4, 92, 28)
        Next
        cmdHidePrev = New Label With {.Name = "cmdHidePrev", .Text = "Close Preview", .BorderStyle = BorderStyle.FixedSingle, .Bounds = New Rectangle(8, 18, 120, 28)}
        cmdMargins = New Label With {.Name = "cmdMargins", .Text = "Margins", .BorderStyle = BorderStyle.FixedSingle, .Bounds = New Rectangle(136, 18, 120, 28)}
        LabelPrev = New Label With {.Name = "LabelPrev", .Text = "Print Preview", .Bounds = New Rectangle(272, 18, 200, 28)}
        _Frame2_0 = New GroupBox With {.Name = "_Frame2_0", .Bounds = New Rectangle(480, 2, 80, 58)}
        _Frame2_1 = New GroupBox With {.Name = "_Frame2_1", .Bounds = New Rectangle(564, 2, 80, 58)}
        _Frame2_2 = New GroupBox With {.Name = "_Frame2_2", .Bounds = New Rectangle(648, 2, 80, 58)}
        PrevCntrl.Controls.AddRange(New Control() {cmdHidePrev, cmdMargins, LabelPrev, _Frame2_0, _Frame2_1, _Frame2_2})
        ' Closing the preview gives the tools back and hides the pane.
        AddHandler cmdHidePrev.Click, AddressOf OnRefreshMenuState
        _imgPrevZoom_0 = New PictureBox
        _imgPrevZoom_1 = New PictureBox
        _imgPrevZoom_2 = New PictureBox
        _imgPrevZoom_3 = New PictureBox
        _imgPrevZoom_4 = New PictureBox
        _imgPrevZoom_5 = New PictureBox
        Frame2 = New GroupBoxArray(components)
        imgPrevZoom = New PictureBoxArray(components)
        PrevPage = New PictureBoxArray(components)
        PrevShdw = New LabelArray(components)
        mnuRecentFile = New ToolStripMenuItemArray(components)
        Dim frames() As GroupBox = {_Frame2_0, _Frame2_1, _Frame2_2}
        For n As Integer = 0 To 2
            Frame2.SetIndex(frames(n), n)
        Next
        Dim zooms() As PictureBox = {_imgPrevZoom_0, _imgPrevZoom_1, _imgPrevZoom_2, _imgPrevZoom_3, _imgPrevZoom_4, _imgPrevZoom_5}
        For n As Integer = 0 To 5
            zooms(n).Name = "_imgPrevZoom_" & n
            zooms(n).SetBounds(8 + (n Mod 2) * 34, 16, 30, 36)
            frames(n \ 2).Controls.Add(zooms(n))
            imgPrevZoom.SetIndex(zooms(n), n)
        Next
        _PrevPage_0 = New PictureBox With {.Name = "_PrevPage_0", .BackColor = Color.White}
        _PrevShdw_0 = New Label With {.Name = "_PrevShdw_0", .BackColor = Color.Black}
        PrevPage.SetIndex(_PrevPage_0, 0)
        PrevShdw.SetIndex(_PrevShdw_0, 0)
        VpePrinter = New IDEALSoftware.VpeProfessional.VpeControl With {.Name = "VpePrinter", .Top = 64, .Visible = False}
        ' The page and its shadow lie behind the control strip, so they never cover Close Preview.
        PrevBox.Controls.AddRange(New Control() {PrevTxText1, VpePrinter, PrevCntrl, _PrevPage_0, _PrevShdw_0})
        PrevTxText1.BringToFront()

        ' Backstage panels (New, Open, Save, Save As, Export, Import, Print Preview and one more).
        pnlBStage1New = New Panel
        pnlBStage2Open = New Panel
        pnlBStage3Save = New Panel
        pnlBStage4SaveAs = New Panel
        pnlBStage5Export = New Panel
        pnlBStage6Import = New Panel
        pnlBStage7PrintPreview = New Panel
        pnlBStage8 = New Panel
        Dim stages() As Panel = {pnlBStage1New, pnlBStage2Open, pnlBStage3Save, pnlBStage4SaveAs, pnlBStage5Export, pnlBStage6Import, pnlBStage7PrintPreview, pnlBStage8}
        Dim stageNames() As String = {"pnlBStage1New", "pnlBStage2Open", "pnlBStage3Save", "pnlBStage4SaveAs", "pnlBStage5Export", "pnlBStage6Import", "pnlBStage7PrintPreview", "pnlBStage8"}
        For n As Integer = 0 To 7
            stages(n).Name = stageNames(n)
            stages(n).Dock = DockStyle.Fill
            stages(n).BackColor = Color.White
            stages(n).Visible = False
        Next

        Label1 = Make(Of Label)(pnlBStage1New, "Label1", "New")
        picBStage1New = Make(Of PictureBox)(pnlBStage1New, "picBStage1New")
        PictureBox1 = Make(Of PictureBox)(pnlBStage1New, "PictureBox1")
        cmdBStageNew_1_1 = Make(Of UltraButton)(pnlBStage1New, "cmdBStageNew_1_1", "Blank document")
        lblBStageNew_1_1 = Make(Of Label)(pnlBStage1New, "lblBStageNew_1_1")
        cmdBStageNew_1_2 = Make(Of UltraButton)(pnlBStage1New, "cmdBStageNew_1_2", "Template 1")
        lblBStageNew_1_2 = Make(Of Label)(pnlBStage1New, "lblBStageNew_1_2")
        cmdBStageNew_1_3 = Make(Of UltraButton)(pnlBStage1New, "cmdBStageNew_1_3", "Template 2")
        lblBStageNew_1_3 = Make(Of Label)(pnlBStage1New, "lblBStageNew_1_3")
        cmdBStageNew_1_4 = Make(Of UltraButton)(pnlBStage1New, "cmdBStageNew_1_4", "Template 3")
        lblBStageNew_1_4 = Make(Of Label)(pnlBStage1New, "lblBStageNew_1_4")
        cmdBStageNew_1_5 = Make(Of UltraButton)(pnlBStage1New, "cmdBStageNew_1_5", "Template 4")
        lblBStageNew_1_5 = Make(Of Label)(pnlBStage1New, "lblBStageNew_1_5")
        cmdBStageNew_2_1 = Make(Of UltraButton)(pnlBStage1New, "cmdBStageNew_2_1", "Template 5")
        lblBStageNew_2_1 = Make(Of Label)(pnlBStage1New, "lblBStageNew_2_1")
        cmdBStageNew_2_2 = Make(Of UltraButton)(pnlBStage1New, "cmdBStageNew_2_2", "Template 6")
        lblBStageNew_2_2 = Make(Of Label)(pnlBStage1New, "lblBStageNew_2_2")
        cmdBStageNew_2_3 = Make(Of UltraButton)(pnlBStage1New, "cmdBStageNew_2_3", "Template 7")
        lblBStageNew_2_3 = Make(Of Label)(pnlBStage1New, "lblBStageNew_2_3")
        cmdBStageNew_2_4 = Make(Of UltraButton)(pnlBStage1New, "cmdBStageNew_2_4", "Template 8")
        lblBStageNew_2_4 = Make(Of Label)(pnlBStage1New, "lblBStageNew_2_4")
        cmdBStageNew_2_5 = Make(Of UltraButton)(pnlBStage1New, "cmdBStageNew_2_5", "Template 9")
        lblBStageNew_2_5 = Make(Of Label)(pnlBStage1New, "lblBStageNew_2_5")
        cmdBStageNew_3_1 = Make(Of UltraButton)(pnlBStage1New, "cmdBStageNew_3_1", "Template 10")
        lblBStageNew_3_1 = Make(Of Label)(pnlBStage1New, "lblBStageNew_3_1")
        cmdBStageNew_3_2 = Make(Of UltraButton)(pnlBStage1New, "cmdBStageNew_3_2", "Template 11")
        lblBStageNew_3_2 = Make(Of Label)(pnlBStage1New, "lblBStageNew_3_2")

        Label4 = Make(Of Label)(pnlBStage2Open, "Label4", "Open")
        cmdBStageOpenRecentFiles = Make(Of UltraButton)(pnlBStage2Open, "cmdBStageOpenRecentFiles", "Recent Files")
        cmdBStageOpenComputer = Make(Of UltraButton)(pnlBStage2Open, "cmdBStageOpenComputer", "Computer")
        cmdBStageOpenSampleFiles = Make(Of UltraButton)(pnlBStage2Open, "cmdBStageOpenSampleFiles", "Sample Files")
        cmdBStageOpenTutorialFiles = Make(Of UltraButton)(pnlBStage2Open, "cmdBStageOpenTutorialFiles", "Tutorial Files")
        pnlRecentListCover = Make(Of Panel)(pnlBStage2Open, "pnlRecentListCover")
        PictureBox2 = Make(Of PictureBox)(pnlBStage2Open, "PictureBox2")

        PictureBox3 = Make(Of PictureBox)(pnlBStage3Save, "PictureBox3")
        UltraButton2 = Make(Of UltraButton)(pnlBStage3Save, "UltraButton2", "Save")
        PictureBox4 = Make(Of PictureBox)(pnlBStage4SaveAs, "PictureBox4")
        UltraButton5 = Make(Of UltraButton)(pnlBStage4SaveAs, "UltraButton5", "Save As")

        Label5 = Make(Of Label)(pnlBStage5Export, "Label5", "Export")
        Label6 = Make(Of Label)(pnlBStage5Export, "Label6", "Choose a format")
        cmdBStageExportPDF = Make(Of UltraButton)(pnlBStage5Export, "cmdBStageExportPDF", "PDF")
        cmdBStageExportDocx = Make(Of UltraButton)(pnlBStage5Export, "cmdBStageExportDocx", "DOCX")
        cmdBStageExportDoc = Make(Of UltraButton)(pnlBStage5Export, "cmdBStageExportDoc", "DOC")
        cmdBStageExportRTF = Make(Of UltraButton)(pnlBStage5Export, "cmdBStageExportRTF", "RTF")
        cmdBStageExportHTML = Make(Of UltraButton)(pnlBStage5Export, "cmdBStageExportHTML", "HTML")
        cmdBStageExportTXT = Make(Of UltraButton)(pnlBStage5Export, "cmdBStageExportTXT", "TXT")
        lblBStageExportPDF = Make(Of Label)(pnlBStage5Export, "lblBStageExportPDF", "PDF document")
        lblBStageExportDocx = Make(Of Label)(pnlBStage5Export, "lblBStageExportDocx", "Word document (DOCX)")
        lblBStageExportDoc = Make(Of Label)(pnlBStage5Export, "lblBStageExportDoc", "Word document (DOC)")
        lblBStageExportRTF = Make(Of Label)(pnlBStage5Export, "lblBStageExportRTF", "Rich text")
        lblBStageExportHTML = Make(Of Label)(pnlBStage5Export, "lblBStageExportHTML", "Web page")
        lblBStageExportTXT = Make(Of Label)(pnlBStage5Export, "lblBStageExportTXT", "Plain text")
        cmdBStageExportButton = Make(Of UltraButton)(pnlBStage5Export, "cmdBStageExportButton", "Export")
        PictureBox9 = Make(Of PictureBox)(pnlBStage5Export, "PictureBox9")

        Label14 = Make(Of Label)(pnlBStage6Import, "Label14", "Import")
        Label15 = Make(Of Label)(pnlBStage6Import, "Label15", "Choose a format")
        cmdBStageImportPDF = Make(Of UltraButton)(pnlBStage6Import, "cmdBStageImportPDF", "PDF")
        cmdBStageImportDocx = Make(Of UltraButton)(pnlBStage6Import, "cmdBStageImportDocx", "DOCX")
        cmdBStageImportDoc = Make(Of UltraButton)(pnlBStage6Import, "cmdBStageImportDoc", "DOC")
        cmdBStageImportRTF = Make(Of UltraButton)(pnlBStage6Import, "cmdBStageImportRTF", "RTF")
        cmdBStageImportHTML = Make(Of UltraButton)(pnlBStage6Import, "cmdBStageImportHTML", "HTML")
        cmdBStageImportTXT = Make(Of UltraButton)(pnlBStage6Import, "cmdBStageImportTXT", "TXT")
        lblBStageImportPDF = Make(Of Label)(pnlBStage6Import, "lblBStageImportPDF", "PDF document")
        lblBStageImportDocx = Make(Of Label)(pnlBStage6Import, "lblBStageImportDocx", "Word document (DOCX)")
        lblBStageImportDoc = Make(Of Label)(pnlBStage6Import, "lblBStageImportDoc", "Word document (DOC)")
        lblBStageImportRTF = Make(Of Label)(pnlBStage6Import, "lblBStageImportRTF", "Rich text")
        lblBStageImportHTML = Make(Of Label)(pnlBStage6Import, "lblBStageImportHTML", "Web page")
        lblBStageImportTXT = Make(Of Label)(pnlBStage6Import, "lblBStageImportTXT", "Plain text")
        cmdBStageImportButton = Make(Of UltraButton)(pnlBStage6Import, "cmdBStageImportButton", "Import")
        PictureBox10 = Make(Of PictureBox)(pnlBStage6Import, "PictureBox10")
        For Each lbl As Label In New Label() {lblBStageExportPDF, lblBStageExportDocx, lblBStageExportDoc, lblBStageExportRTF, lblBStageExportHTML, lblBStageExportTXT, _
                                             lblBStageImportPDF, lblBStageImportDocx, lblBStageImportDoc, lblBStageImportRTF, lblBStageImportHTML, lblBStageImportTXT}
            lbl.Visible = False
        Next

        Label7 = Make(Of Label)(pnlBStage7PrintPreview, "Label7", "Print Preview")
        UltraButton6 = Make(Of UltraButton)(pnlBStage7PrintPreview, "UltraButton6", "Back")
        UltraButton7 = Make(Of UltraButton)(pnlBStage7PrintPreview, "UltraButton7", "Print")
        PictureBox5 = Make(Of PictureBox)(pnlBStage7PrintPreview, "PictureBox5")
        pnlBStage9PrintPreview = Make(Of UltraPanel)(pnlBStage7PrintPreview, "pnlBStage9PrintPreview")
        pnlBStage9PrintPreview.SetBounds(272, 12, 700, 560)
        cmdHidePrevMDIvpePreview = Make(Of Label)(pnlBStage9PrintPreview, "cmdHidePrevMDIvpePreview", "Show Print Preview")

        UltraButton1 = Make(Of UltraButton)(pnlBStage8, "UltraButton1", "Help")
        PictureBox6 = Make(Of PictureBox)(pnlBStage8, "PictureBox6")
        PictureBox8 = Make(Of PictureBox)(pnlBStage8, "PictureBox8")

        ' The old toolbar strip that DocumentCommands.ToggleToolbar finds by name.
        Controls.Add(New Panel With {.Name = "picToolbar", .Dock = DockStyle.Top, .Height = 0})
        Controls.AddRange(stages)
        Controls.Add(PrevBox)

        ' Toolbars manager: its dock areas, tools, and the menu bar, Standard and Formatting toolbars.
        _frmMDI_Toolbars_Dock_Area_Left = New UltraToolbarsDockArea With {.Name = "_frmMDI_Toolbars_Dock_Area_Left", .Dock = DockStyle.Left, .Width = 0}
        _frmMDI_Toolbars_Dock_Area_Right = New UltraToolbarsDockArea With {.Name = "_frmMDI_Toolbars_Dock_Area_Right", .Dock = DockStyle.Right, .Width = 0}
        _frmMDI_Toolbars_Dock_Area_Top = New UltraToolbarsDockArea With {.Name = "_frmMDI_Toolbars_Dock_Area_Top", .Dock = DockStyle.Top, .Height = 0}
        _frmMDI_Toolbars_Dock_Area_Bottom = New UltraToolbarsDockArea With {.Name = "_frmMDI_Toolbars_Dock_Area_Bottom", .Dock = DockStyle.Bottom, .Height = 0}
        Controls.AddRange(New Control() {_frmMDI_Toolbars_Dock_Area_Left, _frmMDI_Toolbars_Dock_Area_Right, _frmMDI_Toolbars_Dock_Area_Top, _frmMDI_Toolbars_Dock_Area_Bottom})
        SSActiveToolBars1New = New UltraToolbarsManager(components)
        CType(SSActiveToolBars1New, System.ComponentModel.ISupportInitialize).BeginInit()
        SSActiveToolBars1New.DockWithinContainer = Me
        For Each spec As String In ToolSpecs
            Dim part() As String = spec.Split("|"c)
            Dim tool As ToolBase
            Select Case part(0)
                Case "M"
                    tool = New PopupMenuTool(part(1))
                Case "S"
                    tool = New StateButtonTool(part(1))
                Case "C"
                    tool = New ComboBoxTool(part(1))
                Case "P"
                    tool = New PopupColorPickerTool(part(1))
                Case Else
                    tool = New ButtonTool(part(1))
            End Select
            tool.SharedProps.Caption = part(2)
            SSActiveToolBars1New.Tools.Add(tool)
        Next
        AddMenuTools("id_File", "id_FileNew", "id_FileOpen", "ID_Save", "id_FileSaveAs", "id_BStageOpen", "id_BStageExport", "id_BStageImport", _
                     "id_BStagePrintPreview", "ID_Print", "ID_PageSetup", "ID_ClearHeader", "ID_Exit")
        AddMenuTools("id_Edit", "id_EditUndo", "ID_Cut", "ID_Copy", "ID_Paste", "id_EditPasteText", "id_EditSelectAll", "ID_Find")
        AddMenuTools("id_Display", "id_DisplayHideStandardToolbar", "id_DisplayHideFormattingToolbar", "id_DisplayHidePowerPanel", _
                     "id_DisplayManuscript", "id_DisplayLayoutNormal", "id_DisplayLayoutPage", "id_DisplayLayoutPrint", "id_DisplayOutlineMode", _
                     "id_DisplayRuler", "id_DisplayStatusBar")
        AddMenuTools("id_Tools", "ID_Options", "id_OptionsAutoSize", "id_ToolsTextColor", "id_ToolsHighlightColor", "id_ToolsPageColor")
        Dim menuBar As UltraToolbar = SSActiveToolBars1New.Toolbars.AddToolbar("id_MenuBar")
        menuBar.Text = "Menu"
        menuBar.DockedRow = 1
        menuBar.Tools.AddTools(New String() {"id_File", "id_Edit", "id_Display", "id_Tools"})
        Dim standard As UltraToolbar = SSActiveToolBars1New.Toolbars.AddToolbar("id_Standard")
        standard.Text = "Standard"
        standard.DockedRow = 2
        standard.Tools.AddTools(New String() {"ID_Save", "ID_Print", "ID_Cut", "ID_Copy", "ID_Paste", "ID_Zoom", "id_DisplayZoom", "ID_Options", "ID_PageSetup"})
        Dim formatting As UltraToolbar = SSActiveToolBars1New.Toolbars.AddToolbar("id_Formatting")
        formatting.Text = "Formatting"
        formatting.DockedRow = 3
        formatting.Tools.AddTools(New String() {"ID_Style", "id_StyleTX", "ID_Font", "ID_FontSize", "ID_Bold", "ID_ColorText", "ID_Left", "ID_Center", "ID_Right"})
        CType(SSActiveToolBars1New.Tools("id_DisplayHideStandardToolbar"), StateButtonTool).Checked = True
        CType(SSActiveToolBars1New.Tools("id_DisplayHideFormattingToolbar"), StateButtonTool).Checked = True
        CType(SSActiveToolBars1New.Tools("id_DisplayLayoutNormal"), StateButtonTool).Checked = True
        ' The three layout buttons are one option set: a click leaves the checked one checked.
        SSActiveToolBars1New.OptionSets.Add(False, "Layout")
        For Each key As String In New String() {"id_DisplayLayoutNormal", "id_DisplayLayoutPage", "id_DisplayLayoutPrint"}
            CType(SSActiveToolBars1New.Tools(key), StateButtonTool).OptionSetKey = "Layout"
        Next
        Dim zoom As ComboBoxTool = SSActiveToolBars1New.Tools("ID_Zoom")
        For Each preset As Object In AppSettings.ZoomPresets
            zoom.ValueList.ValueListItems.Add(CStr(preset * 100) & "%", CStr(preset * 100) & "%")
        Next
        zoom.Text = "100%"
        Dim fontList As ComboBoxTool = SSActiveToolBars1New.Tools("ID_Font")
        For Each family As FontFamily In FontFamily.Families
            fontList.ValueList.ValueListItems.Add(family.Name, family.Name)
        Next
        fontList.Text = Font.Name
        CType(SSActiveToolBars1New, System.ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    ''' <summary>
    ''' Puts the tools under the keys into the popup menu tool.
    ''' </summary>
    Private Sub AddMenuTools(ByVal menuKey As String, ByVal ParamArray keys() As String)
        For Each key As String In keys
            ' menuKey must be a popup menu tool from ToolSpecs, or the cast fails. Each key must
            ' already be in the manager's Tools, which is why InitializeComponent calls this only
            ' after its ToolSpecs loop.
            CType(SSActiveToolBars1New.Tools(menuKey), PopupMenuTool).Tools.AddTool(key)
        Next
    End Sub

End Class
End Namespace
