Option Strict Off
Option Explicit On
Namespace WB_4014D
Partial Public Class frmBlocksNew

    ''' <summary>
    ''' Keeps the colour dialog's custom colours (ConfigState.CustomColors) for the next
    ''' run: they are written, comma-separated, to the program's saved settings, where the Options
    ''' dialog reads them back when it first opens.
    ''' </summary>
    Public Sub CustomColorWrite()
        SaveSetting(WritersBlocks.State.AppSettings.RegistrySectionName, "Options", "CustomColors", String.Join(",", Array.ConvertAll(ApiState.ConfigState.CustomColors, Function(c As Integer) CStr(c))))
    End Sub

    ''' <summary>
    ''' The shadow colour drawn behind each block (DrawBlockShadows).
    ''' </summary>
    Public ShadowColor As Color

    ''' <summary>
    ''' Shows the window's column (BlockWindowIndex) of the settings the Options dialog keeps: the
    ''' background (BlockTitles row 25), shadow (22), block (PageNotes 21) and column (22) colours;
    ''' the title, text, footnote and column fonts with their colours (PageNotes 0, 7, 23 and 14
    ''' onward); the blocks per column (BlockTitles 6), and the column titles from the column title
    ''' text (7) and the first column number (9).
    ''' </summary>
    Public Sub ApplyOptions()
        Dim i, n As Integer
        Dim idx As Short = WritersBlocks.State.AppSettings.BlockWindowIndex
        Dim perColumn As Integer = Math.Max(CInt(Val(ApiState.ConfigState.BlockTitles(6, idx))), 1)
        Dim origin As Point = Splitter.Panel1.AutoScrollPosition
        Splitter.Panel1.BackColor = ColorTranslator.FromOle(CInt(Val(ApiState.ConfigState.BlockTitles(25, idx))))
        ShadowColor = ColorTranslator.FromOle(CInt(Val(ApiState.ConfigState.BlockTitles(22, idx))))
        Dim parts()() As Control = {Task, Text3, Text3f, UserLabel}
        Dim fontRows() As Integer = {0, 7, 23, 14}
        Dim colorRows() As Integer = {21, 21, 21, 22}
        For i = 0 To 3
            For Each part As Control In parts(i)
                part.Font = WritersBlocks.State.AppSettings.BuildFont(ApiState.ConfigState.PageNotes(fontRows(i), idx), CInt(Val(ApiState.ConfigState.PageNotes(fontRows(i) + 1, idx))), ApiState.ConfigState.PageNotes(fontRows(i) + 2, idx), ApiState.ConfigState.PageNotes(fontRows(i) + 3, idx), ApiState.ConfigState.PageNotes(fontRows(i) + 4, idx), ApiState.ConfigState.PageNotes(fontRows(i) + 5, idx))
                part.ForeColor = ColorTranslator.FromOle(CInt(Val(ApiState.ConfigState.PageNotes(fontRows(i) + 6, idx))))
                part.BackColor = ColorTranslator.FromOle(CInt(Val(ApiState.ConfigState.PageNotes(colorRows(i), idx))))
            Next
        Next
        For n = 1 To Columns
            UserLabel(n).Text = ApiState.ConfigState.BlockTitles(7, idx) & " " & (CInt(Val(ApiState.ConfigState.BlockTitles(9, idx))) + n - 1)
        Next
        ' Blocks fill a column from the top, then go on in the next column.
        For n = 1 To T
            Dim left As Integer = origin.X + 8 + ((n - 1) \ perColumn) * 190
            Dim top As Integer = origin.Y + 62 + ((n - 1) Mod perColumn) * 190
            Task(n).Location = New Point(left, top)
            Text3(n).Location = New Point(left, top + 22)
            Text3f(n).Location = New Point(left, top + 134)
        Next
        Splitter.Panel1.Invalidate()
    End Sub

    ''' <summary>
    ''' Draws each block's shadow, in ShadowColor, 4 pixels below and right of its title to footnote.
    ''' </summary>
    Private Sub DrawBlockShadows(sender As Object, e As PaintEventArgs)
        Using shadow As New SolidBrush(ShadowColor)
            For n As Integer = 1 To T
                Dim box As Rectangle = Rectangle.Union(Task(n).Bounds, Text3f(n).Bounds)
                box.Offset(4, 4)
                e.Graphics.FillRectangle(shadow, box)
            Next
        End Using
    End Sub
End Class
End Namespace
