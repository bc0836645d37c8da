' Declares native entry points for copying memory, taking addresses of managed values, setting and
' reading a device context's text and background colours, and opening Windows Help, plus the
' command values and message codes those calls use. Each routine is a Declare bound by alias, so
' one export can appear under several managed names with different parameter shapes.
Namespace App.Imports
    Module ApiImports

        Declare Sub CopyData Lib "apigid32.dll" Alias "agCopyData" (ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As Integer)
        Declare Function GetAddressForObject Lib "apigid32.dll" Alias "agGetAddressForObject" (ByRef p0 As Object) As Integer
        ''' <summary>
        ''' Binds the same agGetAddressForObject export as GetAddressForObject, but takes a String
        ''' by value instead of an Object by reference.
        ''' </summary>
        Declare Function GetAddressForStringObject Lib "apigid32.dll" Alias "agGetAddressForObject" (ByVal p0 As String) As Integer
        Declare Function GetAddressForVBString Lib "apigid32.dll" Alias "agGetAddressForVBString" (ByRef p0 As String) As Integer
        Declare Function GetStringFromLPSTR Lib "apigid32.dll" Alias "agGetStringFromLPSTR" (ByVal p0 As String) As String

        Declare Function SetTextColor Lib "gdi32" Alias "SetTextColor" (ByVal p0 As Integer, ByVal p1 As Integer) As Integer
        Declare Function GetTextColor Lib "gdi32" Alias "GetTextColor" (ByVal p0 As Integer) As Integer

        Declare Function SetBkColor Lib "gdi32" Alias "SetBkColor" (ByVal p0 As Integer, ByVal p1 As Integer) As Integer
        Declare Function GetBkColor Lib "gdi32" Alias "GetBkColor" (ByVal p0 As Integer) As Integer

        Declare Sub WinHelpA Lib "user32" Alias "WinHelpA" (ByVal p0 As Integer, ByVal p1 As String, ByVal p2 As Integer, ByVal p3 As Integer)
        ''' <summary>
        ''' Command values for the third argument of WinHelpA, p2; HELP_QUIT closes the help session
        ''' tied to the window handle given in p0.
        ''' </summary>
        Public Const HELP_CONTEXT As Short = 1
        Public Const HELP_QUIT As Short = 2
        Public Const HELP_INDEX As Short = 3
        Public Const HELP_HELPONHELP As Short = 4

        Public Const WM_KEYUP As Short = &H101
        Public Const WM_SYSKEYUP As Short = &H105

        Public Const SW_SHOWNORMAL As Short = 1
        Public Const SW_SHOWMINIMIZED As Short = 2

    End Module
End Namespace
