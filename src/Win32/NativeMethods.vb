Option Strict Off
Option Explicit On

Namespace Win32
''' <summary>
''' Window messages that the power panel sends to the active control of the blocks window.
''' </summary>
Public Class NativeMethods
    ''' <summary>
    ''' Sends a message with a number as lParam to the window and returns the window's answer.
    ''' </summary>
    Public Declare Function SendMessageLong Lib "user32" Alias "SendMessageA" (ByVal hWnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
End Class
End Namespace
