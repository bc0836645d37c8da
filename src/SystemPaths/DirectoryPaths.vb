Namespace SystemPaths
Module DirectoryPaths
    Public PrimaryState As Object
    Public SecondaryState As Object
    ''' <summary>
    ''' A ByVal String in a Declare is passed as a writable ANSI buffer, and the call fills it in
    ''' place.
    ''' </summary>
    Public Declare Function GetWindowsDirectory Lib "kernel32" Alias "GetWindowsDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Integer) As Integer
    Public Declare Function GetSystemDirectory Lib "kernel32" Alias "GetSystemDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Integer) As Integer
    ''' <summary>
    ''' The buffer length and nSize are both 145 and must agree. The returned length, kept in
    ''' ApiState.ConfigState.DirectoryPathLength, trims off the unused padding. A failed call returns 0, which
    ''' leaves just "\". A path longer than the buffer returns a size over 145, and Left then keeps
    ''' all 145 characters.
    ''' </summary>
    Public Function GetWindowsDirectoryPath() As String
        Dim buffer As String

        'Make buffer.
        buffer = New String(Chr(0), 145)

        'Get Windows directory name.
        ApiState.ConfigState.DirectoryPathLength = GetWindowsDirectory(buffer, 145)

        'Trim to the returned length.
        buffer = Left(buffer, ApiState.ConfigState.DirectoryPathLength)

        'Add \ if needed.
        If Right(buffer, 1) <> "\" Then
            ' A root path such as C:\ already ends in \. C:\Windows becomes C:\Windows\.
            GetWindowsDirectoryPath = buffer & "\"
        Else
            GetWindowsDirectoryPath = buffer
        End If
    End Function
    ''' <summary>
    ''' Uses the same steps and has the same edge cases as GetWindowsDirectoryPath.
    ''' </summary>
    Public Function GetSystemDirectoryPath() As String
        Dim buffer As String

        'Make buffer.
        buffer = New String(Chr(0), 145)

        'Get system directory name.
        ApiState.ConfigState.DirectoryPathLength = GetSystemDirectory(buffer, 145)

        'Trim to the returned length.
        buffer = Left(buffer, ApiState.ConfigState.DirectoryPathLength)

        'Add \ if needed.
        If Right(buffer, 1) <> "\" Then
            GetSystemDirectoryPath = buffer & "\"
        Else
            GetSystemDirectoryPath = buffer
        End If
    End Function
    ''' <summary>
    ''' Makes the program's data folder (the common documents folder and the program's title), where
    ''' the startup options and the string stack are kept, when it is missing, as an installer would.
    ''' The main window's load calls it.
    ''' </summary>
    Public Sub EnsureDataFolder()
        System.IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments) & "\" & ApiState.ConfigState.AppTitle)
    End Sub
End Module
End Namespace
