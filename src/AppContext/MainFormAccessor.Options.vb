Option Strict Off
Option Explicit On
Namespace AppContext
Partial Public Module MainFormAccessor

    ''' <summary>
    ''' The auto-type list dialog last handed out; ApplyAutoTypeList takes its ticks.
    ''' </summary>
    Private _autoTypeList As WB_4014D.frmAutoTypeList

    ''' <summary>
    ''' Returns a new auto-type list dialog, filled from the auto-type list file.
    ''' </summary>
    Public Function AutoTypeListForm() As WB_4014D.frmAutoTypeList
        _autoTypeList = New WB_4014D.frmAutoTypeList
        Return _autoTypeList
    End Function

    ''' <summary>
    ''' Applies the auto-type list dialog's ticks: the entries it shows on or off are written to the
    ''' list file, and the dialog is let go.
    ''' </summary>
    Public Sub ApplyAutoTypeList(ByVal owner As Object)
        If _autoTypeList Is Nothing Then Exit Sub
        _autoTypeList.SaveEntries()
        _autoTypeList.Dispose()
        _autoTypeList = Nothing
    End Sub

    ''' <summary>
    ''' Drops the changes staged in every open Options dialog: each shows the stored settings again,
    ''' which stay as they were.
    ''' </summary>
    Public Sub DiscardPreferenceChanges(ByVal owner As Object)
        For Each frm As Form In Application.OpenForms
            If TypeOf frm Is WB_4014D.frmPrefsNew Then CType(frm, WB_4014D.frmPrefsNew).LoadOptions()
        Next
    End Sub
End Module
End Namespace
