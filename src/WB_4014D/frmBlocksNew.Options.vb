Option Strict Off
Option Explicit On
Namespace WB_4014D
Partial Public Class frmBlocksNew

    ''' <summary>
    ''' Keeps the colour dialog's custom colours (ConfigState.RecentDocumentPositions) for the next
    ''' run: they are written, comma-separated, to the program's saved settings, where the Options
    ''' dialog reads them back when it first opens.
    ''' </summary>
    Public Sub CustomColorWrite()
        SaveSetting(WritersBlocks.State.AppSettings.RegistrySectionName, "Options", "CustomColors", String.Join(",", Array.ConvertAll(ApiState.ConfigState.RecentDocumentPositions, Function(c As Integer) CStr(c))))
    End Sub
End Class
End Namespace
