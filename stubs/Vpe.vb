' Stands in for IDEALSoftware.VpeProfessional (the VPE print engine's .NET control). A plain stand-in:
' it keeps the page size in millimetres (A4, 210 x 297, unless the printer setting says otherwise),
' the orientation, and records what is printed (text, boxes, lines) page by page; Preview() shows
' the recorded pages in the control. SetupPrinter answers as the printer dialog would when closed with
' OK (0) unless the environment variable VPE_PRINTER_DIALOG is "cancel" (then 1); the physical page
' size it reports comes from VPE_PRINTER_PAPER ("width x height" in mm), else A4.
Option Strict Off
Option Explicit On

Namespace IDEALSoftware.VpeProfessional

    ''' <summary>Print options (flags) passed to the engine.</summary>
    Public Enum PrintOptions
        None = 0
    End Enum

    ''' <summary>Page orientation.</summary>
    Public Enum PageOrientation
        Portrait = 1
        Landscape = 2
    End Enum

    ''' <summary>How text lines up in its rectangle.</summary>
    Public Enum TextAlignment
        Left = 0
        Right = 1
        Center = 2
    End Enum

    ''' <summary>How bookmarks are styled.</summary>
    Public Enum BookmarkStyle
        None = 0
    End Enum

    ''' <summary>Where a bookmark jumps to.</summary>
    Public Enum BookmarkDestination
        Top = 0
    End Enum

    ''' <summary>How text that does not fit breaks onto new pages.</summary>
    Public Enum AutoBreakMode
        NoLimits = 1
    End Enum

    ''' <summary>Background mode for boxes: Solid fills them (the default, 0, leaves them clear).</summary>
    Public Enum BkgMode
        Solid = 1
    End Enum

    ''' <summary>A bookmark in the document's outline.</summary>
    Public Class TVPEBookmark
        ''' <summary>The bookmark's title.</summary>
        Public Title As String
        ''' <summary>The page the bookmark points to (1-based).</summary>
        Public Page As Integer
    End Class

    ''' <summary>One thing printed on a page (text, box or line), in millimetres.</summary>
    Public Class VpeObject
        Public Kind As String
        Public X As Double, Y As Double, X2 As Double, Y2 As Double
        Public Text As String
        Public FontName As String
        Public Bold As Boolean
        Public PenSize As Double
        Public BkgColor As Color
        Public Solid As Boolean
        Public Alignment As TextAlignment
    End Class

    ''' <summary>
    ''' The print engine control: one open document of pages, each a list of printed objects.
    ''' Coordinates are millimetres; a negative x2/y2 is a width/height relative to x/y.
    ''' </summary>
    Public Class VpeControl
        Inherits Panel

        Private _open As Boolean
        Private ReadOnly _pages As New List(Of List(Of VpeObject))
        Private _page As Integer
        Private _orientation As PageOrientation = PageOrientation.Portrait
        Private _width As Double = 210
        Private _height As Double = 297
        Private ReadOnly _bookmarks As New List(Of TVPEBookmark)

        ''' <summary>Raised when the document window is destroyed (CloseDoc).</summary>
        Public Event AfterDestroyWindow As EventHandler
        ''' <summary>Raised when the control is first created.</summary>
        Public Shadows Event Load As EventHandler

        Public Sub New()
            AutoScroll = True
            DoubleBuffered = True
            SetStyle(ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property GridVisible As Boolean
        Public Property PrintOptions As PrintOptions
        Public Property BookmarkStyle As BookmarkStyle
        Public Property BookmarkColor As Color
        Public Property AutoBreakMode As AutoBreakMode
        Public Property FontName As String = "Arial"
        Public Property TextBold As Boolean
        Public Property BkgMode As BkgMode
        Public Property BkgColor As Color = Color.White
        Public Property PenSize As Double = 0.03
        ''' <summary>Alignment of the text printed next (Print, Write, WriteBox).</summary>
        Public Property TextAlignment As TextAlignment
        ''' <summary>Bottom margin of the page, in mm.</summary>
        Public Property nBottomMargin As Double = 25.4
        ''' <summary>Coordinates of the last object printed (mm).</summary>
        Public ReadOnly Property nTop As Double
        Public ReadOnly Property nRight As Double
        Public ReadOnly Property nBottom As Double

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            RaiseEvent Load(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Whether a document is open.</summary>
        Public Function IsOpen() As Boolean
            Return _open
        End Function

        ''' <summary>Opens a new document with one empty page.</summary>
        Public Sub OpenDoc()
            _pages.Clear()
            _pages.Add(New List(Of VpeObject))
            _page = 0
            _bookmarks.Clear()
            _open = True
        End Sub

        ''' <summary>Closes the document and raises AfterDestroyWindow.</summary>
        Public Sub CloseDoc()
            _open = False
            RaiseEvent AfterDestroyWindow(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' The printer dialog: 0 as when closed with OK, 1 when VPE_PRINTER_DIALOG is "cancel".
        ''' The paper it sets comes from VPE_PRINTER_PAPER ("210x297", mm), else A4.
        ''' </summary>
        Public Function SetupPrinter(ByVal FileName As String, ByVal Flag As Integer) As Integer
            If String.Equals(Environment.GetEnvironmentVariable("VPE_PRINTER_DIALOG"), "cancel", StringComparison.OrdinalIgnoreCase) Then Return 1
            Return 0
        End Function

        Private Function PaperSize() As Double()
            Dim s As String = Environment.GetEnvironmentVariable("VPE_PRINTER_PAPER")
            If Not String.IsNullOrEmpty(s) Then
                Dim p() As String = s.ToLowerInvariant().Split("x"c)
                Dim w, h As Double
                If p.Length = 2 AndAlso Double.TryParse(p(0), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, w) AndAlso Double.TryParse(p(1), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, h) Then
                    Return {w, h}
                End If
            End If
            Return {210.0, 297.0}
        End Function

        ''' <summary>Width of the printer's paper in mm, as the printer's orientation gives it.</summary>
        Public ReadOnly Property DevPhysPageWidth As Double
            Get
                Dim p = PaperSize()
                Return If(_orientation = PageOrientation.Landscape, Math.Max(p(0), p(1)), Math.Min(p(0), p(1)))
            End Get
        End Property

        ''' <summary>Height of the printer's paper in mm, as the printer's orientation gives it.</summary>
        Public ReadOnly Property DevPhysPageHeight As Double
            Get
                Dim p = PaperSize()
                Return If(_orientation = PageOrientation.Landscape, Math.Min(p(0), p(1)), Math.Max(p(0), p(1)))
            End Get
        End Property

        ''' <summary>Orientation; changing it swaps the page width and height.</summary>
        Public Property PageOrientation As PageOrientation
            Get
                Return _orientation
            End Get
            Set(ByVal value As PageOrientation)
                If value <> _orientation Then
                    Dim w As Double = _width
                    _width = _height
                    _height = w
                End If
                _orientation = value
            End Set
        End Property

        ''' <summary>Page width in mm.</summary>
        Public Property PageWidth As Double
            Get
                Return _width
            End Get
            Set(ByVal value As Double)
                _width = value
            End Set
        End Property

        ''' <summary>Page height in mm.</summary>
        Public Property PageHeight As Double
            Get
                Return _height
            End Get
            Set(ByVal value As Double)
                _height = value
            End Set
        End Property

        ''' <summary>What is printed on a page (1-based).</summary>
        Public ReadOnly Property PageObjects(ByVal page As Integer) As List(Of VpeObject)
            Get
                Return _pages(page - 1)
            End Get
        End Property

        ''' <summary>Number of pages in the document.</summary>
        Public ReadOnly Property PageCount As Integer
            Get
                Return _pages.Count
            End Get
        End Property

        ''' <summary>The page printed on next (1-based).</summary>
        Public Property CurrentPage As Integer
            Get
                Return _page + 1
            End Get
            Set(ByVal value As Integer)
                _page = value - 1
            End Set
        End Property

        ''' <summary>Starts a new page.</summary>
        Public Sub PageBreak()
            If Not _open Then OpenDoc()
            _pages.Add(New List(Of VpeObject))
            _page = _pages.Count - 1
        End Sub

        ''' <summary>Selects a font/style set (1 or 2): set 1 is plain Arial, set 2 the one in use.</summary>
        Public Sub UseSet(ByVal index As Integer)
            If index = 1 Then
                FontName = "Arial"
                TextBold = False
            End If
        End Sub

        Private Function Add(ByVal kind As String, ByVal x As Double, ByVal y As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal text As String) As VpeObject
            If Not _open Then OpenDoc()
            If x2 < 0 Then x2 = x - x2
            If y2 < 0 Then y2 = y - y2
            Dim o As New VpeObject With {.Kind = kind, .X = x, .Y = y, .X2 = x2, .Y2 = y2, .Text = text, .FontName = FontName, .Bold = TextBold, .PenSize = PenSize, .BkgColor = BkgColor, .Solid = (BkgMode = BkgMode.Solid), .Alignment = TextAlignment}
            _pages(_page).Add(o)
            _nRight = Math.Max(x, x2)
            _nTop = Math.Min(y, y2) : _nBottom = Math.Max(y, y2)
            Return o
        End Function

        ''' <summary>Prints text at x, y (mm); returns the bottom of the text.</summary>
        Public Function Print(ByVal x As Double, ByVal y As Double, ByVal text As String) As Double
            Dim lines As Integer = Math.Max(1, CInt(Math.Ceiling(text.Length * 2.2 / Math.Max(10, _width - x))))
            Return Add("Print", x, y, _width - 10, y + lines * 5, text).Y2
        End Function

        ''' <summary>Prints text in a box from x, y to x2, y2 (negative x2/y2: width/height).</summary>
        Public Function WriteBox(ByVal x As Double, ByVal y As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal text As String) As Double
            Return Add("Box", x, y, x2, y2, text).Y2
        End Function

        ''' <summary>Prints text in the rectangle from x, y to x2, y2 (negative: width/height), unframed.</summary>
        Public Function Write(ByVal x As Double, ByVal y As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal text As String) As Double
            Return Add("Write", x, y, x2, y2, text).Y2
        End Function

        ''' <summary>Draws a line from x, y to x2, y2.</summary>
        Public Sub Line(ByVal x As Double, ByVal y As Double, ByVal x2 As Double, ByVal y2 As Double)
            If Not _open Then OpenDoc()
            _pages(_page).Add(New VpeObject With {.Kind = "Line", .X = x, .Y = y, .X2 = x2, .Y2 = y2, .PenSize = PenSize})
            _nRight = Math.Max(x, x2)
            _nTop = Math.Min(y, y2) : _nBottom = Math.Max(y, y2)
        End Sub

        Private _destinationZoom As Double = 1.0

        ''' <summary>Where the next bookmark jumps to.</summary>
        Public Sub SetBookmarkDestination(ByVal destination As BookmarkDestination, ByVal left As Integer, ByVal top As Integer, ByVal right As Integer, ByVal bottom As Integer, ByVal zoom As Double)
            _destinationZoom = zoom
        End Sub

        ''' <summary>Adds a bookmark to the current page.</summary>
        Public Function AddBookmark(ByVal parent As TVPEBookmark, ByVal title As String) As TVPEBookmark
            If Not _open Then OpenDoc()
            Dim b As New TVPEBookmark With {.Title = title, .Page = _page + 1}
            _bookmarks.Add(b)
            Return b
        End Function

        ''' <summary>
        ''' Shows the recorded pages in the control itself (pages one under the other, fitted to its
        ''' width, scrolled with the scroll bar); with no parent it opens in a window of its own.
        ''' </summary>
        Public Sub Preview()
            _previewing = True
            If Parent Is Nothing Then
                Dim f As New Form With {.Text = "Preview", .Width = 640, .Height = 800}
                Dock = DockStyle.Fill
                f.Controls.Add(Me)
                f.Show()
            ElseIf Dock = DockStyle.None Then
                Dock = DockStyle.Fill
            End If
            Visible = True
            LayoutPages()
        End Sub

        Private _previewing As Boolean

        ''' <summary>Pixels per millimetre: the page's width fitted to the control's width.</summary>
        Private Function PreviewScale() As Single
            Return CSng(Math.Max(0.5, (ClientSize.Width - 40) / Math.Max(1.0, _width)))
        End Function

        Private Sub LayoutPages()
            Dim s As Single = PreviewScale()
            AutoScrollMinSize = New Size(0, CInt(_pages.Count * (_height * s + 20) + 20))
            Invalidate()
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            If _previewing Then LayoutPages()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Not _previewing Then Return
            Dim s As Single = PreviewScale()
            Dim g As Graphics = e.Graphics
            g.Clear(Color.Gray)
            Dim top As Single = 20 + AutoScrollPosition.Y
            For Each objs In _pages
                Dim state = g.Save()
                g.TranslateTransform(20, top)
                g.FillRectangle(Brushes.White, 0, 0, CSng(_width * s), CSng(_height * s))
                DrawPage(g, objs, s)
                g.Restore(state)
                top += CSng(_height * s) + 20
            Next
        End Sub


        Private Sub DrawPage(ByVal g As Graphics, ByVal objs As List(Of VpeObject), ByVal scale As Single)
            For Each o In objs
                Dim r As New RectangleF(CSng(o.X * scale), CSng(o.Y * scale), CSng((o.X2 - o.X) * scale), CSng((o.Y2 - o.Y) * scale))
                Select Case o.Kind
                    Case "Line"
                        Using pen As New Pen(Color.Black, CSng(Math.Max(1, o.PenSize * scale)))
                            g.DrawLine(pen, r.Left, r.Top, r.Right, r.Bottom)
                        End Using
                    Case Else
                        If o.Kind = "Box" Then
                            If o.Solid Then Using b As New SolidBrush(o.BkgColor) : g.FillRectangle(b, r) : End Using
                            g.DrawRectangle(Pens.Black, r.X, r.Y, r.Width, r.Height)
                        End If
                        Using f As New Font(If(o.FontName, "Arial"), Math.Max(1.0F, 3.5F * scale), If(o.Bold, FontStyle.Bold, FontStyle.Regular), GraphicsUnit.Pixel), sf As New StringFormat With {.Alignment = If(o.Alignment = TextAlignment.Center, StringAlignment.Center, If(o.Alignment = TextAlignment.Right, StringAlignment.Far, StringAlignment.Near))}
                            g.DrawString(o.Text, f, Brushes.Black, r, sf)
                        End Using
                End Select
            Next
        End Sub

    End Class

End Namespace
