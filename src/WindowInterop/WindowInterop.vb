' Declares user32 entry points and numeric constants for reading and changing window styles,
' parents and positions, and for cursor coordinates, plus a point structure and some shared
' module-level values. The style constants are bit masks, combined with Or and removed with And
' Not, for the value that GetWindowLong returns for GwlStyle and SetWindowLong writes back.
' SetWindowPos with FrameChangedFlag then makes Windows redraw the frame. Handles pass as 32-bit
' Integers, and the Short constants widen to Integer when passed.
Namespace WindowInterop
Module WindowNativeMethods
    ''' <summary>
    ''' A negative index selects a system value rather than an extra-bytes offset; widened to
    ''' Integer it stays -16.
    ''' </summary>
    Public Const GwlStyle As Short = -16
    Public Const SizeBoxStyle As Integer = &H40000
    Public Const ChildStyle As Integer = &H40000000
    ''' <summary>
    ''' SetWindowPos flags combine with Or, for example FrameChangedFlag Or NoZOrderFlag gives
    ''' &amp;H24; NoZOrderFlag and ZOrderNoChange hold the same value, so either one works.
    ''' </summary>
    Public Const FrameChangedFlag As Short = &H20
    Public Const NoZOrderFlag As Short = &H4
    Public Const ZOrderNoChange As Short = &H4
    ''' <summary>
    ''' Holds the same value as GwlMinusEightCode below; passed to GetWindowLong it reads the owner
    ''' handle, not the style.
    ''' </summary>
    Public Const GwlHwndParent As Short = -8
    Public Const BorderStyle As Integer = &H800000
    Public Const ShowWindowFlag As Short = &H40
    Public Const DialogFrameStyle As Integer = &H400000
    Public Const HorizontalScrollStyle As Integer = &H100000
    Public Declare Function DefWindowProc Lib "user32" Alias "DefWindowProcA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Public Declare Function GetSysColor Lib "user32" Alias "GetSysColor" (ByVal nIndex As Integer) As Integer
    Public Declare Function GetSystemMetrics Lib "user32" Alias "GetSystemMetrics" (ByVal nIndex As Integer) As Integer
    Public Declare Function GetActiveWindow Lib "user32" Alias "GetActiveWindow" () As Integer
    Public Declare Function GetTopWindow Lib "user32" Alias "GetTopWindow" (ByVal hwnd As Integer) As Integer
    ''' <summary>
    ''' lpPoint is ByRef, so GetCursorPos fills the caller's CursorPoint in screen coordinates, and
    ''' ScreenToClient then rewrites that same variable relative to the given window's client area.
    ''' </summary>
    Public Declare Function GetCursorPos Lib "user32" Alias "GetCursorPos" (ByRef lpPoint As CursorPoint) As Integer
    Public Declare Function ScreenToClient Lib "user32" Alias "ScreenToClient" (ByVal hwnd As Integer, ByRef lpPoint As CursorPoint) As Integer
    Public Declare Function ReleaseCapture Lib "user32" Alias "ReleaseCapture" () As Integer

    Public Declare Function SetWindowWord Lib "user32" Alias "SetWindowWord" (ByVal hwnd As Integer, ByVal nIndex As Integer, ByVal wNewWord As Integer) As Integer
    Public Declare Function SetWindowPos Lib "user32" Alias "SetWindowPos" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    Public Declare Function SetParent Lib "user32" Alias "SetParent" (ByVal hwndChild As Integer, ByVal hwndNewParent As Integer) As Integer
    Public Declare Function GetWindowLong Lib "user32" Alias "GetWindowLongA" (ByVal hwnd As Integer, ByVal nIndex As Integer) As Integer
    Public Declare Function SetWindowLong Lib "user32" Alias "SetWindowLongA" (ByVal hwnd As Integer, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer

    Public CachedShortA As Short

''' <summary>
''' Field order and width must match the native point layout, X then Y, 32 bits each; reordering or
''' retyping them breaks GetCursorPos and ScreenToClient.
''' </summary>
Public Structure CursorPoint
    Public X As Integer
    Public Y As Integer
End Structure

    Public CachedShortB As Short
    Public CachedIntA As Integer

    Public CachedIntB As Integer

    Public Const MinimizeCommand As Short = &H2
    Public Const MaximizeCommand As Short = &H3


    Public Const RestoreCommand As Short = &H9


    Public Const NineteenCode As Short = &H13
    ''' <summary>
    ''' &amp;HF010S is a Short literal, so its value is -4080. Widened to Integer, it becomes
    ''' &amp;HFFFFF010.
    ''' </summary>
    Public Const ScMove As Short = &HF010S

    ''' <summary>
    ''' Also a negative Short literal: &amp;HF060S is -4000, so widened to Integer it becomes
    ''' &amp;HFFFFF060, not &amp;HF060.
    ''' </summary>
    Public Const ScClose As Short = &HF060S

    ''' <summary>
    ''' These message numbers are positive and fit a Short, so they widen to Integer unchanged,
    ''' unlike ScMove and ScClose.
    ''' </summary>
    Public Const NcLeftButtonDownMessage As Short = &HA1
    Public Const SysCommandMessage As Short = &H112
    Public Const TwentyEightCode As Short = &H1C
    Public Const TwentyOneCode As Short = &H15

    Public Const FifteenCode As Short = &HF
    Public Const OneThirtyThreeCode As Short = &H85
    Public Const SeventyOneCode As Short = &H47

    Public Const ThreeCode As Short = &H3

    Public Const OneThirtyFourCode As Short = &H86

    Public Const SixCode As Short = &H6

    Public Const FiveHundredFortySixCode As Short = &H222

    Public Const ThirtyFourCode As Short = &H22
    Public Const ThirtyThreeCode As Short = &H21

    Public Const TwoCode As Short = &H2
    Public Const GwlMinusEightCode As Short = -8

    Public Const FiveCode As Short = &H5

    Public Const SixAltCode As Short = &H6


    Public Const ThirtyTwoCode As Short = &H20

    Public Const ThirtyThreeAltCode As Short = &H21

    Public Const FourCode As Short = 4

    Public Const FifteenAltCode As Short = &HF


    Public Const ZeroCode As Short = 0

    Public Const OneCode As Short = 1


    Public Const MinusOneCode As Short = -1
    Public Const MinusTwoCode As Short = -2


    Public Const OneFlag As Short = 1
    Public Const TwoFlag As Short = 2

    ''' <summary>
    ''' The groups below reuse small values such as 0, 2, 5 and 6, so a value alone does not tell
    ''' which group it came from.
    ''' </summary>
    Public Const ZeroModeA As Short = 0
    Public Const OneModeA As Short = 1

    Public Const ZeroModeB As Short = 0
    Public Const TwoModeB As Short = 2

    Public Const FiveModeB As Short = 5
    Public Const SixModeB As Short = 6

    Public Const ZeroKindA As Short = 0
    Public Const OneKindA As Short = 1
    Public Const TwoKindA As Short = 2
    Public Const FourKindA As Short = 4
    Public Const ThreeKindA As Short = 3
    Public Const EightKindA As Short = &H8
End Module
End Namespace
