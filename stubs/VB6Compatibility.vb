' Stands in for Microsoft.VisualBasic.Compatibility.VB6 (the VB6 compatibility library: the Support
' module's twips/pixels and font conversions, FixedLengthString and the control arrays), which Mono
' does not have at run time. Twips per pixel come from the screen's DPI (1440 / DPI: 15 at 96 DPI).
Option Strict Off
Option Explicit On

Imports System.ComponentModel

Namespace Microsoft.VisualBasic.Compatibility.VB6

    ''' <summary>
    ''' The VB6 Support functions the program calls: twips/pixels conversions, font changes, Format.
    ''' </summary>
    Public Module Support

        Private _dpiX As Single = 0
        Private _dpiY As Single = 0

        ''' <summary>Reads the screen's DPI once (96 when no graphics context can be had).</summary>
        Private Sub ReadDpi()
            If _dpiX > 0 Then Return
            Try
                Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                    _dpiX = g.DpiX
                    _dpiY = g.DpiY
                End Using
            Catch
            End Try
            If _dpiX <= 0 Then _dpiX = 96
            If _dpiY <= 0 Then _dpiY = 96
        End Sub

        ''' <summary>Twips per horizontal pixel of the screen (15 at 96 DPI).</summary>
        Public Function TwipsPerPixelX() As Single
            ReadDpi()
            Return 1440.0F / _dpiX
        End Function

        ''' <summary>Twips per vertical pixel of the screen (15 at 96 DPI).</summary>
        Public Function TwipsPerPixelY() As Single
            ReadDpi()
            Return 1440.0F / _dpiY
        End Function

        ''' <summary>Converts a horizontal size in pixels to twips.</summary>
        Public Function PixelsToTwipsX(ByVal x As Double) As Double
            Return x * TwipsPerPixelX()
        End Function

        ''' <summary>Converts a vertical size in pixels to twips.</summary>
        Public Function PixelsToTwipsY(ByVal y As Double) As Double
            Return y * TwipsPerPixelY()
        End Function

        ''' <summary>Converts a horizontal size in twips to pixels.</summary>
        Public Function TwipsToPixelsX(ByVal x As Double) As Double
            Return x / TwipsPerPixelX()
        End Function

        ''' <summary>Converts a vertical size in twips to pixels.</summary>
        Public Function TwipsToPixelsY(ByVal y As Double) As Double
            Return y / TwipsPerPixelY()
        End Function

        ''' <summary>A copy of the font with another size in points.</summary>
        Public Function FontChangeSize(ByVal CurrentFont As Font, ByVal Size As Single) As Font
            Return New Font(CurrentFont.FontFamily, Size, CurrentFont.Style, CurrentFont.Unit, CurrentFont.GdiCharSet, CurrentFont.GdiVerticalFont)
        End Function

        ''' <summary>A copy of the font with bold switched on or off.</summary>
        Public Function FontChangeBold(ByVal CurrentFont As Font, ByVal Bold As Boolean) As Font
            Return FontChangeStyle(CurrentFont, FontStyle.Bold, Bold)
        End Function

        ''' <summary>A copy of the font in another family, keeping size and style.</summary>
        Public Function FontChangeName(ByVal CurrentFont As Font, ByVal Name As String) As Font
            Return New Font(Name, CurrentFont.Size, CurrentFont.Style, CurrentFont.Unit, CurrentFont.GdiCharSet, CurrentFont.GdiVerticalFont)
        End Function

        Private Function FontChangeStyle(ByVal f As Font, ByVal style As FontStyle, ByVal turnOn As Boolean) As Font
            Dim s As FontStyle = If(turnOn, f.Style Or style, f.Style And Not style)
            Return New Font(f, s)
        End Function

        ''' <summary>VB6 Format: formats an expression with a named or user-defined style.</summary>
        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            Return Strings.Format(Expression, Style)
        End Function

    End Module

    ''' <summary>
    ''' A VB6 fixed-length string: the value is padded with spaces or cut to its length.
    ''' </summary>
    Public Class FixedLengthString
        Private ReadOnly _length As Integer
        Private _value As String

        ''' <summary>A string of MaxChars characters, initially all NUL characters as in VB6.</summary>
        Public Sub New(ByVal MaxChars As Integer)
            _length = MaxChars
            _value = New String(ChrW(0), MaxChars)
        End Sub

        ''' <summary>The string, always exactly its length long.</summary>
        Public Property Value() As String
            Get
                Return _value
            End Get
            Set(ByVal v As String)
                If v Is Nothing Then v = ""
                If v.Length >= _length Then _value = v.Substring(0, _length) Else _value = v.PadRight(_length)
            End Set
        End Property

        ''' <summary>The string value.</summary>
        Public Overrides Function ToString() As String
            Return _value
        End Function
    End Class

    ''' <summary>
    ''' A VB6 control array: controls (or menu items) kept under an index.
    ''' </summary>
    Public MustInherit Class BaseControlArray(Of T As Component)
        Inherits Component

        Private ReadOnly _items As New SortedDictionary(Of Short, T)

        ''' <summary>An empty array owned by the form's components container.</summary>
        Public Sub New(ByVal Container As IContainer)
            If Container IsNot Nothing Then Container.Add(Me)
        End Sub

        ''' <summary>The member with that index (Nothing when there is none).</summary>
        Default Public ReadOnly Property Item(ByVal Index As Short) As T
            Get
                Dim o As T = Nothing
                _items.TryGetValue(Index, o)
                Return o
            End Get
        End Property

        ''' <summary>Puts a control in the array under that index (moving it from its old index).</summary>
        Public Sub SetIndex(ByVal o As T, ByVal Index As Short)
            Dim old As Short = GetIndex(o)
            If old >= 0 Then _items.Remove(old)
            _items(Index) = o
        End Sub

        ''' <summary>The index of a member (-1 when it is not in the array).</summary>
        Public Function GetIndex(ByVal o As T) As Short
            For Each kv In _items
                If Object.ReferenceEquals(kv.Value, o) Then Return kv.Key
            Next
            Return -1
        End Function
    End Class

    ''' <summary>A VB6 control array of PictureBoxes.</summary>
    Public Class PictureBoxArray
        Inherits BaseControlArray(Of PictureBox)
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    ''' <summary>A VB6 control array of Labels.</summary>
    Public Class LabelArray
        Inherits BaseControlArray(Of Label)
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    ''' <summary>A VB6 control array of GroupBoxes (VB6 frames).</summary>
    Public Class GroupBoxArray
        Inherits BaseControlArray(Of GroupBox)
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
    End Class

    ''' <summary>A VB6 control array of menu items.</summary>
    Public Class ToolStripMenuItemArray
        Inherits BaseControlArray(Of ToolStripMenuItem)
        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub
    End Class

End Namespace
