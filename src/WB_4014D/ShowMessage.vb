Option Strict Off
Option Explicit On

Namespace WB_4014D
''' <summary>
''' The picture shown beside a message.
''' </summary>
Public Enum ShowMsgImage
    None = 0
    Alert = 1
End Enum

''' <summary>
''' The program's message window: a picture, the message text and an OK button.
''' </summary>
Public Class ShowMessage
    Inherits Form

    ''' <summary>
    ''' The picture, the message text and the OK button.
    ''' </summary>
    Public picImage As New PictureBox With {.Location = New Point(12, 12), .Size = New Size(32, 32), .SizeMode = PictureBoxSizeMode.CenterImage}
    Public lblMessage As New Label With {.Location = New Point(56, 12), .Size = New Size(320, 60)}
    Public WithEvents cmdOK As New Button With {.Text = "OK", .Location = New Point(300, 80), .DialogResult = DialogResult.OK}

    ''' <summary>
    ''' Makes the message window: a fixed dialog, centred on the screen, that OK closes.
    ''' </summary>
    Public Sub New()
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(390, 114)
        Me.Controls.AddRange(New Control() {picImage, lblMessage, cmdOK})
        Me.AcceptButton = cmdOK
    End Sub

    ''' <summary>
    ''' Shows text in the message window with the given picture and caption (the program's title
    ''' when none is given), and waits for OK.
    ''' </summary>
    Public Shared Function ShowMsgBox(ByVal text As String, Optional ByVal image As ShowMsgImage = ShowMsgImage.None, Optional ByVal caption As String = ApiState.ConfigState.AppTitle) As DialogResult
        Using msg As New ShowMessage
            msg.Text = caption
            msg.lblMessage.Text = text
            If image = ShowMsgImage.Alert Then msg.picImage.Image = SystemIcons.Exclamation.ToBitmap()
            Return msg.ShowDialog()
        End Using
    End Function

End Class
End Namespace
