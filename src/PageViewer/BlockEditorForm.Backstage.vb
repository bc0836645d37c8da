' Creates maximized block child windows inside this MDI form, lays out the active block form's
' scroll bars, and drives the backstage panel's open, export, import and print preview buttons.
' New child windows go into the shared AppSettings.mdiChildBlocks array at
' AppSettings.BlockWindowIndex; layout and print preview go through ActiveBlocksForm. The export
' and import button groups each act like a radio group: a click clears the group, highlights one
' button and stores its name in mudExportButtonPressed or mudImportButtonPressed. Option Compare
' Text makes string comparisons in this file ignore case, so the Select Case matches on control
' names do too.
Option Compare Text
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolbars

Imports Microsoft.VisualBasic.Compatibility

Imports System.Runtime.InteropServices

Imports WritersBlocks.State
Namespace PageViewer
Partial Friend Class BlockEditorForm
    Inherits WB_4014D.frmBase
#Region "Methods"

    ' Subs and Functions Availible Thoughout Primary MDI Form
    Public Sub OpenNewChildWindow()
        ' The slot for the new window is AppSettings.BlockWindowIndex. ReDim Preserve resizes the
        ' array so that index is its upper bound. Entries up to it are kept and any above it are
        ' dropped.
        Dim NewIndex As Integer = AppSettings.BlockWindowIndex

        ReDim Preserve AppSettings.mdiChildBlocks(NewIndex) ' Resize the mdiChildBlocks array
        ' Each call builds a new frmBlocksNew, so calling twice with the same BlockWindowIndex
        ' replaces the form reference held in that slot.
        AppSettings.mdiChildBlocks(NewIndex) = New WB_4014D.frmBlocksNew
        ' Name and Tag both carry the slot index, so BlockWindowIndex = 3 gives the name
        ' "frmBlocksNew_3" and Tag 3.
        AppSettings.mdiChildBlocks(NewIndex).Name = "frmBlocksNew_" & NewIndex.ToString
        AppSettings.mdiChildBlocks(NewIndex).Tag = NewIndex
        AppSettings.mdiChildBlocks(NewIndex).MdiParent = Me
        AppSettings.mdiChildBlocks(NewIndex).WindowState = FormWindowState.Normal
        ' The bounds are set while the window is Normal and only then is it maximized, so the
        ' stored normal size fills this form's client area and a restore shows a full-size window.
        AppSettings.mdiChildBlocks(NewIndex).SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
        AppSettings.mdiChildBlocks(NewIndex).WindowState = FormWindowState.Maximized
        AppSettings.mdiChildBlocks(NewIndex).ControlBox = True

        AppSettings.mdiChildBlocks(NewIndex).mFirstTimeLoad = True

        ' mFirstTimeLoad was just set True, so this branch runs on every call.
        If AppSettings.mdiChildBlocks(NewIndex).mFirstTimeLoad = True Then
            ' IsLoading stays True for the whole of LoadMe. There is no Try block, so if LoadMe
            ' throws, both IsLoading and mFirstTimeLoad stay True.
            AppSettings.mdiChildBlocks(NewIndex).IsLoading = True

            AppSettings.mdiChildBlocks(NewIndex).LoadMe()

            AppSettings.mdiChildBlocks(NewIndex).IsLoading = False
            AppSettings.mdiChildBlocks(NewIndex).mFirstTimeLoad = False
        End If
    End Sub
    ''' <summary>
    ''' Places the active block form's horizontal bar, vertical bar and Command3D5 so they meet in
    ''' one corner. It then narrows the editor form when both threshold tests at the end pass.
    ''' </summary>
    Public Sub ArrangeScrollBars()
        ' SetTextHeight runs before any position is read, so the layout below uses the values it
        ' leaves.
        ActiveBlocksForm.SetTextHeight()
        ActiveBlocksForm.HScroll1.Visible = True
        ActiveBlocksForm.VScroll1.Visible = True
        ActiveBlocksForm.HScroll1.Left = ActiveBlocksForm.Splitter.Left
        ' Worked example: Height 9000, HScroll1.Height 255, a metric of 20 and TwipsPerPixelY 15
        ' give 9000 - 255 + 300 - 30 - 144 = 8871. The next line's +7 makes it 8878.
        ActiveBlocksForm.HScroll1.top = Me.Height - ActiveBlocksForm.HScroll1.Height + (GetScreenMetric(ScreenMetricIndex) * Microsoft.VisualBasic.Compatibility.VB6.TwipsPerPixelY) - (2 * Microsoft.VisualBasic.Compatibility.VB6.TwipsPerPixelY) - 144
        ActiveBlocksForm.HScroll1.top = ActiveBlocksForm.HScroll1.top + 7
        ' The bar stops short of the splitter distance by Command3D5's width, which leaves room
        ' for the button in the corner.
        ActiveBlocksForm.HScroll1.width = ActiveBlocksForm.Splitter.splitterdistance - ActiveBlocksForm.Command3D5.width
        ActiveBlocksForm.VScroll1.Left = ActiveBlocksForm.HScroll1.Right
        ' The vertical bar's height equals the horizontal bar's top, so it ends where the
        ' horizontal bar starts.
        ActiveBlocksForm.vScroll1.height = ActiveBlocksForm.HScroll1.top
        ActiveBlocksForm.Command3D5.Left = ActiveBlocksForm.vScroll1.Left
        ActiveBlocksForm.Command3D5.top = ActiveBlocksForm.HScroll1.top

        ' With And rather than AndAlso, both comparisons are always evaluated, so GetEditorForm is
        ' called even when the first test fails.
        If AppSettings.MultiplyByTen(AppContext.MainFormAccessor.GetEditorForm().Left) < 150 And AppSettings.MultiplyByTen(ActiveBlocksForm.Splitter.Panel1.Width) > 5000 Then
            ' Example: a SplitterDistance of 6000 and a vScroll1.Width of 255 set the editor
            ' form's width to 5745.
            AppContext.MainFormAccessor.GetEditorForm().Width = ActiveBlocksForm.Splitter.SplitterDistance - ActiveBlocksForm.vScroll1.Width
        End If

    End Sub
    ''' <summary>
    ''' Runs when the VpePrinter window is destroyed and returns the form from preview to editing.
    ''' </summary>
    Private Sub OnResetToolbarState(sender As Object, e As EventArgs) Handles VpePrinter.AfterDestroyWindow
        Dim tool As ToolBase
        Dim enumerator As ToolEnumerator

        enumerator = Me.SSActiveToolBars1New.Tools.GetEnumerator

        ' Every tool in SSActiveToolBars1New is enabled first. MenuVisibility then runs after this
        ' blanket enable, so whatever it sets is what remains.
        Do While enumerator.MoveNext
            tool = enumerator.Current
            tool.SharedProps.Enabled = True
        Loop

        ActiveBlocksForm.MenuVisibility()
        ActiveBlocksForm.Timer4.Start()


        ' The preview box on the MDI form and the VpePrinter control are hidden only after the
        ' toolbars and timer are restored.
        AppContext.MainFormAccessor.GetMdiForm().PrevBox.Visible = False
        Me.VpePrinter.Visible = False

    End Sub
    ''' <summary>
    ''' Marshalable records. VB structures use sequential layout, so the fields are laid out in
    ''' declaration order.
    ''' </summary>
    Private Structure PrinterSetupRecord
        Dim Field1 As Integer
        Dim Field2 As Integer
        Dim Field3 As Integer
        Dim Field4 As Integer
        Dim Field5 As Integer
        Dim Field6 As Integer
        Dim Field7 As Integer
        Dim Field8 As Integer
        Dim Field9 As Short
        Dim Field10 As Short
    End Structure

    Private Structure PrinterDeviceRecord
        Dim Field1 As Integer
        Dim Field2 As Integer
        Dim Field3 As Integer
        Dim Field4 As Integer
        Dim Field5 As Integer
        ''' <summary>
        ''' MarshalAs ByValArray with SizeConst 128 marshals Buffer inline as exactly 128
        ''' characters. VBFixedString(128) gives it a fixed length of 128 in VB file I/O. The array
        ''' itself is Nothing until code assigns it.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=128), VBFixedString(128)> Dim Buffer() As Char
        Dim Field7 As Short
        Dim Field8 As Short
        Dim Field9 As Short
        Dim Field10 As Byte
        Dim Field11 As Byte
    End Structure

    Private Structure ScrollMetricsRecord
        Dim Field1 As Integer
        Dim Field2 As Integer
        Dim Field3 As Integer
        Dim Field4 As Integer
        Dim Field5 As Integer
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=128), VBFixedString(128)> Dim Buffer() As Char
    End Structure

    Private Sub OnNoOpClick(sender As Object, e As EventArgs)
    End Sub

#End Region
#Region "Placeholders"
    ' -Placeholder Events
    Private Sub OnVpePrinterLoad(sender As Object, e As EventArgs) Handles VpePrinter.Load
    End Sub

    Private Sub OnPrevBoxPaint(sender As Object, e As PaintEventArgs) Handles PrevBox.Paint
    End Sub

    Private Sub OnStageIdle(sender As Object, e As EventArgs)

    End Sub
#End Region
#Region "BStage SubFormEvents"
    '####################################
    '--      BStage  SubFormEvents   --
    '####################################

    Private Sub OnOpenRecentClick(sender As Object, e As EventArgs) Handles cmdBStageOpenRecentFiles.Click
        ' New Color is an empty color, which clears the highlight. Only the clicked button among
        ' the four open options keeps LightSteelBlue.
        cmdBStageOpenRecentFiles.Appearance.BackColor = Color.LightSteelBlue
        cmdBStageOpenComputer.Appearance.BackColor = New Color
        cmdBStageOpenSampleFiles.Appearance.BackColor = New Color
        cmdBStageOpenTutorialFiles.Appearance.BackColor = New Color
    End Sub

    Private Sub OnOpenComputerClick(sender As Object, e As EventArgs) Handles cmdBStageOpenComputer.Click
        cmdBStageOpenRecentFiles.Appearance.BackColor = New Color
        cmdBStageOpenComputer.Appearance.BackColor = Color.LightSteelBlue
        cmdBStageOpenSampleFiles.Appearance.BackColor = New Color
        cmdBStageOpenTutorialFiles.Appearance.BackColor = New Color
    End Sub

    Private Sub OnOpenSampleClick(sender As Object, e As EventArgs) Handles cmdBStageOpenSampleFiles.Click
        cmdBStageOpenRecentFiles.Appearance.BackColor = New Color
        cmdBStageOpenComputer.Appearance.BackColor = New Color
        cmdBStageOpenSampleFiles.Appearance.BackColor = Color.LightSteelBlue
        cmdBStageOpenTutorialFiles.Appearance.BackColor = New Color
    End Sub

    Private Sub OnOpenTutorialClick(sender As Object, e As EventArgs) Handles cmdBStageOpenTutorialFiles.Click
        cmdBStageOpenRecentFiles.Appearance.BackColor = New Color
        cmdBStageOpenComputer.Appearance.BackColor = New Color
        cmdBStageOpenSampleFiles.Appearance.BackColor = New Color
        cmdBStageOpenTutorialFiles.Appearance.BackColor = Color.LightSteelBlue
    End Sub


    Private Sub OnPrintPreviewBackClick(sender As Object, e As EventArgs) Handles UltraButton6.Click

    End Sub

    ''' <summary>
    ''' Every button and label in the export group is cleared first, and only the one whose name
    ''' matches is highlighted and shown. The sender's name is stored even when it matches no case.
    ''' In that case every button in the group is left cleared and every label hidden.
    ''' </summary>
    Public Sub SelectExportOption(sender As Infragistics.Win.Misc.UltraButton)
        mudExportButtonPressed = sender.Name
        cmdBStageExportPDF.Appearance.BackColor = New Color
        cmdBStageExportDocx.Appearance.BackColor = New Color
        cmdBStageExportDoc.Appearance.BackColor = New Color
        cmdBStageExportRTF.Appearance.BackColor = New Color
        cmdBStageExportHTML.Appearance.BackColor = New Color
        cmdBStageExportTXT.Appearance.BackColor = New Color

        lblBStageExportPDF.Visible = False
        lblBStageExportDocx.Visible = False
        lblBStageExportDoc.Visible = False
        lblBStageExportRTF.Visible = False
        lblBStageExportHTML.Visible = False
        lblBStageExportTXT.Visible = False

        ' Each case string must equal a control name, ignoring case, so renaming a button without
        ' changing its string here leaves that button unhighlighted.
        Select Case sender.Name
            Case "cmdBStageExportPDF"
                cmdBStageExportPDF.Appearance.BackColor = Color.LightSteelBlue
                lblBStageExportPDF.Visible = True
            Case "cmdBStageExportDocx"
                cmdBStageExportDocx.Appearance.BackColor = Color.LightSteelBlue
                lblBStageExportDocx.Visible = True
            Case "cmdBStageExportDoc"
                cmdBStageExportDoc.Appearance.BackColor = Color.LightSteelBlue
                lblBStageExportDoc.Visible = True
            Case "cmdBStageExportRTF"
                cmdBStageExportRTF.Appearance.BackColor = Color.LightSteelBlue
                lblBStageExportRTF.Visible = True
            Case "cmdBStageExportHTML"
                cmdBStageExportHTML.Appearance.BackColor = Color.LightSteelBlue
                lblBStageExportHTML.Visible = True
            Case "cmdBStageExportTXT"
                cmdBStageExportTXT.Appearance.BackColor = Color.LightSteelBlue
                lblBStageExportTXT.Visible = True
        End Select


    End Sub
    ''' <summary>
    ''' Works the same way as SelectExportOption, for the import group, and records the choice in
    ''' mudImportButtonPressed.
    ''' </summary>
    Public Sub SelectImportOption(sender As Infragistics.Win.Misc.UltraButton)
        mudImportButtonPressed = sender.Name
        cmdBStageImportPDF.Appearance.BackColor = New Color
        cmdBStageImportDocx.Appearance.BackColor = New Color
        cmdBStageImportDoc.Appearance.BackColor = New Color
        cmdBStageImportRTF.Appearance.BackColor = New Color
        cmdBStageImportHTML.Appearance.BackColor = New Color
        cmdBStageImportTXT.Appearance.BackColor = New Color


        lblBStageImportPDF.Visible = False
        lblBStageImportDocx.Visible = False
        lblBStageImportDoc.Visible = False
        lblBStageImportRTF.Visible = False
        lblBStageImportHTML.Visible = False
        lblBStageImportTXT.Visible = False

        Select Case sender.Name
            Case "cmdBStageImportPDF"
                cmdBStageImportPDF.Appearance.BackColor = Color.LightSteelBlue
                lblBStageImportPDF.Visible = True
            Case "cmdBStageImportDocx"
                cmdBStageImportDocx.Appearance.BackColor = Color.LightSteelBlue
                lblBStageImportDocx.Visible = True
            Case "cmdBStageImportDoc"
                cmdBStageImportDoc.Appearance.BackColor = Color.LightSteelBlue
                lblBStageImportDoc.Visible = True
            Case "cmdBStageImportRTF"
                cmdBStageImportRTF.Appearance.BackColor = Color.LightSteelBlue
                lblBStageImportRTF.Visible = True
            Case "cmdBStageImportHTML"
                cmdBStageImportHTML.Appearance.BackColor = Color.LightSteelBlue
                lblBStageImportHTML.Visible = True
            Case "cmdBStageImportTXT"
                cmdBStageImportTXT.Appearance.BackColor = Color.LightSteelBlue
                lblBStageImportTXT.Visible = True
        End Select


    End Sub
