Option Strict Off
Option Explicit On

Imports ApiState
Imports IDEALSoftware.VpeProfessional
Imports WritersBlocks.State

Namespace WB_4014D
''' <summary>
''' The blocks window's members that only the main window calls: the print previews, the text
''' height before the scroll bars are placed, the tools that fit the view, and the power panel
''' sync.
''' </summary>
Partial Public Class frmBlocksNew

    ''' <summary>
    ''' Print preview of the blocks (view 1) in the main window's preview pane: each block's title
    ''' and text are printed with the VPE control, which then shows in PrevBox; the editing tools
    ''' stay off until the preview closes.
    ''' </summary>
    Public Overrides Sub menuFPrintPreview_()
        Dim main As PageViewer.BlockEditorForm = AppContext.MainFormAccessor.GetMdiForm()
        ShowBlocksPreview(main, main.PrevBox)
        main.PrevBox.Visible = True
        main.PrevBox.BringToFront()
        main.PrevTxText1.Visible = False
        main.SizePreviewPage()
        main.SetEditCommandsEnabled(False)
    End Sub

    ''' <summary>
    ''' Print preview of the blocks asked for in the main window's backstage: shown in its print
    ''' preview panel.
    ''' </summary>
    Public Overrides Sub menuFPrintPreview_frmMDI()
        Dim main As PageViewer.BlockEditorForm = AppContext.MainFormAccessor.GetMdiForm()
        main.pnlBStage7PrintPreview.Visible = True
        main.pnlBStage7PrintPreview.BringToFront()
        ShowBlocksPreview(main, main.pnlBStage9PrintPreview)
    End Sub

    ''' <summary>
    ''' Prints the blocks 1..T (title, then text in a box; millimetres on the page) into the main
    ''' window's VPE control, within the margins of the window's page setup (BlockMetadata) on the
    ''' page and printable area that the main window's ConfigurePrinter sets, unless that is what
    ''' opened this preview. Every page then gets the header and footer (rows 6 and 7) at their
    ''' distance from the edge (rows 4 and 5), with their justification (rows 8 and 9) and with the
    ''' page, pages, date, time and file codes filled in. Shows it in the host and ends the main
    ''' window's wait.
    ''' </summary>
    Private Sub ShowBlocksPreview(ByVal main As PageViewer.BlockEditorForm, ByVal host As Control)
        If main._printState <> 1 Then main.ConfigurePrinter()
        Dim setup(,) As Object = ConfigState.BlockMetadata
        Dim column As Integer = AppSettings.BlockWindowIndex
        Dim leftMargin As Double = setup(2, column) * 25.4
        Dim topMargin As Double = setup(0, column) * 25.4
        Dim y As Double = topMargin
        With main.VpePrinter
            .OpenDoc()
            .TextAlignment = TextAlignment.Left
            For n As Integer = 1 To T
                If y > topMargin And y + 46 > topMargin + ConfigState.cdlgHeight Then
                    .PageBreak()
                    y = topMargin
                End If
                .Print(leftMargin, y, Task(n).Text)
                .WriteBox(leftMargin, y + 6, -ConfigState.ExportDpi, -40, Text3(n).Text)
                y = y + 50
            Next
            For page As Integer = 1 To .PageCount
                .CurrentPage = page
                For row As Integer = 6 To 7
                    .TextAlignment = Choose(setup(row + 2, column) + 1, TextAlignment.Left, TextAlignment.Center, TextAlignment.Right)
                    y = IIf(row = 6, setup(4, column) * 25.4, .PageHeight - setup(5, column) * 25.4 - 5)
                    .Write(leftMargin, y, -ConfigState.ExportDpi, -5, CStr(setup(row, column)).Replace("&[Pages]", CStr(.PageCount)).Replace("&[Page]", CStr(page)).Replace("&[Date]", Today.ToShortDateString()).Replace("&[Time]", TimeOfDay.ToShortTimeString()).Replace("&[File]", Me.Text))
                Next
            Next
            host.Controls.Add(main.VpePrinter)
            .Visible = True
            .BringToFront()
            .Preview()
        End With
        main.mucPrintPreview = 0
        main.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Page preview of the manuscript (views 2 and 3): the main window's preview pane shows the
    ''' pages of the view's text control.
    ''' </summary>
    Public Overrides Sub TXmnuFile_PrintPreview()
        Dim main As PageViewer.BlockEditorForm = AppContext.MainFormAccessor.GetMdiForm()
        main.PrevBox.Visible = True
        main.PrevBox.BringToFront()
        main.VpePrinter.Visible = False
        main.PrevTxText1.Visible = True
        If ModeBOS = 2 Then main.AttachTextControl(TXText2) Else main.AttachTextControl(TXText1)
        main.SetEditCommandsEnabled(False)
    End Sub

    ''' <summary>
    ''' Fits the blocks area to the window less the scroll bars' room, before the main window
    ''' places the bars.
    ''' </summary>
    Public Overrides Sub SetTextHeight()
        Splitter.Dock = DockStyle.None
        Splitter.SetBounds(0, 0, Math.Max(ClientSize.Width - VScroll1.Width, 0), Math.Max(ClientSize.Height - HScroll1.Height, 0))
    End Sub

    ''' <summary>
    ''' Shows the main window's tools that fit this window's view: the block style list in view 1,
    ''' the script style list and the layout and document text tools in the manuscript views; the
    ''' Manuscript button is checked in view 3, and the Outline Mode tool leads back from view 2.
    ''' </summary>
    Public Overrides Sub MenuVisibility()
        Dim tools = AppContext.MainFormAccessor.GetMdiForm().SSActiveToolBars1New.Tools
        tools("ID_Style").SharedProps.Visible = (ModeBOS = 1)
        tools("id_StyleTX").SharedProps.Visible = (ModeBOS <> 1)
        For Each key As String In New String() {"id_DisplayLayoutNormal", "id_DisplayLayoutPage", "id_DisplayLayoutPrint", "id_EditSelectAll", "id_EditPasteText", _
                                                "id_DisplayRuler", "id_DisplayStatusBar", "id_ToolsTextColor", "id_ToolsHighlightColor", "id_ToolsPageColor"}
            tools(key).SharedProps.Enabled = (ModeBOS <> 1)
        Next
        CType(tools("id_DisplayManuscript"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked = (ModeBOS = 3)
        tools("id_DisplayOutlineMode").SharedProps.Caption = If(ModeBOS = 2, "&Blocks View", "&Outline Mode")
    End Sub

    ''' <summary>
    ''' Brings the power panel in step with the block just changed from the main window: the
    ''' active block text (or footnote) is copied into the panel's text (or footnote) box.
    ''' </summary>
    Public Overrides Sub SyncPanelWithBlockContents_Forotherforms()
        Dim panel = AppContext.MainFormAccessor.PowerPanelForm()
        If Not TypeOf MyActiveControl Is RichTextBox Then Exit Sub
        If Array.IndexOf(Text3f, MyActiveControl) >= 0 Then
            panel.Text1f.Rtf = CType(MyActiveControl, RichTextBox).Rtf
        Else
            panel.Text1.Rtf = CType(MyActiveControl, RichTextBox).Rtf
        End If
    End Sub

End Class
End Namespace
