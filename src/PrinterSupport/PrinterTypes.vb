Option Strict Off
Option Explicit On

Namespace PrinterSupport
''' <summary>
''' Printer data types of the print dialog.
''' </summary>
Module PrinterTypes
    ''' <summary>
    ''' The driver, device and port names block that the print dialog hands back.
    ''' </summary>
    Public Class DeviceNames
    End Class
End Module
End Namespace
