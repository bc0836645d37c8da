' Declares the data layouts and native entry points the program uses to show the Windows print
' dialog and to work with a printer's device mode. PrintDialogOptions is passed by reference to
' PrintDlg, which fills it in place. DeviceMode is exchanged with the vbprnt32.dll helpers, which
' turn it into and out of a string, query device capabilities and reset a device context. The
' public fields let other modules share the dialog options and the last return and error codes.
Option Strict Off
Option Explicit On

Namespace WritersBlocks.Printing
Module PrinterInterop

    'Constants
    Public Const InvalidHandle As Short = -1
    Public Const DefaultFlags As Short = 26

    Private deviceNames As PrinterSupport.PrinterTypes.DeviceNames
    ''' <summary>
    ''' Module-wide, so any caller can read the values PrintDlg writes back into it after the call
    ''' returns.
    ''' </summary>
    Public PrintDialog As PrintDialogOptions
    Public ReturnCode As Integer
    Public LastError As Short
    Public PendingValue As Object
    Public CurrentPage As Short

    Private Declare Sub CopyMemory Lib "kernel32" Alias "RtlMoveMemory" (ByRef destination As Object, ByRef source As Object, ByVal length As Integer)
    Private Declare Function GlobalLock Lib "kernel32" Alias "GlobalLock" (ByVal memoryHandle As Integer) As Integer
    Private Declare Function GlobalUnlock Lib "kernel32" Alias "GlobalUnlock" (ByVal memoryHandle As Integer) As Integer
    ''' <summary>
    ''' Takes the structure ByRef because the dialog writes the chosen pages, copies and handles
    ''' back into it; as the Windows API requires, StructSize must hold the structure's size before
    ''' the call.
    ''' </summary>
    Private Declare Function PrintDlg Lib "comdlg32.dll" Alias "PrintDlgA" (ByRef options As PrintDialogOptions) As Integer
    Private Declare Function GetProfileString Lib "kernel32" Alias "GetProfileStringA" (ByVal sectionName As String, ByVal keyName As Object, ByVal defaultValue As String, ByVal returnedValue As String, ByVal size As Integer) As Integer
    Private Declare Function WriteProfileString Lib "kernel32" Alias "WriteProfileStringA" (ByVal sectionName As String, ByVal keyName As String, ByVal value As String) As Integer

    'Types
    Public Structure PrintDialogOptions
        Public StructSize As Integer
        Public OwnerHandle As Integer
        Public DevModeHandle As Integer
        Public DevNamesHandle As Integer
        Public DeviceContext As Integer
        Public Flags As Integer
        Public FromPage As Short
        Public ToPage As Short
        Public MinPage As Short
        Public MaxPage As Short
        Public Copies As Short
        Public InstanceHandle As Short
        ''' <summary>
        ''' This array is Nothing until Initialize runs; the attribute's bound of 32 means 33 bytes,
        ''' indices 0 to 32.
        ''' </summary>
        <VBFixedArray(32)> Public ReservedBytes() As Byte
        Public Sub Initialize()
            ReDim ReservedBytes(32)
        End Sub
    End Structure
    Public Declare Function ExtDeviceMode Lib "vbprnt32.dll" Alias "VBExtDeviceMode" (ByVal windowHandle As Short, ByRef deviceName As String, ByRef outputMode As DeviceMode, ByRef inputMode As DeviceMode, ByVal mode As Short) As Short
    Public Declare Function DevModeToString Lib "vbprnt32.dll" Alias "VBDevModeToStr" (ByRef mode As DeviceMode) As String
    Public Declare Function StringToDevMode Lib "vbprnt32.dll" Alias "VBStrToDevMode" (ByRef text As String, ByRef mode As DeviceMode) As Short
    ''' <summary>
    ''' Two overloads share one entry point: pass a single Object for a capability with one value
    ''' and an Object array for one that returns a list, and VB picks the overload by the argument's
    ''' type.
    ''' </summary>
    Public Declare Function GetDeviceCapabilities Lib "vbprnt32.dll" Alias "VBDeviceCapabilities" (ByRef deviceName As String, ByVal capability As Short, ByRef output As Object, ByRef mode As DeviceMode) As Integer
    Public Declare Function GetDeviceCapabilities Lib "vbprnt32.dll" Alias "VBDeviceCapabilities" (ByRef deviceName As String, ByVal capability As Short, ByRef output() As Object, ByRef mode As DeviceMode) As Integer
    Public Declare Function ResetDeviceContext Lib "vbprnt32.dll" Alias "VBResetDC" (ByVal deviceContext As Short, ByRef mode As DeviceMode) As Short

    Public Structure DeviceMode
        ''' <summary>
        ''' DeviceNameBytes and FormNameBytes are fixed 32-byte fields (bound 31) that hold the
        ''' device and form names as raw bytes, not strings.
        ''' </summary>
        <VBFixedArray(31)> Public DeviceNameBytes() As Byte
        Public SpecVersion As Short
        Public DriverVersion As Short
        Public Size As Short
        Public DriverExtra As Short
        Public Fields As Integer
        Public Orientation As Short
        Public PaperSize As Short
        Public PaperLength As Short
        Public PaperWidth As Short
        Public Scale As Short
        Public Copies As Short
        Public DefaultSource As Short
        Public PrintQuality As Short
        Public Color As Short
        Public Duplex As Short
        Public YResolution As Short
        Public TTOption As Short
        Public Collate As Short
        <VBFixedArray(31)> Public FormNameBytes() As Byte
        Public LogPixels As Short
        Public BitsPerPel As Integer
        Public PelsWidth As Integer
        Public PelsHeight As Integer
        Public DisplayFlags As Integer
        Public DisplayFrequency As Integer
        Public ICMMethod As Integer
        Public ICMIntent As Integer
        Public MediaType As Integer
        Public DitherType As Integer
        Public Reserved1 As Integer
        Public Reserved2 As Integer
        Public ExtraText As String
        ''' <summary>
        ''' Sizes both name arrays to 32 bytes; until it runs they are Nothing, so call it on each
        ''' new DeviceMode before filling it or passing it on.
        ''' </summary>
        Public Sub Initialize()
            ReDim DeviceNameBytes(31)
            ReDim FormNameBytes(31)
        End Sub
    End Structure
End Module
End Namespace
