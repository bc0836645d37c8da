' Index values passed as the second argument of GetDeviceCaps to ask a device for its size,
' resolution and colour depth.
Namespace App.Constants
    Module MessageCodes
#Region "Device Capabilities"
        Public Const TECHNOLOGY As Short = 2
        Public Const HORZRES As Short = 8
        Public Const VERTRES As Short = 10
        Public Const LOGPIXELSX As Short = 88
        Public Const LOGPIXELSY As Short = 90

        Public Const COLORRES As Short = 108
        Public Const BITSPIXEL As Short = 12
#End Region

    End Module
End Namespace