#End Region
#Region "BStage Export Section"
    '--    Export    --
    Private Sub OnExportPdfClick(sender As Object, e As EventArgs) Handles cmdBStageExportPDF.Click
        ' CType throws InvalidCastException if the sender is not an UltraButton. These handlers
        ' are attached only to UltraButtons.
        SelectExportOption(CType(sender, Infragistics.Win.Misc.UltraButton))
    End Sub

    Private Sub OnExportDocxClick(sender As Object, e As EventArgs) Handles cmdBStageExportDocx.Click
        SelectExportOption(CType(sender, Infragistics.Win.Misc.UltraButton))
    End Sub

    Private Sub OnExportDocClick(sender As Object, e As EventArgs) Handles cmdBStageExportDoc.Click
        SelectExportOption(CType(sender, Infragistics.Win.Misc.UltraButton))
    End Sub

    Private Sub OnExportRtfClick(sender As Object, e As EventArgs) Handles cmdBStageExportRTF.Click
        SelectExportOption(CType(sender, Infragistics.Win.Misc.UltraButton))
    End Sub

    Private Sub OnExportHtmlClick(sender As Object, e As EventArgs) Handles cmdBStageExportHTML.Click
        SelectExportOption(CType(sender, Infragistics.Win.Misc.UltraButton))
    End Sub

    Private Sub OnExportTxtClick(sender As Object, e As EventArgs) Handles cmdBStageExportTXT.Click
        SelectExportOption(CType(sender, Infragistics.Win.Misc.UltraButton))
    End Sub
