' Stands in for TXTextControl (the TX Text Control word-processing control for Windows Forms).
' TextControl is a real text editor: a RichTextBox underneath that edits, loads and saves text.
' Load reads RTF (with its \paperw/\paperh/\margl... page setup; it may follow a binary header),
' HTML (its text), plain text and Word 97-2003 .doc files. A .doc is read by the stand-in itself:
' its main text through the piece table, and the first section's page size and margins;
' formatting is not kept. Save writes RTF
' (with the page setup), HTML or plain text; MSWord saves as RTF, which Word reads. Page sizes and
' margins are in twips.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Namespace TXTextControl

    ''' <summary>Formats Load and Save understand.</summary>
    <Flags>
    Public Enum StreamType
        HTMLFormat = 4
        RichTextFormat = 8
        MSWord = 32
        PlainText = 64
        All = HTMLFormat Or RichTextFormat Or MSWord Or PlainText
    End Enum

    ''' <summary>How the text is shown: Normal is one endless sheet.</summary>
    Public Enum ViewMode
        Normal = &H200
    End Enum

    ''' <summary>Page margins in twips.</summary>
    Public Class PageMargins
        Public Property Left As Integer
        Public Property Top As Integer
        Public Property Right As Integer
        Public Property Bottom As Integer
    End Class

    ''' <summary>Load options; after a load, the page size and margins found in the file (0 if none).</summary>
    Public Class LoadSettings
        ''' <summary>The page size the file carries, in twips (0 x 0 when it has none).</summary>
        Public Property PageSize As Size
        ''' <summary>The margins the file carries, in twips (0 when it has none).</summary>
        Public ReadOnly Property PageMargins As New PageMargins
    End Class

    ''' <summary>Save options.</summary>
    Public Class SaveSettings
    End Class

    ''' <summary>
    ''' The selection of a TextControl: reading and writing its members works on the RichTextBox's
    ''' selection. Length -1 means "to the end of the text".
    ''' </summary>
    Public Class Selection
        Private ReadOnly _box As RichTextBox

        Friend Sub New(ByVal box As RichTextBox)
            _box = box
        End Sub

        ''' <summary>Start of the selection (character index).</summary>
        Public Property Start As Integer
            Get
                Return _box.SelectionStart
            End Get
            Set(ByVal value As Integer)
                _box.SelectionStart = Math.Max(0, Math.Min(value, _box.TextLength))
            End Set
        End Property

        ''' <summary>Length of the selection; -1 selects to the end of the text.</summary>
        Public Property Length As Integer
            Get
                Return _box.SelectionLength
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then value = _box.TextLength - _box.SelectionStart
                _box.SelectionLength = Math.Max(0, Math.Min(value, _box.TextLength - _box.SelectionStart))
            End Set
        End Property

        ''' <summary>The selected text; setting it replaces the selection.</summary>
        Public Property Text As String
            Get
                Return _box.SelectedText
            End Get
            Set(ByVal value As String)
                _box.SelectedText = value
            End Set
        End Property

        ''' <summary>Text colour of the selection.</summary>
        Public Property ForeColor As Color
            Get
                Return _box.SelectionColor
            End Get
            Set(ByVal value As Color)
                _box.SelectionColor = value
            End Set
        End Property

        ''' <summary>Background colour of the selected text.</summary>
        Public Property TextBackColor As Color
            Get
                Return _box.SelectionBackColor
            End Get
            Set(ByVal value As Color)
                _box.SelectionBackColor = value
            End Set
        End Property

        Private Function CurrentFont() As Font
            Return If(_box.SelectionFont, _box.Font)
        End Function

        ''' <summary>Font family of the selection.</summary>
        Public Property FontName As String
            Get
                Return CurrentFont().Name
            End Get
            Set(ByVal value As String)
                Dim f As Font = CurrentFont()
                _box.SelectionFont = New Font(value, f.Size, f.Style)
            End Set
        End Property

        ''' <summary>Font size of the selection in points.</summary>
        Public Property FontSize As Single
            Get
                Return CurrentFont().Size
            End Get
            Set(ByVal value As Single)
                Dim f As Font = CurrentFont()
                If value > 0 Then _box.SelectionFont = New Font(f.FontFamily, value, f.Style)
            End Set
        End Property

        Private Sub SetStyle(ByVal style As FontStyle, ByVal turnOn As Boolean)
            Dim f As Font = CurrentFont()
            _box.SelectionFont = New Font(f, If(turnOn, f.Style Or style, f.Style And Not style))
        End Sub

        ''' <summary>Whether the selection is bold.</summary>
        Public Property Bold As Boolean
            Get
                Return CurrentFont().Bold
            End Get
            Set(ByVal value As Boolean)
                SetStyle(FontStyle.Bold, value)
            End Set
        End Property

    End Class

    ''' <summary>
    ''' The base of the text control: page size (twips, A4 by default), margins, zoom and page count.
    ''' </summary>
    Public Class TextControlBase
        Inherits Control

        Friend ReadOnly Box As New RichTextBox With {.Dock = DockStyle.Fill, .BorderStyle = BorderStyle.None, .HideSelection = False}
        Private _pageSize As New Size(11906, 16838)
        Private ReadOnly _margins As New PageMargins With {.Left = 1440, .Top = 1440, .Right = 1440, .Bottom = 1440}

        Public Sub New()
            Controls.Add(Box)
        End Sub

        ''' <summary>Page size in twips.</summary>
        Public Property PageSize As Size
            Get
                Return _pageSize
            End Get
            Set(ByVal value As Size)
                _pageSize = value
            End Set
        End Property

        ''' <summary>Page margins in twips (the object itself is changed by setting its members).</summary>
        Public ReadOnly Property PageMargins As PageMargins
            Get
                Return _margins
            End Get
        End Property

        ''' <summary>Zoom in percent (100 = actual size).</summary>
        Public Property ZoomFactor As Integer
            Get
                Return CInt(Math.Round(Box.ZoomFactor * 100))
            End Get
            Set(ByVal value As Integer)
                If value > 0 Then Box.ZoomFactor = value / 100.0F
            End Set
        End Property

        ''' <summary>How many pages the text fills, from its laid-out height and the page's text height.</summary>
        Public ReadOnly Property Pages As Integer
            Get
                Dim bodyTwips As Integer = _pageSize.Height - _margins.Top - _margins.Bottom
                If bodyTwips <= 0 OrElse Box.TextLength = 0 Then Return 1
                Dim heightPx As Integer
                Using g As Graphics = Box.CreateGraphics()
                    ' Lay the text out at the page's text width to count its height.
                    Dim widthPx As Integer = CInt(Math.Max(1, (_pageSize.Width - _margins.Left - _margins.Right) * g.DpiX / 1440))
                    heightPx = CInt(g.MeasureString(Box.Text, Box.Font, widthPx).Height)
                    Return Math.Max(1, CInt(Math.Ceiling(heightPx / (bodyTwips * g.DpiY / 1440))))
                End Using
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The text control: a RichTextBox that edits, loads and saves text, with TX's members.
    ''' Key, mouse and text-change events of the editor are raised by this control.
    ''' </summary>
    Public Class TextControl
        Inherits TextControlBase

        Private _selection As Selection
        Private _mousePointer As Integer

        Public Sub New()
            _selection = New Selection(Box)
            BackColor = SystemColors.Window
            AddHandler Box.TextChanged, Sub(s, e) OnTextChanged(e)
            AddHandler Box.KeyDown, Sub(s, e) OnKeyDown(e)
            AddHandler Box.KeyUp, Sub(s, e) OnKeyUp(e)
            AddHandler Box.KeyPress, Sub(s, e) OnKeyPress(e)
            AddHandler Box.MouseDown, Sub(s, e) OnMouseDown(e)
            AddHandler Box.MouseUp, Sub(s, e) OnMouseUp(e)
            AddHandler Box.MouseMove, Sub(s, e) OnMouseMove(e)
            AddHandler Box.Click, Sub(s, e) OnClick(e)
            AddHandler Box.DoubleClick, Sub(s, e) OnDoubleClick(e)
            AddHandler Box.SelectionChanged, Sub(s, e) RaiseEvent InputPositionChanged(Me, e)
        End Sub

        ''' <summary>Raised when the caret or selection moves.</summary>
        Friend Event InputPositionChanged As EventHandler

        ''' <summary>The editor underneath (a RichTextBox).</summary>
        Friend ReadOnly Property TextBox As RichTextBox
            Get
                Return Box
            End Get
        End Property

        ''' <summary>The current selection.</summary>
        Public ReadOnly Property Selection As Selection
            Get
                Return _selection
            End Get
        End Property

        ''' <summary>The whole text.</summary>
        Public Overrides Property Text As String
            Get
                Return Box.Text
            End Get
            Set(ByVal value As String)
                Box.Text = value
            End Set
        End Property


        ''' <summary>Focus given to the control goes to the editor underneath.</summary>
        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e)
            Box.Focus()
        End Sub

        ''' <summary>Background colour, text colour and font go to the editor underneath.</summary>
        Protected Overrides Sub OnBackColorChanged(ByVal e As EventArgs)
            MyBase.OnBackColorChanged(e)
            Box.BackColor = BackColor
        End Sub

        Protected Overrides Sub OnForeColorChanged(ByVal e As EventArgs)
            MyBase.OnForeColorChanged(e)
            Box.ForeColor = ForeColor
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            Box.Font = Font
        End Sub

        ''' <summary>Whether the selection is bold (setting it makes the selection bold or not).</summary>
        Public Property FontBold As Boolean
            Get
                Return _selection.Bold
            End Get
            Set(ByVal value As Boolean)
                _selection.Bold = value
            End Set
        End Property

        ''' <summary>Mouse pointer: 0 default, 1 arrow, 2 cross, 3 I-beam, 11 hourglass.</summary>
        Public Property MousePointer As Integer
            Get
                Return _mousePointer
            End Get
            Set(ByVal value As Integer)
                _mousePointer = value
                Dim c As Cursor
                Select Case value
                    Case 1 : c = Cursors.Arrow
                    Case 2 : c = Cursors.Cross
                    Case 3 : c = Cursors.IBeam
                    Case 11 : c = Cursors.WaitCursor
                    Case Else : c = Cursors.IBeam
                End Select
                Box.Cursor = c
                Cursor = c
            End Set
        End Property

        ''' <summary>Clipboard: 1 cut, 2 copy, 3 paste, 4 delete the selection.</summary>
        Public Sub Clip(ByVal action As Integer)
            Select Case action
                Case 1
                    If Box.SelectionLength > 0 Then
                        Clipboard.SetText(Box.SelectedText)
                        Box.SelectedText = ""
                    End If
                Case 2
                    If Box.SelectionLength > 0 Then Clipboard.SetText(Box.SelectedText)
                Case 3
                    If Clipboard.ContainsText() Then Box.SelectedText = Clipboard.GetText()
                Case 4
                    Box.SelectedText = ""
            End Select
        End Sub

        ''' <summary>Opens the find-and-replace dialog over this control's text.</summary>
        Public Sub Replace()
            Using dlg As New ReplaceDialog(Me)
                dlg.ShowDialog(FindForm())
            End Using
        End Sub

        ''' <summary>
        ''' Replaces occurrences of findText from the selection on (all of them when replaceAll);
        ''' returns how many were replaced.
        ''' </summary>
        Friend Function ReplaceText(ByVal findText As String, ByVal replaceWith As String, ByVal matchCase As Boolean, ByVal replaceAll As Boolean) As Integer
            If String.IsNullOrEmpty(findText) Then Return 0
            Dim cmp As StringComparison = If(matchCase, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)
            Dim count As Integer = 0
            Dim pos As Integer = If(replaceAll, 0, Box.SelectionStart)
            Do
                Dim i As Integer = Box.Text.IndexOf(findText, pos, cmp)
                If i < 0 Then Exit Do
                Box.SelectionStart = i
                Box.SelectionLength = findText.Length
                Box.SelectedText = replaceWith
                count += 1
                pos = i + replaceWith.Length
            Loop While replaceAll
            Return count
        End Function

        ''' <summary>Selects the next occurrence of findText after the selection; False when none.</summary>
        Friend Function FindText(ByVal what As String, ByVal matchCase As Boolean) As Boolean
            If String.IsNullOrEmpty(what) Then Return False
            Dim i As Integer = Box.Text.IndexOf(what, Math.Min(Box.TextLength, Box.SelectionStart + Box.SelectionLength), If(matchCase, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase))
            If i < 0 Then Return False
            Box.SelectionStart = i
            Box.SelectionLength = what.Length
            Return True
        End Function

        ''' <summary>Loads a file, its format found from its content and extension.</summary>
        Public Overloads Sub Load(ByVal path As String, ByVal streamType As StreamType)
            Load(path, streamType, New LoadSettings())
        End Sub

        ''' <summary>
        ''' Loads a file, its format found from its content and extension, and reports the page size
        ''' and margins it carries in settings (0 when it carries none).
        ''' </summary>
        Public Overloads Sub Load(ByVal path As String, ByVal streamType As StreamType, ByVal settings As LoadSettings)
            Dim data() As Byte = File.ReadAllBytes(path)
            settings.PageSize = Size.Empty
            settings.PageMargins.Left = 0 : settings.PageMargins.Top = 0 : settings.PageMargins.Right = 0 : settings.PageMargins.Bottom = 0
            Dim head As String = Encoding.ASCII.GetString(data, 0, Math.Min(data.Length, 1024))
            Dim ext As String = IO.Path.GetExtension(path).ToLowerInvariant()
            ' RTF may follow a byte-order mark or a file's own binary header (as in the program's
            ' manuscript files); the document starts at "{\rtf".
            Dim rtfStart As Integer = head.IndexOf("{\rtf", StringComparison.Ordinal)
            If rtfStart >= 0 AndAlso (streamType And (StreamType.RichTextFormat Or StreamType.MSWord)) <> 0 Then
                Dim rtf As String = Ansi.GetString(data, rtfStart, data.Length - rtfStart)
                Box.Rtf = rtf
                ReadRtfPageSetup(rtf, settings)
            ElseIf WordDocument.IsWordFile(data) AndAlso (streamType And StreamType.MSWord) <> 0 Then
                Box.Text = WordDocument.ReadText(data, settings)
            ElseIf (streamType And StreamType.HTMLFormat) <> 0 AndAlso (ext = ".htm" OrElse ext = ".html" OrElse Regex.IsMatch(head, "^\W{0,3}\s*(<!DOCTYPE html|<html)", RegexOptions.IgnoreCase)) Then
                Box.Text = HtmlToText(DecodeText(data))
            Else
                Box.Text = DecodeText(data)
            End If
            Box.SelectionStart = 0
            Box.SelectionLength = 0
        End Sub

        ''' <summary>Saves the text: RTF (with page setup), HTML, plain text; All/MSWord by extension.</summary>
        Public Sub Save(ByVal path As String, ByVal streamType As StreamType)
            Dim ext As String = IO.Path.GetExtension(path).ToLowerInvariant()
            If streamType = StreamType.All Then
                Select Case ext
                    Case ".txt" : streamType = StreamType.PlainText
                    Case ".htm", ".html" : streamType = StreamType.HTMLFormat
                    Case Else : streamType = StreamType.RichTextFormat
                End Select
            End If
            Select Case streamType
                Case StreamType.PlainText
                    File.WriteAllText(path, Box.Text.Replace(vbLf, vbCrLf), Encoding.UTF8)
                Case StreamType.HTMLFormat
                    Dim body As String = Net.WebUtility.HtmlEncode(Box.Text).Replace(vbLf, "<br>" & vbCrLf)
                    File.WriteAllText(path, "<html><body>" & vbCrLf & body & vbCrLf & "</body></html>" & vbCrLf, Encoding.UTF8)
                Case Else
                    File.WriteAllText(path, WithPageSetup(Box.Rtf), Ansi)
            End Select
        End Sub

        ''' <summary>The RTF with this control's page size and margins written into its header.</summary>
        Private Function WithPageSetup(ByVal rtf As String) As String
            Dim m As PageMargins = PageMargins
            Dim setup As String = String.Format("\paperw{0}\paperh{1}\margl{2}\margr{3}\margt{4}\margb{5}", PageSize.Width, PageSize.Height, m.Left, m.Right, m.Top, m.Bottom)
            rtf = Regex.Replace(rtf, "\\(paperw|paperh|margl|margr|margt|margb)-?\d+ ?", "")
            Dim i As Integer = rtf.IndexOf("\pard", StringComparison.Ordinal)
            If i < 0 Then i = rtf.Length - 1
            Return rtf.Substring(0, i) & setup & rtf.Substring(i)
        End Function

        Private Shared Sub ReadRtfPageSetup(ByVal rtf As String, ByVal settings As LoadSettings)
            Dim w As Integer = RtfValue(rtf, "paperw"), h As Integer = RtfValue(rtf, "paperh")
            settings.PageSize = New Size(w, h)
            settings.PageMargins.Left = RtfValue(rtf, "margl")
            settings.PageMargins.Right = RtfValue(rtf, "margr")
            settings.PageMargins.Top = RtfValue(rtf, "margt")
            settings.PageMargins.Bottom = RtfValue(rtf, "margb")
        End Sub

        Private Shared Function RtfValue(ByVal rtf As String, ByVal word As String) As Integer
            Dim m As Match = Regex.Match(rtf, "\\" & word & "(-?\d+)")
            Return If(m.Success, CInt(m.Groups(1).Value), 0)
        End Function

        ''' <summary>The Windows ANSI code page (1252) that RTF and ANSI text files use.</summary>
        Private Shared ReadOnly Ansi As Encoding = Encoding.GetEncoding(1252)

        ''' <summary>Text of a file: UTF-8/UTF-16 by its byte-order mark or valid UTF-8, else ANSI.</summary>
        Private Shared Function DecodeText(ByVal data() As Byte) As String
            If data.Length >= 2 AndAlso ((data(0) = &HFF AndAlso data(1) = &HFE) OrElse (data(0) = &HFE AndAlso data(1) = &HFF)) Then
                Using r As New StreamReader(New MemoryStream(data), True) : Return r.ReadToEnd() : End Using
            End If
            Try
                Return New UTF8Encoding(False, True).GetString(data).TrimStart(ChrW(&HFEFF)).Replace(vbCrLf, vbLf)
            Catch ex As DecoderFallbackException
                Return Ansi.GetString(data).Replace(vbCrLf, vbLf)
            End Try
        End Function

        ''' <summary>The text of an HTML page: tags dropped, line breaks kept, entities decoded.</summary>
        Private Shared Function HtmlToText(ByVal html As String) As String
            html = Regex.Replace(html, "<(script|style|head)[^>]*>.*?</\1>", "", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            html = Regex.Replace(html, "\s+", " ")
            html = Regex.Replace(html, "<(br|/p|/div|/h\d|/li|/tr)[^>]*>", vbLf, RegexOptions.IgnoreCase)
            html = Regex.Replace(html, "<[^>]+>", "")
            html = Net.WebUtility.HtmlDecode(html)
            Return Regex.Replace(html, " *\n *", vbLf).Trim()
        End Function

    End Class

    ''' <summary>The find-and-replace dialog Replace() opens.</summary>
    Friend Class ReplaceDialog
        Inherits Form

        Private ReadOnly _tx As TextControl
        Friend ReadOnly FindBox As New TextBox With {.Left = 90, .Top = 12, .Width = 200}
        Friend ReadOnly ReplaceBox As New TextBox With {.Left = 90, .Top = 42, .Width = 200}
        Friend ReadOnly MatchCase As New CheckBox With {.Left = 12, .Top = 72, .Width = 150, .Text = "Match case"}

        Public Sub New(ByVal tx As TextControl)
            _tx = tx
            Text = "Replace"
            FormBorderStyle = FormBorderStyle.FixedDialog
            MinimizeBox = False : MaximizeBox = False
            ClientSize = New Size(400, 110)
            StartPosition = FormStartPosition.CenterParent
            Controls.Add(New Label With {.Text = "Find what:", .Left = 12, .Top = 15, .Width = 75})
            Controls.Add(New Label With {.Text = "Replace with:", .Left = 12, .Top = 45, .Width = 75})
            Controls.AddRange({FindBox, ReplaceBox, MatchCase})
            If tx.Selection.Length > 0 Then FindBox.Text = tx.Selection.Text
            AddButton("Find Next", 12, Sub() If Not _tx.FindText(FindBox.Text, MatchCase.Checked) Then MessageBox.Show(Me, "Not found.", Text))
            AddButton("Replace", 42, Sub()
                                         If String.Equals(_tx.Selection.Text, FindBox.Text, If(MatchCase.Checked, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)) AndAlso FindBox.Text <> "" Then _tx.Selection.Text = ReplaceBox.Text
                                         _tx.FindText(FindBox.Text, MatchCase.Checked)
                                     End Sub)
            AddButton("Replace All", 72, Sub() MessageBox.Show(Me, _tx.ReplaceText(FindBox.Text, ReplaceBox.Text, MatchCase.Checked, True) & " replaced.", Text))
            Dim cancel As New Button With {.Text = "Close", .Left = -100, .Top = 0, .DialogResult = DialogResult.Cancel}
            Controls.Add(cancel)
            CancelButton = cancel
        End Sub

        Private Sub AddButton(ByVal caption As String, ByVal top As Integer, ByVal action As Action)
            Dim b As New Button With {.Text = caption, .Left = 300, .Top = top - 3, .Width = 90}
            AddHandler b.Click, Sub() action()
            Controls.Add(b)
        End Sub
    End Class

    ''' <summary>A ruler shown above a TextControl (marks every centimetre of the page's width).</summary>
    Public Class RulerBar
        Inherits Control

        Public Sub New()
            Height = 25
            BackColor = SystemColors.Control
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim pxPerCm As Single = e.Graphics.DpiX / 2.54F
            Dim x As Single = 0
            Dim n As Integer = 0
            Using f As New Font("Arial", 7)
                While x < Width
                    e.Graphics.DrawLine(Pens.Gray, x, Height - 8, x, Height)
                    If n > 0 Then e.Graphics.DrawString(n.ToString(), f, Brushes.Black, x - 4, 2)
                    x += pxPerCm : n += 1
                End While
            End Using
        End Sub
    End Class

    ''' <summary>
    ''' A status bar under the text controls: shows the line and column of the caret of the text
    ''' control on the same form that moved it last.
    ''' </summary>
    Public Class StatusBar
        Inherits Label

        Private ReadOnly _hooked As New HashSet(Of TextControl)

        Public Sub New()
            Height = 20
            Dock = DockStyle.Bottom
            BorderStyle = BorderStyle.Fixed3D
        End Sub

        ''' <summary>Follows the text controls beside it once it has a parent or is shown.</summary>
        Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
            MyBase.OnParentChanged(e)
            HookSiblings()
        End Sub

        Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
            MyBase.OnVisibleChanged(e)
            HookSiblings()
        End Sub

        Private Sub HookSiblings()
            If Parent Is Nothing Then Return
            For Each c As Control In Parent.Controls
                Dim tx As TextControl = TryCast(c, TextControl)
                If tx IsNot Nothing AndAlso _hooked.Add(tx) Then AddHandler tx.InputPositionChanged, Sub() ShowPosition(tx)
            Next
        End Sub

        Private Sub ShowPosition(ByVal tx As TextControl)
            Dim box As RichTextBox = tx.TextBox
            Dim line As Integer = box.GetLineFromCharIndex(box.SelectionStart)
            Dim col As Integer = box.SelectionStart - box.GetFirstCharIndexFromLine(line)
            Text = String.Format("Line {0}  Column {1}", line + 1, col + 1)
        End Sub
    End Class

    ''' <summary>
    ''' Reads a Word 97-2003 (.doc) file: the streams of its OLE compound file, the main text through
    ''' the piece table, and the first section's page size and margins.
    ''' </summary>
    Friend NotInheritable Class WordDocument
        Private ReadOnly _data() As Byte
        Private ReadOnly _sectorSize As Integer
        Private ReadOnly _fat As New List(Of Integer)
        Private ReadOnly _miniFat As New List(Of Integer)
        Private ReadOnly _streams As New Dictionary(Of String, Byte())(StringComparer.OrdinalIgnoreCase)
        Private Const EndOfChain As Integer = -2

        ''' <summary>Whether the bytes are an OLE compound file (the .doc container).</summary>
        Friend Shared Function IsWordFile(ByVal data() As Byte) As Boolean
            Return data.Length >= 1536 AndAlso data(0) = &HD0 AndAlso data(1) = &HCF AndAlso data(2) = &H11 AndAlso data(3) = &HE0
        End Function

        ''' <summary>The document's text; settings get the page size and margins its first section sets.</summary>
        Friend Shared Function ReadText(ByVal data() As Byte, ByVal settings As LoadSettings) As String
            Return New WordDocument(data).MainText(settings)
        End Function

        ''' <summary>Reads the compound file's allocation tables and the streams of its root storage.</summary>
        Private Sub New(ByVal data() As Byte)
            _data = data
            _sectorSize = 1 << BitConverter.ToUInt16(data, &H1E)
            ' The sectors of the allocation table: 109 listed in the header, the rest in a chain.
            Dim fatSectors As New List(Of Integer)
            For i As Integer = 0 To 108
                fatSectors.Add(BitConverter.ToInt32(data, &H4C + i * 4))
            Next
            Dim difat As Integer = BitConverter.ToInt32(data, &H44)
            For n As Integer = 1 To BitConverter.ToInt32(data, &H48)
                If difat < 0 Then Exit For
                For i As Integer = 0 To _sectorSize \ 4 - 2
                    fatSectors.Add(BitConverter.ToInt32(data, Offset(difat) + i * 4))
                Next
                difat = BitConverter.ToInt32(data, Offset(difat) + _sectorSize - 4)
            Next
            For Each s In fatSectors.Take(BitConverter.ToInt32(data, &H2C))
                If s < 0 Then Continue For
                For i As Integer = 0 To _sectorSize \ 4 - 1
                    _fat.Add(BitConverter.ToInt32(data, Offset(s) + i * 4))
                Next
            Next
            Dim miniFatBytes() As Byte = Chain(BitConverter.ToInt32(data, &H3C), Integer.MaxValue)
            For i As Integer = 0 To miniFatBytes.Length \ 4 - 1
                _miniFat.Add(BitConverter.ToInt32(miniFatBytes, i * 4))
            Next
            Dim cutoff As Integer = BitConverter.ToInt32(data, &H38)
            Dim dir() As Byte = Chain(BitConverter.ToInt32(data, &H30), Integer.MaxValue)
            Dim miniStream() As Byte = Nothing
            For e As Integer = 0 To dir.Length \ 128 - 1
                Dim p As Integer = e * 128
                Dim nameLength As Integer = BitConverter.ToUInt16(dir, p + &H40)
                Dim type As Integer = dir(p + &H42)
                Dim start As Integer = BitConverter.ToInt32(dir, p + &H74)
                Dim size As Integer = BitConverter.ToInt32(dir, p + &H78)
                If nameLength < 2 Then Continue For
                Dim name As String = Encoding.Unicode.GetString(dir, p, nameLength - 2)
                If type = 5 Then
                    miniStream = Chain(start, size)
                ElseIf type = 2 AndAlso Not _streams.ContainsKey(name) Then
                    If size < cutoff AndAlso miniStream IsNot Nothing Then
                        _streams(name) = MiniChain(miniStream, start, size)
                    Else
                        _streams(name) = Chain(start, size)
                    End If
                End If
            Next
        End Sub

        Private Function Offset(ByVal sector As Integer) As Integer
            Return (sector + 1) * _sectorSize
        End Function

        ''' <summary>The bytes of a chain of sectors (at most size bytes).</summary>
        Private Function Chain(ByVal sector As Integer, ByVal size As Integer) As Byte()
            Dim ms As New MemoryStream()
            Dim guard As Integer = 0
            While sector >= 0 AndAlso ms.Length < size AndAlso guard <= _fat.Count AndAlso Offset(sector) + _sectorSize <= _data.Length
                ms.Write(_data, Offset(sector), _sectorSize)
                sector = If(_fat.Count = 0 OrElse sector >= _fat.Count, EndOfChain, _fat(sector))
                guard += 1
            End While
            Dim result() As Byte = ms.ToArray()
            If result.Length > size Then Array.Resize(result, size)
            Return result
        End Function

        ''' <summary>The bytes of a small stream kept in the mini stream (64-byte sectors).</summary>
        Private Function MiniChain(ByVal miniStream() As Byte, ByVal sector As Integer, ByVal size As Integer) As Byte()
            Dim ms As New MemoryStream()
            Dim guard As Integer = 0
            While sector >= 0 AndAlso ms.Length < size AndAlso guard <= _miniFat.Count AndAlso sector * 64 + 64 <= miniStream.Length
                ms.Write(miniStream, sector * 64, 64)
                sector = If(sector < _miniFat.Count, _miniFat(sector), EndOfChain)
                guard += 1
            End While
            Dim result() As Byte = ms.ToArray()
            If result.Length > size Then Array.Resize(result, size)
            Return result
        End Function

        ''' <summary>
        ''' The main text: the pieces of the piece table (8-bit or UTF-16) up to the main text's
        ''' length, with paragraph marks as line breaks, field codes dropped and field results kept.
        ''' </summary>
        Private Function MainText(ByVal settings As LoadSettings) As String
            Dim doc() As Byte = Nothing
            If Not _streams.TryGetValue("WordDocument", doc) OrElse BitConverter.ToUInt16(doc, 0) <> &HA5EC Then Throw New InvalidDataException("Not a Word document.")
            Dim flags As Integer = BitConverter.ToUInt16(doc, &HA)
            If (flags And &H100) <> 0 Then Throw New InvalidDataException("The Word document is encrypted.")
            Dim table() As Byte = Nothing
            If Not _streams.TryGetValue(If((flags And &H200) <> 0, "1Table", "0Table"), table) Then Throw New InvalidDataException("The Word document has no table stream.")
            Dim csw As Integer = BitConverter.ToUInt16(doc, 32)
            Dim lwStart As Integer = 34 + csw * 2 + 2
            Dim ccpText As Integer = BitConverter.ToInt32(doc, lwStart + 3 * 4)
            Dim cslw As Integer = BitConverter.ToUInt16(doc, 34 + csw * 2)
            Dim fcLcb As Integer = lwStart + cslw * 4 + 2
            Dim fcClx As Integer = BitConverter.ToInt32(doc, fcLcb + 33 * 8), lcbClx As Integer = BitConverter.ToInt32(doc, fcLcb + 33 * 8 + 4)
            ReadSection(doc, table, BitConverter.ToInt32(doc, fcLcb + 6 * 8), BitConverter.ToInt32(doc, fcLcb + 6 * 8 + 4), settings)

            ' The Clx: property runs (type 1) first, then the piece table (type 2).
            Dim p As Integer = fcClx
            While p < fcClx + lcbClx AndAlso table(p) = 1
                p += 3 + BitConverter.ToInt16(table, p + 1)
            End While
            If p >= fcClx + lcbClx OrElse table(p) <> 2 Then Throw New InvalidDataException("The Word document has no piece table.")
            Dim lcb As Integer = BitConverter.ToInt32(table, p + 1)
            Dim plc As Integer = p + 5
            Dim n As Integer = (lcb - 4) \ 12
            Dim sb As New StringBuilder()
            Dim ansi As Encoding = Encoding.GetEncoding(1252)
            For i As Integer = 0 To n - 1
                Dim cpStart As Integer = BitConverter.ToInt32(table, plc + i * 4)
                Dim cpEnd As Integer = Math.Min(BitConverter.ToInt32(table, plc + (i + 1) * 4), ccpText)
                If cpEnd <= cpStart Then Continue For
                Dim fc As Integer = BitConverter.ToInt32(table, plc + (n + 1) * 4 + i * 8 + 2)
                Dim count As Integer = cpEnd - cpStart
                If (fc And &H40000000) <> 0 Then
                    sb.Append(ansi.GetString(doc, (fc And &H3FFFFFFF) \ 2, count))
                Else
                    sb.Append(Encoding.Unicode.GetString(doc, fc, count * 2))
                End If
            Next
            Return CleanText(sb.ToString())
        End Function

        ''' <summary>Page size and margins set by the first section's properties (0 when not set).</summary>
        Private Shared Sub ReadSection(ByVal doc() As Byte, ByVal table() As Byte, ByVal fcPlcfSed As Integer, ByVal lcbPlcfSed As Integer, ByVal settings As LoadSettings)
            If lcbPlcfSed < 16 Then Return
            Dim n As Integer = (lcbPlcfSed - 4) \ 16
            Dim fcSepx As Integer = BitConverter.ToInt32(table, fcPlcfSed + (n + 1) * 4 + 2)
            If fcSepx < 0 OrElse fcSepx + 2 > doc.Length Then Return
            Dim p As Integer = fcSepx + 2, last As Integer = fcSepx + 2 + BitConverter.ToInt16(doc, fcSepx)
            Dim w As Integer = 0, h As Integer = 0
            While p + 2 <= last
                Dim sprm As Integer = BitConverter.ToUInt16(doc, p)
                p += 2
                Dim size As Integer
                Select Case sprm >> 13
                    Case 0, 1 : size = 1
                    Case 2, 4, 5 : size = 2
                    Case 3 : size = 4
                    Case 7 : size = 3
                    Case Else : size = doc(p) + 1
                End Select
                Select Case sprm
                    Case &HB01F : w = BitConverter.ToUInt16(doc, p)
                    Case &HB020 : h = BitConverter.ToUInt16(doc, p)
                    Case &HB021 : settings.PageMargins.Left = BitConverter.ToInt16(doc, p)
                    Case &HB022 : settings.PageMargins.Right = BitConverter.ToInt16(doc, p)
                    Case &H9023 : settings.PageMargins.Top = Math.Abs(CInt(BitConverter.ToInt16(doc, p)))
                    Case &H9024 : settings.PageMargins.Bottom = Math.Abs(CInt(BitConverter.ToInt16(doc, p)))
                End Select
                p += size
            End While
            settings.PageSize = New Size(w, h)
        End Sub

        ''' <summary>Turns Word's control characters into text: paragraphs and breaks become line breaks.</summary>
        Private Shared Function CleanText(ByVal s As String) As String
            Dim sb As New StringBuilder(s.Length)
            Dim fieldCode As New Stack(Of Boolean)
            For Each c As Char In s
                Select Case AscW(c)
                    Case &H13 : fieldCode.Push(True)
                    Case &H14 : If fieldCode.Count > 0 Then fieldCode.Pop() : fieldCode.Push(False)
                    Case &H15 : If fieldCode.Count > 0 Then fieldCode.Pop()
                    Case Else
                        If fieldCode.Count > 0 AndAlso fieldCode.Peek() Then Continue For
                        Select Case AscW(c)
                            Case &HD, &HB, &HC : sb.Append(vbLf)
                            Case 7 : sb.Append(vbTab)
                            Case &H1E : sb.Append("-"c)
                            Case 1, 8, &H1F : ' pictures, drawn objects and optional hyphens have no text
                            Case Else : sb.Append(c)
                        End Select
                End Select
            Next
            Return sb.ToString().TrimEnd(ChrW(10))
        End Function
    End Class

End Namespace
