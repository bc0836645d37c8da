Option Strict Off
Option Explicit On

Namespace AppContext
''' <summary>
''' Hands out the program's forms: the main window (the MDI parent), the active blocks window and
''' the dialog host. Other parts of this module live in MainFormAccessor.*.vb.
''' </summary>
Partial Public Module MainFormAccessor

    Private _dialogHost As DialogHostForm

    ''' <summary>
    ''' The main window, the program's one MDI parent.
    ''' </summary>
    Friend Function MainForm() As PageViewer.BlockEditorForm
        Return My.Forms.BlockEditorForm
    End Function

    ''' <summary>
    ''' The main window (its toolbars).
    ''' </summary>
    Friend Function GetMainForm() As PageViewer.BlockEditorForm
        Return My.Forms.BlockEditorForm
    End Function

    ''' <summary>
    ''' The main window (its print preview host).
    ''' </summary>
    Friend Function GetMdiForm() As PageViewer.BlockEditorForm
        Return My.Forms.BlockEditorForm
    End Function

    ''' <summary>
    ''' The main window (its rendering options).
    ''' </summary>
    Friend Function GetBlockEditorForm() As PageViewer.BlockEditorForm
        Return My.Forms.BlockEditorForm
    End Function

    ''' <summary>
    ''' The main window (its font size and pending selection).
    ''' </summary>
    Friend Function MainEditor() As PageViewer.BlockEditorForm
        Return My.Forms.BlockEditorForm
    End Function

    ''' <summary>
    ''' The active blocks window, Nothing when the active child is none.
    ''' </summary>
    Public Function GetBlocksForm() As WB_4014D.frmBlocksNew
        Return TryCast(My.Forms.BlockEditorForm.ActiveMdiChild, WB_4014D.frmBlocksNew)
    End Function

    ''' <summary>
    ''' The window that holds the blocks being edited: the active blocks window.
    ''' </summary>
    Public Function GetEditorForm() As Form
        Return GetBlocksForm()
    End Function

    ''' <summary>
    ''' The dialog host with the colour, font and file dialogs; made on first use.
    ''' </summary>
    Public Function DialogHost() As DialogHostForm
        If _dialogHost Is Nothing OrElse _dialogHost.IsDisposed Then _dialogHost = New DialogHostForm
        Return _dialogHost
    End Function

    ''' <summary>
    ''' Lets the dialog host go; the next DialogHost call makes a new one.
    ''' </summary>
    Public Sub ReleaseDialogHost(ByVal unused As Object)
        If _dialogHost IsNot Nothing Then _dialogHost.Dispose()
        _dialogHost = Nothing
    End Sub

End Module

''' <summary>
''' A small hidden form that holds the common dialogs the other forms open.
''' </summary>
Public Class DialogHostForm
    Inherits Form

    ''' <summary>
    ''' The colour, font and open-file dialogs the other forms open.
    ''' </summary>
    Public ColorPicker As New ColorDialog
    Public FontPicker As New FontDialog
    Public FilePicker As New OpenFileDialog

    ''' <summary>
    ''' Makes the small host, kept out of the taskbar.
    ''' </summary>
    Public Sub New()
        Me.Text = "Dialogs"
        Me.ShowInTaskbar = False
        Me.Size = New Size(120, 40)
    End Sub

    ''' <summary>
    ''' The dialogs go with the form.
    ''' </summary>
    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then
            ColorPicker.Dispose()
            FontPicker.Dispose()
            FilePicker.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
End Namespace