#End Region
#Region "BStage Import Section"
    '--    Import    --
    Private Sub OnImportPdfClick(sender As Object, e As EventArgs) Handles cmdBStageImportPDF.Click
        ' Every import click handler sends its own button through the shared selector, so the
        ' highlight logic lives in one place.
        SelectImportOption(CType(sender, Infragistics.Win.Misc.UltraButton))
    End Sub

    Private Sub OnImportDocxClick(sender As Object, e As EventArgs) Handles cmdBStageImportDocx.Click
        SelectImportOption(CType(sender, Infragistics.Win.Misc.UltraButton))
    End Sub

    Private Sub OnImportDocClick(sender As Object, e As EventArgs) Handles cmdBStageImportDoc.Click
        SelectImportOption(CType(sender, Infragistics.Win.Misc.UltraButton))
    End Sub

    Private Sub OnImportRtfClick(sender As Object, e As EventArgs) Handles cmdBStageImportRTF.Click
        SelectImportOption(CType(sender, Infragistics.Win.Misc.UltraButton))
    End Sub

    Private Sub OnImportHtmlClick(sender As Object, e As EventArgs) Handles cmdBStageImportHTML.Click
        SelectImportOption(CType(sender, Infragistics.Win.Misc.UltraButton))
    End Sub

    Private Sub OnImportTxtClick(sender As Object, e As EventArgs) Handles cmdBStageImportTXT.Click
        SelectImportOption(CType(sender, Infragistics.Win.Misc.UltraButton))
    End Sub
    ''' <summary>
    ''' The action depends on ActiveBlocksForm.ModeBOS: mode 1 takes the menuFPrintPreview_ path
    ''' with a wait cursor, modes 2 and 3 take the TX path, and any other value does nothing.
    ''' </summary>
    Private Sub OnPrintPreviewClick(sender As Object, e As EventArgs)
        Select Case ActiveBlocksForm.ModeBOS
            Case 1
                ' mucPrintPreview is set to 1 before the preview call, so the code that call
                ' reaches can read it.
                mucPrintPreview = 1
                ' The wait cursor is set here and is not reset in this method.
                Me.Cursor = Cursors.WaitCursor
                ActiveBlocksForm.menuFPrintPreview_()
            ' Modes 2 and 3 change neither mucPrintPreview nor the cursor.
            Case 2, 3
                ActiveBlocksForm.TXmnuFile_PrintPreview()

        End Select
    End Sub

    Private Sub OnPrintPreviewPanelClick(sender As Object, e As EventArgs) Handles pnlBStage7PrintPreview.Click

    End Sub

    Private Sub OnPrintPreviewPanelPaint(sender As Object, e As PaintEventArgs) Handles pnlBStage7PrintPreview.Paint

    End Sub

    ''' <summary>
    ''' Like the mode 1 path of OnPrintPreviewClick, but it goes through menuFPrintPreview_frmMDI
    ''' and does not check ModeBOS.
    ''' </summary>
    Private Sub OnMdiPrintPreviewClick(sender As Object, e As EventArgs) Handles cmdHidePrevMDIvpePreview.Click
        mucPrintPreview = 1
        Me.Cursor = Cursors.WaitCursor
        ActiveBlocksForm.menuFPrintPreview_frmMDI()
    End Sub

    Private Sub OnSecondaryIdle(sender As Object, e As EventArgs)

    End Sub


#End Region



End Class
End Namespace
