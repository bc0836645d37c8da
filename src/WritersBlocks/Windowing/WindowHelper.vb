' Gathers Windows helpers for the editor windows: native declarations for sending window messages
' and positioning windows, rich-edit message constants and modifier-key bit flags. It also checks
' the active child's focused control and pulls link-like text out of a string. CaptureActiveForm
' refreshes the module's cached active window and control from the main window, and
' CheckActiveRichText calls it first so those fields are current.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Namespace WritersBlocks.Windowing
Module WindowHelper
	
	Private activeFormObject As Object
	Private activeForm As WB_4014D.frmBase
	Private activeControl As System.Windows.Forms.Control
	'*******************************************************************************
	'General functions for Windows 95.
	'*******************************************************************************
	
	Public Declare Function SendMessage Lib "user32"  Alias "SendMessageA"(ByVal windowHandle As Integer, ByVal message As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
	Private Declare Function SetWindowLong Lib "user32"  Alias "SetWindowLongA"(ByVal windowHandle As Integer, ByVal index As Integer, ByVal newValue As Integer) As Integer
	Private Declare Function CallWindowProc Lib "user32"  Alias "CallWindowProcA"(ByVal previousProc As Integer, ByVal windowHandle As Integer, ByVal message As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
	Private Declare Sub CopyMemory Lib "kernel32"  Alias "RtlMoveMemory"(ByRef destination As Object, ByRef source As Object, ByVal length As Integer)
	Private Structure WindowPlacement
		Dim Origin As RgbTriple
		Dim Extent As RectBounds
	End Structure
	Private Structure RgbTriple
		Dim Red As Integer
		Dim Green As Integer
		Dim Blue As Integer
	End Structure
	Private Structure RectBounds
		Dim Left As Integer
		Dim Top As Integer
		Dim Right As Integer
		Dim Bottom As Integer
	End Structure
	Public Declare Function SetWindowPos Lib "user32"  Alias "SetWindowPos"(ByVal windowHandle As Integer, ByVal insertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer, ByVal flags As Integer) As Integer
	Private placement As WindowPlacement
	Private colorTriple As RgbTriple
	Private previousWindowProc As Integer
	Private Const GwlWndProc As Short = -4
	Private Const WmUser As Short = 1024
	Private Const WmNotify As Short = 78
	Private Const SwpNoMove As Short = 2
	Private Const SwpShowWindow As Short = 64
	Private Const EmGetEventMask As Integer = 1083
	Private Const EmSetEventMask As Integer = 1093
	Private Const EnmRequestResize As Integer = &H40000
	Private Const EnRequestResize As Short = 1793
	Public Const RichEditMessage As Integer = &H4E0
	Public Const RichEditNotify As Integer = &H4E1
	''' <summary>
	''' Each modifier is a distinct bit, so several can be combined with Or; Shift plus Control
	''' gives 3.
	''' </summary>
	Public Const ModifierShift As Short = 1
	Public Const ModifierControl As Short = 2
	Public Const ModifierAlt As Short = 4
	Public Const ModifierExtra As Short = 8
	Public Const ModifierMeta As Short = 16
	Public SelectionMode As Short
	Private Const WmCut As Short = &H300S
	Public CharacterDelay As Integer
	Public ScrollRetries As Integer
	Public Const EmSetSelMessage As Integer = &H441
	Public Const NoFlags As Short = 0
	Public FirstVisibleLine As Integer
	Public LastVisibleLine As Integer
	
	''' <summary>
	''' Copies the main window's active MDI child and active control into the module fields; those
	''' fields keep the last captured values, so read them only after this runs.
	''' </summary>
	Private Sub CaptureActiveForm()
		activeForm = AppContext.MainFormAccessor.MainForm.ActiveMdiChild
		activeFormObject = activeForm
		activeControl = AppContext.MainFormAccessor.MainForm.MyActiveControl
	End Sub
	
	Public Sub CheckActiveRichText()
		CaptureActiveForm()
		
		If TypeOf activeForm.MyActiveControl Is RichTextBox Then
			Dim controlName As Object
			controlName = activeForm.MyActiveControl.Name
			If (controlName <> "Text3") AndAlso (controlName <> "Text3f") Then
			End If
		End If
	End Sub

    ''' <summary>
    ''' Returns every link-like match in text, each followed by CrLf, so a non-empty result always
    ''' ends in a line break and text with no match yields an empty string.
    ''' </summary>
    Public Function ExtractUrls(ByVal text As String) As String
		Dim urlPattern As System.Text.RegularExpressions.Regex
		Dim builder As System.Text.StringBuilder
		urlPattern = New System.Text.RegularExpressions.Regex("([^="":\s]+:)?//[^\s""]+")
		builder = New System.Text.StringBuilder("")
		Dim urlMatch As System.Text.RegularExpressions.Match
        For Each urlMatch In urlPattern.Matches(text)
            builder.Append(urlMatch.Value & vbCrLf)
        Next

        ExtractUrls = builder.ToString
    End Function
End Module
End Namespace
