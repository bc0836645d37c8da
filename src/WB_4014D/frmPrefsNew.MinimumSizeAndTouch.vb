Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing.PrinterSettings
Imports System.Drawing.Design
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Shared
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors

Namespace WB_4014D
Partial Public Class frmPrefsNew
	Inherits frmBase

	''' <summary>
	''' SelectedIndexChanged also fires when code sets the index, so any new pick in
	''' cmbBlockSizeMinimum, made by the user or by code, sets _preferenceState to 1, whatever item
	''' is chosen.
	''' </summary>
	Private Sub MarkBlockSizeMinimumChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbBlockSizeMinimum.SelectedIndexChanged
		_preferenceState = 1
	End Sub

	''' <summary>
	''' Toggling the touch checkbox needs no action here.
	''' </summary>
	Private Sub chkEnableTouch_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkEnableTouch.CheckedChanged

	End Sub
End Class
End Namespace
