Option Strict Off
Option Explicit On
Namespace WB_4014D
''' <summary>
''' The auto-type list dialog: a checked tree of the auto-type entries, grouped as the list file
''' (AutoTypeList.txt, shipped beside the program) groups them. A cleared entry is one the user
''' does not want corrected.
''' </summary>
Public Class frmAutoTypeList
    Inherits WB_4014D.frmBase

    Friend WithEvents tvwAutoType As TreeView
    Friend WithEvents cmdOK As Button
    Friend WithEvents cmdCancel As Button

    ''' <summary>
    ''' The list file beside the program: comment lines start with "#", "[Group]" starts a group,
    ''' and each entry is typed text, a tab, what it becomes, a tab, and 1 (on) or 0 (off).
    ''' </summary>
    Public Shared ReadOnly Property ListFile As String
        Get
            Return IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AutoTypeList.txt")
        End Get
    End Property

    ''' <summary>
    ''' Makes the dialog (the tree, OK and Cancel) and fills the tree from the list file.
    ''' </summary>
    Public Sub New()
        Me.Text = "Auto-Type List"
        Me.ClientSize = New Size(320, 360)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ShowInTaskbar = False
        tvwAutoType = New TreeView With {.Name = "tvwAutoType", .CheckBoxes = True, .Bounds = New Rectangle(10, 10, 300, 305)}
        cmdOK = New Button With {.Name = "cmdOK", .Text = "OK", .DialogResult = DialogResult.OK, .Bounds = New Rectangle(154, 325, 75, 25)}
        cmdCancel = New Button With {.Name = "cmdCancel", .Text = "Cancel", .DialogResult = DialogResult.Cancel, .Bounds = New Rectangle(235, 325, 75, 25)}
        Me.Controls.AddRange(New Control() {tvwAutoType, cmdOK, cmdCancel})
        Me.AcceptButton = cmdOK
        Me.CancelButton = cmdCancel
        LoadEntries()
    End Sub

    ''' <summary>
    ''' Fills the tree from the list file: a node per group, under it a node per entry ("teh -> the"),
    ''' checked when the entry is on. The entry's two texts are kept in its Tag.
    ''' </summary>
    Public Sub LoadEntries()
        Dim group As TreeNode = Nothing
        tvwAutoType.Nodes.Clear()
        For Each line As String In IO.File.ReadAllLines(ListFile)
            If line = "" OrElse line.StartsWith("#") Then Continue For
            If line.StartsWith("[") Then
                group = tvwAutoType.Nodes.Add(line.Trim("["c, "]"c))
                group.Checked = True
            Else
                Dim parts() As String = line.Split(ControlChars.Tab)
                Dim entry As TreeNode = group.Nodes.Add(parts(0) & "  ->  " & parts(1))
                entry.Tag = parts(0) & ControlChars.Tab & parts(1)
                entry.Checked = (parts(2) = "1")
                If Not entry.Checked Then group.Checked = False
            End If
        Next
        tvwAutoType.ExpandAll()
    End Sub

    ''' <summary>
    ''' Writes the tree back to the list file, keeping its comment lines: each entry is on (1) when
    ''' its node is checked.
    ''' </summary>
    Public Sub SaveEntries()
        Dim lines As New List(Of String)(Array.FindAll(IO.File.ReadAllLines(ListFile), Function(l As String) l.StartsWith("#")))
        For Each group As TreeNode In tvwAutoType.Nodes
            lines.Add("[" & group.Text & "]")
            For Each entry As TreeNode In group.Nodes
                lines.Add(entry.Tag & ControlChars.Tab & IIf(entry.Checked, "1", "0"))
            Next
        Next
        IO.File.WriteAllLines(ListFile, lines.ToArray())
    End Sub

    'Ticking or clearing a group does the same to all its entries.
    Private Sub tvwAutoType_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles tvwAutoType.AfterCheck
        If e.Action = TreeViewAction.Unknown Then Exit Sub
        For Each entry As TreeNode In e.Node.Nodes
            entry.Checked = e.Node.Checked
        Next
    End Sub

    'Cancel puts the ticks back as the file has them, so applying the list changes nothing.
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        LoadEntries()
    End Sub
End Class
End Namespace
