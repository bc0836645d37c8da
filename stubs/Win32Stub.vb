' Stands in for the Windows API libraries kernel32.dll and user32.dll that the program declares:
' the small C libraries of stubs/win32/ export the functions and hand each call on to this file.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Namespace Win32Stub

    ''' <summary>
    ''' The kernel32 functions the program calls: the Windows and system folders and writing INI files.
    ''' </summary>
    Public NotInheritable Class Kernel32

        ''' <summary>
        ''' The Windows folder of this stand-in: the WINDIR environment variable, or C:\WINDOWS when
        ''' it is unset.
        ''' </summary>
        Private Shared Function WindowsFolder() As String
            Dim folder As String = Environment.GetEnvironmentVariable("WINDIR")
            If String.IsNullOrEmpty(folder) Then folder = "C:\WINDOWS"
            Return folder
        End Function

        ''' <summary>
        ''' GetWindowsDirectoryA: copies the Windows folder into the buffer.
        ''' </summary>
        Public Shared Function GetWindowsDirectory(ByVal buffer As IntPtr, ByVal size As Integer) As Integer
            Return CopyOut(WindowsFolder(), buffer, size)
        End Function

        ''' <summary>
        ''' GetSystemDirectoryA: copies the system folder (system32 in the Windows folder) into the
        ''' buffer.
        ''' </summary>
        Public Shared Function GetSystemDirectory(ByVal buffer As IntPtr, ByVal size As Integer) As Integer
            Return CopyOut(WindowsFolder() & "\system32", buffer, size)
        End Function

        ''' <summary>
        ''' Writes the text and a closing zero into the buffer when both fit and returns the text's
        ''' length; otherwise leaves the buffer and returns the size needed.
        ''' </summary>
        Private Shared Function CopyOut(ByVal text As String, ByVal buffer As IntPtr, ByVal size As Integer) As Integer
            Dim bytes() As Byte = Encoding.Default.GetBytes(text & ChrW(0))
            If bytes.Length > size Then Return bytes.Length
            Marshal.Copy(bytes, 0, buffer, bytes.Length)
            Return bytes.Length - 1
        End Function

        ''' <summary>
        ''' WritePrivateProfileStringA: sets the key in the section of the INI file (making the
        ''' section and the file when missing). Returns 0 when the file cannot be written, else 1.
        ''' </summary>
        Public Shared Function WritePrivateProfileString(ByVal section As IntPtr, ByVal key As IntPtr, ByVal value As IntPtr, ByVal fileName As IntPtr) As Integer
            Dim path As String = Marshal.PtrToStringAnsi(fileName)
            Dim lines As List(Of String) = ReadIni(path)
            Dim sectionName As String = Marshal.PtrToStringAnsi(section)
            Dim keyName As String = Marshal.PtrToStringAnsi(key)
            Dim text As String = Marshal.PtrToStringAnsi(value)
            Dim start As Integer = FindSection(lines, sectionName)
            Dim index As Integer = FindKey(lines, start, keyName)
            If index >= 0 Then
                lines(index) = keyName & "=" & text
            Else
                If start < 0 Then
                    lines.Add("[" & sectionName & "]")
                    start = lines.Count - 1
                End If
                lines.Insert(SectionEnd(lines, start), keyName & "=" & text)
            End If
            Try
                File.WriteAllLines(path.Replace("\", "/"), lines.ToArray())
            Catch ex As Exception
                Return 0
            End Try
            Return 1
        End Function

        ''' <summary>
        ''' The lines of the INI file (backslashes in its path read as /), none when it is missing.
        ''' </summary>
        Private Shared Function ReadIni(ByVal path As String) As List(Of String)
            path = path.Replace("\", "/")
            If Not File.Exists(path) Then Return New List(Of String)
            Return New List(Of String)(File.ReadAllLines(path))
        End Function

        ''' <summary>
        ''' The line index of the [section] header (names compare without case), or -1.
        ''' </summary>
        Private Shared Function FindSection(ByVal lines As List(Of String), ByVal section As String) As Integer
            For index As Integer = 0 To lines.Count - 1
                If String.Equals(lines(index).Trim(), "[" & section & "]", StringComparison.OrdinalIgnoreCase) Then Return index
            Next
            Return -1
        End Function

        ''' <summary>
        ''' The index of the line after the section's last line: the next header, or the end.
        ''' </summary>
        Private Shared Function SectionEnd(ByVal lines As List(Of String), ByVal start As Integer) As Integer
            Dim index As Integer = start + 1
            While index < lines.Count AndAlso Not lines(index).TrimStart().StartsWith("[")
                index += 1
            End While
            Return index
        End Function

        ''' <summary>
        ''' The line index of key=value in the section starting at line start, or -1.
        ''' </summary>
        Private Shared Function FindKey(ByVal lines As List(Of String), ByVal start As Integer, ByVal key As String) As Integer
            If start < 0 Then Return -1
            For index As Integer = start + 1 To SectionEnd(lines, start) - 1
                Dim equals As Integer = lines(index).IndexOf("="c)
                If equals > 0 AndAlso String.Equals(lines(index).Substring(0, equals).Trim(), key, StringComparison.OrdinalIgnoreCase) Then Return index
            Next
            Return -1
        End Function
    End Class

    ''' <summary>
    ''' The user32 SendMessageA of the program: the edit messages it sends to a text box.
    ''' </summary>
    Public NotInheritable Class EditMessages
        Const WM_CUT As Integer = &H300
        Const WM_COPY As Integer = &H301
        Const WM_PASTE As Integer = &H302
        Const EM_UNDO As Integer = &HC7

        ''' <summary>
        ''' Delivers cut, copy, paste and undo to the TextBox or RichTextBox whose handle it gets and
        ''' returns 1 when done; returns 0 for any other handle or message.
        ''' </summary>
        Public Shared Function SendMessage(ByVal hwnd As Integer, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
            Dim box As TextBoxBase = TryCast(Control.FromHandle(New IntPtr(hwnd)), TextBoxBase)
            If box Is Nothing Then Return 0
            Select Case msg
                Case WM_CUT
                    box.Cut()
                Case WM_COPY
                    box.Copy()
                Case WM_PASTE
                    box.Paste()
                Case EM_UNDO
                    If Not box.CanUndo Then Return 0
                    box.Undo()
                Case Else
                    Return 0
            End Select
            Return 1
        End Function
    End Class
End Namespace
