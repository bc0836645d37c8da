Option Strict Off
Option Explicit On

Namespace WB_4014D
Partial Public Class frmBlocksNew

    ''' <summary>
    ''' "True" while a link page has been added to this window's page, "False" otherwise. Page
    ''' Setup reads it to offer printing both the main and the link page in the four-up layout.
    ''' </summary>
    Public LinkShw As String = "False"

End Class
End Namespace
