Option Strict Off
Option Explicit On

Namespace AppContext
''' <summary>
''' The power panel (FontFormatting.BoldToggleForm) and the record of a select-block run.
''' </summary>
Partial Public Module MainFormAccessor

    Private _powerPanel As FontFormatting.BoldToggleForm
    Private _selectBlockRecord As New SelectBlockRecord

    ''' <summary>
    ''' The power panel, the one that edits the selected block's title, text and footnote; made on
    ''' first use and again after it was closed.
    ''' </summary>
    Friend Function CurrentPowerPanel() As FontFormatting.BoldToggleForm
        If _powerPanel Is Nothing OrElse _powerPanel.IsDisposed Then _powerPanel = New FontFormatting.BoldToggleForm
        Return _powerPanel
    End Function

    ''' <summary>
    ''' The power panel (the main window's display tool shows it).
    ''' </summary>
    Friend Function PowerPanelForm() As FontFormatting.BoldToggleForm
        Return CurrentPowerPanel()
    End Function

    ''' <summary>
    ''' Makes the given panel the current one; Nothing lets the closing panel go, so the next call
    ''' makes a new one.
    ''' </summary>
    Friend Sub SetCurrentPowerPanel(ByVal panel As FontFormatting.BoldToggleForm)
        _powerPanel = panel
    End Sub

    ''' <summary>
    ''' The record of the current run over the selected blocks.
    ''' </summary>
    Public Function ExecuteRecord_SelectBlock() As SelectBlockRecord
        Return _selectBlockRecord
    End Function

End Module

''' <summary>
''' Where a run over the selected blocks starts.
''' </summary>
Public Class SelectBlockRecord
    ''' <summary>
    ''' The first CellValues row the run takes (1 = from the first block).
    ''' </summary>
    Public iFirstRecord As Integer
End Class
End Namespace
