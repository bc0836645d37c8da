Option Strict Off
Option Explicit On

Namespace WB_4014D
''' <summary>
''' The blocks document window (MDI child): column labels, blocks (title, text, footnote) and the
''' manuscript text controls. Its other members live in frmBlocksNew.*.vb.
''' </summary>
Partial Public Class frmBlocksNew
    Inherits WB_4014D.frmBase

    ''' <summary>
    ''' Blocks a new window holds, in Columns columns.
    ''' </summary>
    Public Const DefaultBlockCount As Integer = 8
    Public Const Columns As Integer = 4

    ''' <summary>
    ''' Column labels, block titles and footnotes; index 0 is the design-time control, blocks run
    ''' 1..T (labels 1..Columns). The block texts are frmBase.Text3.
    ''' </summary>
    Public UserLabel() As RichTextBox
    Public Task() As TextBox
    Public Text3f() As RichTextBox
    ''' <summary>
    ''' The window's title box above the blocks.
    ''' </summary>
    Public Text5 As TextBox
    ''' <summary>
    ''' The manuscript text (view 3) and the outline text (view 2), with the ruler and status bar
    ''' of the manuscript views.
    ''' </summary>
    Public WithEvents TXText1 As TXTextControl.TextControl
    Public WithEvents TXText2 As TXTextControl.TextControl
    Public TXRuler1 As TXTextControl.RulerBar
    Public TXStatusBar1 As TXTextControl.StatusBar
    ''' <summary>
    ''' The View menu's Toolbar item: ticked while the main window's toolbar shows.
    ''' </summary>
    Public WithEvents mnuView_Toolbar As CheckBox

    ''' <summary>
    ''' True until the window's first load has finished, and while LoadMe runs (IsLoading).
    ''' </summary>
    Public mFirstTimeLoad As Boolean
    Public IsLoading As Boolean

    ''' <summary>
    ''' Sizes the settings tables once, when the first blocks window is made at the start.
    ''' </summary>
    Shared Sub New()
        ApiState.ConfigState.SizeSettingsTables()
    End Sub

    ''' <summary>
    ''' Makes an untitled window (Tag 0) in the blocks view with its controls.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.Name = "frmBlocksNew"
        Me.Text = "Untitled"
        Me.Tag = 0
        Me.ModeBOS = 1
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Loads the window: shows it (with its controls) in the view ModeBOS names.
    ''' </summary>
    Public Sub LoadMe()
        Me.Show()
    End Sub

    ''' <summary>
    ''' Builds the window's controls: the title box, column labels and blocks 1..T inside the
    ''' splitter's left pane, the scroll bars with their corner button, the manuscript text
    ''' controls with ruler and status bar (shown in views 2 and 3).
    ''' </summary>
    Private Sub InitializeComponent()
        Dim n As Integer
        Me.SuspendLayout()
        T = DefaultBlockCount
        Splitter = New SplitContainer With {.Name = "Splitter", .Dock = DockStyle.Fill, .Panel2Collapsed = True}
        HScroll1 = New HScrollBar With {.Name = "HScroll1", .Visible = False}
        VScroll1 = New VScrollBar With {.Name = "VScroll1", .Visible = False}
        Command3D5 = New Button With {.Name = "Command3D5", .Size = New Size(17, 17), .Visible = False}
        Timer4 = New Timer With {.Interval = 100}
        AddHandler Timer4.Tick, AddressOf Timer4_Tick
        Text5 = New TextBox With {.Name = "Text5", .Location = New Point(8, 8), .Width = 400}
        Splitter.Panel1.Controls.Add(Text5)
        Splitter.Panel1.AutoScroll = True

        ReDim UserLabel(Columns)
        ReDim Task(T)
        ReDim Text3(T)
        ReDim Text3f(T)
        For n = 0 To T
            Dim col As Integer = (n - 1) Mod Columns
            Dim row As Integer = (n - 1) \ Columns
            If n <= Columns Then
                UserLabel(n) = New RichTextBox With {.Name = "UserLabel", .BorderStyle = BorderStyle.None, .ScrollBars = RichTextBoxScrollBars.None, .Text = "Column " & n, .Tag = n, .Location = New Point(8 + col * 190, 40), .Size = New Size(180, 18), .Visible = n > 0}
                AddHandler UserLabel(n).Click, AddressOf UserLabel_Click
                Splitter.Panel1.Controls.Add(UserLabel(n))
            End If
            Dim top As Integer = 62 + row * 190
            Task(n) = New TextBox With {.Name = "Task", .Tag = n, .Location = New Point(8 + col * 190, top), .Width = 180, .Visible = n > 0}
            Text3(n) = New RichTextBox With {.Name = "Text3", .Tag = n, .Location = New Point(8 + col * 190, top + 22), .Size = New Size(180, 110), .Visible = n > 0}
            Text3f(n) = New RichTextBox With {.Name = "Text3f", .Tag = n, .Location = New Point(8 + col * 190, top + 134), .Size = New Size(180, 46), .Visible = n > 0}
            AddHandler Task(n).Enter, AddressOf Control_Enter
            AddHandler Text3(n).Enter, AddressOf Control_Enter
            AddHandler Text3f(n).Enter, AddressOf Control_Enter
            Splitter.Panel1.Controls.AddRange(New Control() {Task(n), Text3(n), Text3f(n)})
        Next
        AddHandler Text5.Enter, AddressOf Control_Enter

        TXRuler1 = New TXTextControl.RulerBar With {.Name = "TXRuler1", .Dock = DockStyle.Top, .Height = 25, .Visible = False}
        TXStatusBar1 = New TXTextControl.StatusBar With {.Name = "TXStatusBar1", .Dock = DockStyle.Bottom, .Height = 22, .Visible = False}
        TXText1 = New TXTextControl.TextControl With {.Name = "TXText1", .Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Bottom, .Visible = False}
        TXText2 = New TXTextControl.TextControl With {.Name = "TXText2", .Dock = DockStyle.Fill, .Visible = False}
        mnuView_Toolbar = New CheckBox With {.Name = "mnuView_Toolbar", .Text = "Toolbar", .AutoCheck = False, .Checked = True, .Anchor = AnchorStyles.Top Or AnchorStyles.Right, .Visible = False}
        Me.Controls.AddRange(New Control() {TXStatusBar1, mnuView_Toolbar, HScroll1, VScroll1, Command3D5, TXText1, TXText2, Splitter, TXRuler1})
        Me.ResumeLayout(False)
        MyActiveControl = Text3(1)
    End Sub

    ''' <summary>
    ''' A shown window opens in its view, with its blocks' shadows.
    ''' </summary>
    Private Sub frmBlocksNew_Load(sender As Object, e As EventArgs) Handles Me.Load
        AddHandler Splitter.Panel1.Paint, AddressOf DrawBlockShadows
        ShowView(ModeBOS)
    End Sub

    ''' <summary>
    ''' Each time the window is shown (LoadMe, File > New) it shows its column's stored settings.
    ''' </summary>
    Private Sub frmBlocksNew_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then ApplyOptions()
    End Sub

    ''' <summary>
    ''' Shows view mode: 1 the blocks, 2 the outline text (TXText2), 3 the manuscript text (TXText1)
    ''' with its ruler and status bar; the main window's tools follow the view.
    ''' </summary>
    Public Sub ShowView(ByVal mode As Integer)
        ModeBOS = mode
        Splitter.Visible = (mode = 1)
        TXText2.Visible = (mode = 2)
        TXText1.Visible = (mode = 3)
        TXRuler1.Visible = (mode = 3)
        TXStatusBar1.Visible = (mode = 3)
        mnuView_Toolbar.Visible = (mode <> 1)
        mnuView_Toolbar.BringToFront()
        frmBlocksNew_Resize(Me, EventArgs.Empty)
        If mode = 3 Then MyActiveControl = TXText1
        If mode = 2 Then MyActiveControl = TXText2
        MenuVisibility()
    End Sub

    ''' <summary>
    ''' Started when the print preview closes: once, gives the focus back to the active control.
    ''' </summary>
    Private Sub Timer4_Tick(sender As Object, e As EventArgs)
        Timer4.Stop()
        If MyActiveControl IsNot Nothing AndAlso MyActiveControl.Visible Then MyActiveControl.Focus()
    End Sub

    ''' <summary>
    ''' Keeps the manuscript text fitted when the window is resized.
    ''' </summary>
    Private Sub frmBlocksNew_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If TXText1 Is Nothing Then Exit Sub
        mnuView_Toolbar.SetBounds(Me.ClientSize.Width - 80, 2, 76, 21)
        TXText1.SetBounds(0, TXRuler1.Height, Math.Max(Me.ClientSize.Width, 100), Math.Max(Me.ClientSize.Height - TXRuler1.Height, 50))
        WriterBlocks.DocumentCommands.ArrangeLayout(Me)
    End Sub

    ''' <summary>
    ''' The focused field becomes the window's active control.
    ''' </summary>
    Private Sub Control_Enter(sender As Object, e As EventArgs) Handles TXText1.Enter, TXText2.Enter
        MyActiveControl = CType(sender, Control)
    End Sub

    ''' <summary>
    ''' Clicking a column label makes it the active control and its column the clicked one.
    ''' </summary>
    Private Sub UserLabel_Click(sender As Object, e As EventArgs)
        ClickedColumn = CInt(CType(sender, Control).Tag)
        MyActiveControl = CType(sender, Control)
    End Sub

    ''' <summary>
    ''' Closing an untitled window frees its slot (IsFreeSlot): the window closes, and a new empty one
    ''' waits in the slot until FindFreeWindowSlot hands the slot out again.
    ''' </summary>
    Private Sub frmBlocksNew_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim slot As Integer = CInt(Me.Tag)
        If e.CloseReason = CloseReason.UserClosing AndAlso slot > 0 AndAlso slot <= UBound(WritersBlocks.State.AppSettings.UntitledWindows) AndAlso WritersBlocks.State.AppSettings.UntitledWindows(slot) Is Me Then
            WritersBlocks.State.AppSettings.UntitledWindows(slot) = New WB_4014D.frmBlocksNew
            WritersBlocks.State.AppSettings.UntitledWindows(slot).MdiParent = Me.MdiParent
            WritersBlocks.State.AppSettings.ToggleStateList(slot).IsFreeSlot = True
        End If
    End Sub

    ''' <summary>
    ''' The View menu's Toolbar item shows or hides the main window's toolbar: the Standard and
    ''' Formatting toolbars, with their Display menu buttons, follow its tick.
    ''' </summary>
    Private Sub mnuView_Toolbar_Click(sender As Object, e As EventArgs) Handles mnuView_Toolbar.Click
        WriterBlocks.DocumentCommands.ToggleToolbar(Me)
        Dim manager = AppContext.MainFormAccessor.GetMdiForm().SSActiveToolBars1New
        CType(manager.Tools("id_DisplayHideStandardToolbar"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked = mnuView_Toolbar.Checked
        CType(manager.Tools("id_DisplayHideFormattingToolbar"), Infragistics.Win.UltraWinToolbars.StateButtonTool).Checked = mnuView_Toolbar.Checked
        manager.Toolbars("id_Standard").Visible = mnuView_Toolbar.Checked
        manager.Toolbars("id_Formatting").Visible = mnuView_Toolbar.Checked
    End Sub

End Class
End Namespace
