' Declares the native GDI, print-spooler, kernel and window-message calls a printing and
' text-drawing layer uses, with the records those calls read or fill. The spooler and GDI expect a
' set order: a printer context comes from CreateDCA, perhaps with a device mode prepared by the
' document-properties calls, a job runs from StartDocA through StartPage and EndPage pairs to
' EndDoc, and DeleteDC then releases the context. Pens, brushes, fonts and regions made here are
' selected into a context with SelectObject and freed with DeleteObject. The structures use the
' default sequential layout, so their field order and widths are the bytes the native side reads.
Imports System.Runtime.InteropServices
Imports App.Imports.ApiImports
Imports WBFTypes_5

Imports WindowInterop.WindowNativeMethods
Namespace App.Interop

    Module GdiNative

#Region "API Declarations"
        ''' <summary>
        ''' Mode flags for the last argument of DocumentPropertiesA, combined with Or: DM_OUT_BUFFER
        ''' has the driver write the resulting settings to the output buffer and DM_IN_PROMPT shows
        ''' its settings dialog, while a mode of zero returns the buffer size needed instead.
        ''' </summary>
        Public Const DM_OUT_DEFAULT As Short = 1
        Public Const DM_OUT_BUFFER As Short = 2
        Public Const DM_IN_PROMPT As Short = 4
        Public Const CCHDEVICENAME As Short = &H20
        Public Const CCHFORMNAME As Short = 32
        Public Const LF_FACESIZE As Short = &H20

        Public Const PRINTER_ACCESS_ADMINISTER As Short = &H4
        Public Const FILTER_WORDS_GROUP As Short = &H31

        Public SharedValue1, SharedValue2 As Short
        Public SharedValue3 As Short

        ''' <summary>
        ''' After SelectClipRgn the context keeps its own copy of the region, so the handle from
        ''' CreateRectRgn can be freed with DeleteObject straight away.
        ''' </summary>
        Declare Function CreateRectRgn Lib "gdi32" Alias "CreateRectRgn" (ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As Integer, ByVal p3 As Integer) As Integer
        Declare Function SelectClipRgn Lib "gdi32" Alias "SelectClipRgn" (ByVal p0 As Integer, ByVal p1 As Integer) As Integer
        Declare Function DeleteObject Lib "gdi32" Alias "DeleteObject" (ByVal p0 As Integer) As Integer
        Declare Function CreateFontIndirectA Lib "gdi32" Alias "CreateFontIndirectA" (ByRef p0 As LogFont) As Integer
        Declare Function SelectObject Lib "gdi32" Alias "SelectObject" (ByVal p0 As Integer, ByVal p1 As Integer) As Integer
        Declare Function Rectangle Lib "gdi32" Alias "Rectangle" (ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As Integer, ByVal p3 As Integer, ByVal p4 As Integer) As Integer
        Declare Function Escape Lib "gdi32" Alias "Escape" (ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As Integer, ByRef p3 As Object, ByRef p4 As Object) As Integer
        Declare Function LoadLibraryA Lib "kernel32" Alias "LoadLibraryA" (ByVal p0 As String) As Integer

        ''' <summary>
        ''' CopyObjectData and CopyAddressData bind the same export. One passes the data of the
        ''' variables themselves (source, then destination) and the other passes raw addresses.
        ''' </summary>
        Declare Sub CopyObjectData Lib "apigid32.dll" Alias "agCopyData" (<MarshalAs(UnmanagedType.AsAny)> ByVal p0 As Object, <[In](), Out(), MarshalAs(UnmanagedType.AsAny)> ByVal p1 As Object, ByVal p2 As Integer)

        Declare Sub CopyAddressData Lib "apigid32.dll" Alias "agCopyData" (ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As Integer)

        ''' <summary>
        ''' CreateDCA is declared twice: this form takes its device-mode argument as an Integer so 0
        ''' can be sent as a null pointer for the driver's defaults, and the form further down
        ''' passes a DevModeBlock by reference; the argument's type picks the overload.
        ''' </summary>
        Declare Function CreateDCA Lib "gdi32" Alias "CreateDCA" (ByVal p0 As String, ByVal p1 As String, ByVal p2 As String, ByVal p3 As Integer) As Integer
        ''' <summary>
        ''' On success OpenPrinterA writes a handle into p1 and returns nonzero, and that handle
        ''' goes to ClosePrinter when done; OpenPrinterDefaults binds the same export with the
        ''' defaults as an Integer, so 0 can be passed when no PrinterDefaults record is wanted.
        ''' </summary>
        Declare Function OpenPrinterA Lib "winspool.drv" Alias "OpenPrinterA" (ByVal p0 As String, ByRef p1 As Integer, ByRef p2 As PrinterDefaults) As Integer
        Declare Function OpenPrinterDefaults Lib "winspool.drv" Alias "OpenPrinterA" (ByVal p0 As String, ByRef p1 As Integer, ByVal p2 As Integer) As Integer
        Declare Function ResetPrinterA Lib "winspool.drv" Alias "ResetPrinterA" (ByVal p0 As Integer, ByRef p1 As PrinterDefaults) As Integer
        Declare Function ClosePrinter Lib "winspool.drv" Alias "ClosePrinter" (ByVal p0 As Integer) As Integer
        Declare Function PrinterProperties Lib "winspool.drv" Alias "PrinterProperties" (ByVal p0 As Integer, ByVal p1 As Integer) As Integer
        ''' <summary>
        ''' The device-mode buffers go as Integer addresses, output in p3 and input in p4; called
        ''' first with both 0 and mode 0 it returns the byte size to allocate, and a second call
        ''' with DM_OUT_BUFFER fills that buffer.
        ''' </summary>
        Declare Function DocumentPropertiesA Lib "winspool.drv" Alias "DocumentPropertiesA" (ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As String, ByVal p3 As Integer, ByVal p4 As Integer, ByVal p5 As Integer) As Integer
        Declare Function AdvancedDocumentPropertiesA Lib "winspool.drv" Alias "AdvancedDocumentPropertiesA" (ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As String, ByRef p3 As DevModeBlock, ByVal p4 As Integer) As Integer
        Declare Function ConnectToPrinterDlg Lib "winspool.drv" Alias "ConnectToPrinterDlg" (ByVal p0 As Integer, ByVal p1 As Integer) As Integer
        Declare Function ConfigurePortA Lib "winspool.drv" Alias "ConfigurePortA" (ByVal p0 As String, ByVal p1 As Integer, ByVal p2 As String) As Integer
        ''' <summary>
        ''' p2 is the capability index and p3 the output buffer; passing Nothing for p3 returns the
        ''' number of entries, which sizes the buffer for a second call, and p4 set to 0 uses the
        ''' printer's default settings.
        ''' </summary>
        Declare Function DeviceCapabilitiesA Lib "winspool.drv" Alias "DeviceCapabilitiesA" (ByVal p0 As String, ByVal p1 As String, ByVal p2 As Integer, ByVal p3 As String, ByVal p4 As Integer) As Integer

        Declare Function CreateDCA Lib "gdi32" Alias "CreateDCA" (ByVal p0 As String, ByVal p1 As String, ByVal p2 As String, ByRef p3 As DevModeBlock) As Integer
        ''' <summary>
        ''' StartDocA returns a positive job identifier, or zero or less on failure; each page is
        ''' drawn between StartPage and EndPage, and EndDoc ends the job.
        ''' </summary>
        Declare Function StartDocA Lib "gdi32" Alias "StartDocA" (ByVal p0 As Integer, ByRef p1 As DocInfo) As Integer
        Declare Function StartPage Lib "gdi32" Alias "StartPage" (ByVal p0 As Integer) As Integer
        Declare Function ExcludeClipRect Lib "gdi32" Alias "ExcludeClipRect" (ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As Integer, ByVal p3 As Integer, ByVal p4 As Integer) As Integer
        Declare Function EndPage Lib "gdi32" Alias "EndPage" (ByVal p0 As Integer) As Integer
        Declare Function EndDoc Lib "gdi32" Alias "EndDoc" (ByVal p0 As Integer) As Integer
        Declare Function EndDocPrinter Lib "gdi32" Alias "EndDoc" (ByVal p0 As Integer) As Integer

        Declare Function DeleteDC Lib "gdi32" Alias "DeleteDC" (ByVal p0 As Integer) As Integer
        Declare Function GetProfileStringA Lib "kernel32" Alias "GetProfileStringA" (ByVal p0 As String, ByVal p1 As String, ByVal p2 As String, ByVal p3 As String, ByVal p4 As Integer) As Integer

        ''' <summary>
        ''' Takes an index from MessageCodes such as HORZRES or LOGPIXELSX and returns that
        ''' measurement of the context's device.
        ''' </summary>
        Declare Function GetDeviceCaps Lib "gdi32" Alias "GetDeviceCaps" (ByVal p0 As Integer, ByVal p1 As Integer) As Integer

        Declare Function FreeLibrary Lib "kernel32" Alias "FreeLibrary" (ByVal p0 As Integer) As Integer

        ''' <summary>
        ''' LineTo draws from the current position to its point and leaves the position there, so a
        ''' first segment needs MoveToEx, which also writes the previous position into its
        ''' CursorPoint.
        ''' </summary>
        Declare Function LineTo Lib "gdi32" Alias "LineTo" (ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As Integer) As Integer
        Declare Function MoveToEx Lib "gdi32" Alias "MoveToEx" (ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As Integer, ByRef p3 As CursorPoint) As Integer
        ''' <summary>
        ''' Colours are passed as an Integer in &amp;H00BBGGRR order, so pure red is &amp;HFF and
        ''' pure blue is &amp;HFF0000.
        ''' </summary>
        Declare Function CreatePen Lib "gdi32" Alias "CreatePen" (ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As Integer) As Integer
        Declare Function CreateSolidBrush Lib "gdi32" Alias "CreateSolidBrush" (ByVal p0 As Integer) As Integer

        Declare Function GetActiveWindow Lib "user32" Alias "GetActiveWindow" () As Integer
        Declare Function GetTextFaceA Lib "gdi32" Alias "GetTextFaceA" (ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As String) As Integer
        Declare Function GetTextMetricsA Lib "gdi32" Alias "GetTextMetricsA" (ByVal p0 As Integer, ByRef p1 As TextMetrics) As Integer
        ''' <summary>
        ''' SendMessageA is bound under four names so lParam can go as an Object by reference, as an
        ''' Integer by value (SendMessageAInt and SendMessageAValue share that shape), or as a
        ''' String for messages that take a text pointer.
        ''' </summary>
        Declare Function SendMessageA Lib "user32" Alias "SendMessageA" (ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As Integer, ByRef p3 As Object) As Integer
        Declare Function SendMessageAInt Lib "user32" Alias "SendMessageA" (ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As Integer, ByVal p3 As Integer) As Integer
        Declare Function SendMessageAValue Lib "user32" Alias "SendMessageA" (ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As Integer, ByVal p3 As Integer) As Integer
        Declare Function SendMessageAString Lib "user32" Alias "SendMessageA" (ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As Integer, ByVal p3 As String) As Integer

        Declare Function GetDC Lib "user32" Alias "GetDC" (ByVal p0 As Integer) As Integer
        Declare Function ReleaseDC Lib "user32" Alias "ReleaseDC" (ByVal p0 As Integer, ByVal p1 As Integer) As Integer

        Declare Function CreatePolygonRgn Lib "gdi32" Alias "CreatePolygonRgn" (ByRef p0 As CursorPoint, ByVal p1 As Integer, ByVal p2 As Integer) As Integer
        Declare Function Polygon Lib "gdi32" Alias "Polygon" (ByVal p0 As Integer, ByRef p1 As CursorPoint, ByVal p2 As Integer) As Integer
        Declare Function FillRgn Lib "gdi32" Alias "FillRgn" (ByVal p0 As Integer, ByVal p1 As Integer, ByVal p2 As Integer) As Integer

        Public Const EM_GETLINECOUNT As Short = 186
        Public Const EM_LINESCROLL As Short = 182
        Public Const EM_GETFIRSTVISIBLELINE As Short = 206
        Public Const EM_GETRECT As Short = 178
        Public Const EM_LINELENGTH As Short = 193
        ''' <summary>
        ''' For EM_GETLINE the first word of the buffer must hold its capacity in characters before
        ''' the message is sent.
        ''' </summary>
        Public Const EM_GETLINE As Short = 196
        Public Const EM_CANUNDO As Integer = 198
        Public Const EM_UNDO As Integer = 199
        Public Const WM_COPY As Short = 769
        Public Const WM_CUT As Short = 768
        Public Const WM_PASTE As Short = 770
        Public Const EM_SETTEXTMODE As Integer = 1113
        Public Const EM_REDO = 1108
        Public Const EM_CANPASTE As Integer = 1074
        Public Const EM_CANREDO = 1109
        Public Const EM_GETUNDONAME = 1110
        Public Const EM_GETREDONAME = 1111

        ''' <summary>
        ''' Height is in logical units, where a negative value asks for that character height and a
        ''' positive one for that cell height; Weight runs from 0 to 1000, with 400 normal and 700
        ''' bold.
        ''' </summary>
        Structure LogFont
            Dim Height As Integer
            Dim Width As Integer
            Dim Escapement As Integer
            Dim Orientation As Integer
            Dim Weight As Integer
            Dim Italic As Byte
            Dim Underline As Byte
            Dim StrikeOut As Byte
            Dim CharSet As Byte
            Dim OutPrecision As Byte
            Dim ClipPrecision As Byte
            Dim Quality As Byte
            Dim PitchAndFamily As Byte
            <VBFixedArray(LF_FACESIZE - 1), MarshalAs(UnmanagedType.ByValArray, SizeConst:=LF_FACESIZE)> Dim FaceName() As Byte
            ''' <summary>
            ''' FaceName is Nothing in a new LogFont; bounds 0 to LF_FACESIZE - 1 give 32 bytes, the
            ''' count the marshaler copies inline, and a shorter name ends with a zero byte.
            ''' </summary>
            Sub InitializeFixedArray()
                ReDim FaceName(LF_FACESIZE - 1)
            End Sub
        End Structure

        Structure PrinterBuffer
            Dim Header As DeviceBlock
            <VBFixedArray(15)> Dim Entries() As ColorEntry
            Sub InitializeBuffer()
                ReDim Entries(15)
            End Sub
        End Structure

        Structure DeviceBlock
            Dim Left As Integer
            Dim Top As Integer
            Dim Right As Integer
            Dim Flags As Short
            Dim Size As Short
            Dim Bottom As Integer
            Dim Width As Integer
            Dim Height As Integer
            Dim Data As Integer
            Dim Reserved As Integer
            Dim Scale As Integer
        End Structure

        Public Structure SizeInfo
            Dim Cx As Short
            Dim Cy As Short
        End Structure

        Public Structure PrinterDefaults
            Dim PrinterName As String
            Dim DataType As Integer
            Dim DesiredAccess As Integer
        End Structure

        Public Structure DocInfo
            Dim Size As Integer
            Dim DocName As String
            Dim Output As String
        End Structure

        Public Structure TextMetrics
            Dim Height As Integer
            Dim Ascent As Integer
            Dim Descent As Integer
            Dim InternalLeading As Integer
            Dim ExternalLeading As Integer
            Dim AveCharWidth As Integer
            Dim MaxCharWidth As Integer
            Dim Weight As Integer
            Dim Overhang As Integer
            Dim DigitizedAspectX As Integer
            Dim DigitizedAspectY As Integer
            Dim FirstChar As Byte
            Dim LastChar As Byte
            Dim DefaultChar As Byte
            Dim BreakChar As Byte
            Dim Italic As Byte
            Dim Underlined As Byte
            Dim StruckOut As Byte
            Dim PitchAndFamily As Byte
            Dim CharSet As Byte
        End Structure

        Public Structure ColorEntry
            Dim Red As Byte
            Dim Green As Byte
            Dim Blue As Byte
            Dim Reserved As Byte
        End Structure

        ''' <summary>
        ''' Size gives the length of the public fields, DriverExtra the count of private driver
        ''' bytes that follow them, and Fields has a bit set for each later member holding a valid
        ''' value; members whose bit is clear are ignored by the driver.
        ''' </summary>
        Structure DevModeBlock
            ''' <summary>
            ''' DeviceName and FormName start as Nothing in a new DevModeBlock and are marshaled
            ''' inline as 32 characters each, so they are allocated to that length before the record
            ''' is passed.
            ''' </summary>
            <VBFixedString(CCHDEVICENAME), MarshalAs(UnmanagedType.ByValArray, SizeConst:=CCHDEVICENAME)> Dim DeviceName As Char()
            Dim SpecVersion As Short
            Dim DriverVersion As Short
            Dim Size As Short
            Dim DriverExtra As Short
            Dim Fields As Integer
            Dim Orientation As Short
            Dim PaperSize As Short
            Dim PaperLength As Short

            Dim PaperWidth As Short
            Dim Scale As Short
            Dim Copies As Short
            Dim DefaultSource As Short
            Dim PrintQuality As Short
            Dim Color As Short
            Dim Duplex As Short
            Dim YResolution As Short
            Dim TTOption As Short
            Dim Collate As Short
            <VBFixedString(CCHFORMNAME), MarshalAs(UnmanagedType.ByValArray, SizeConst:=CCHFORMNAME)> Dim FormName As Char()
            Dim LogPixels, BitsPerPel As Short
            Dim PelsWidth As Integer
            Dim PelsHeight As Integer
            Dim DisplayFlags As Integer
            Dim DisplayFrequency As Integer
            Dim ICMMethod As Integer
            Dim ICMIntent As Integer
            Dim MediaType As Integer
            Dim DitherType As Integer
            Dim Reserved1 As Integer
            Dim Reserved2 As Integer
        End Structure
#End Region

    End Module
End Namespace
