' Stands in for Infragistics Windows Forms controls: Infragistics.Win (appearances, value lists),
' Infragistics.Win.Misc (UltraButton, UltraPanel, UltraPopupControlContainer),
' Infragistics.Win.UltraWinForm (UltraFormManager and its dock areas) and
' Infragistics.Win.UltraWinToolbars (the toolbars manager). The toolbars manager shows each toolbar
' as a ToolStrip docked at the top of its DockWithinContainer and each tool as a ToolStrip item
' (buttons, state buttons that check, combo boxes, popup menus, a colour picker through a
' ColorDialog, labels), and raises ToolClick and the other tool events from them.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Linq
Imports System.Xml

Namespace Infragistics.Win

    ''' <summary>Appearance of a control; setting BackColor colours the control it belongs to.</summary>
    Public Class Appearance
        Private ReadOnly _owner As Control
        Private _backColor As Color = Color.Empty

        Friend Sub New(ByVal owner As Control)
            _owner = owner
        End Sub

        ''' <summary>Background colour.</summary>
        Public Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(ByVal value As Color)
                _backColor = value
                If _owner IsNot Nothing Then _owner.BackColor = If(value.IsEmpty, SystemColors.Control, value)
            End Set
        End Property
    End Class

    ''' <summary>One item of a value list: the value and the text shown for it.</summary>
    Public Class ValueListItem
        Public Property DataValue As Object
        Public Property DisplayText As String

        Public Sub New()
        End Sub

        Public Sub New(ByVal dataValue As Object, ByVal displayText As String)
            Me.DataValue = dataValue
            Me.DisplayText = displayText
        End Sub

        ''' <summary>The text shown (the value when there is no text).</summary>
        Public Overrides Function ToString() As String
            Return If(DisplayText, Convert.ToString(DataValue))
        End Function
    End Class

    ''' <summary>The items of a value list; changes are shown by the combo boxes that use it.</summary>
    Public Class ValueListItemsCollection
        Inherits ObjectModel.Collection(Of ValueListItem)

        Friend Event Changed As EventHandler

        ''' <summary>Adds an item with that value and text.</summary>
        Public Overloads Function Add(ByVal dataValue As Object, ByVal displayText As String) As ValueListItem
            Dim item As New ValueListItem(dataValue, displayText)
            Add(item)
            Return item
        End Function

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As ValueListItem)
            MyBase.InsertItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub SetItem(ByVal index As Integer, ByVal item As ValueListItem)
            MyBase.SetItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>A list of values shown in a combo box.</summary>
    Public Class ValueList
        ''' <summary>The items.</summary>
        Public ReadOnly Property ValueListItems As New ValueListItemsCollection
    End Class

End Namespace

Namespace Infragistics.Win.Misc

    ''' <summary>A button whose Appearance.BackColor colours it.</summary>
    Public Class UltraButton
        Inherits Button

        Private ReadOnly _appearance As Appearance

        Public Sub New()
            _appearance = New Appearance(Me)
        End Sub

        ''' <summary>The button's appearance.</summary>
        Public ReadOnly Property Appearance As Appearance
            Get
                Return _appearance
            End Get
        End Property
    End Class

    ''' <summary>A panel.</summary>
    Public Class UltraPanel
        Inherits Panel
    End Class

    ''' <summary>A component that shows a control as a popup (held by the main window).</summary>
    Public Class UltraPopupControlContainer
        Inherits Component

        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinForm

    ''' <summary>Which edge of the form a dock area sits on.</summary>
    Public Enum DockedPosition
        Left = 0
        Right = 1
        Top = 2
        Bottom = 3
    End Enum

    ''' <summary>Draws a form's frame in the manager's style; here the form keeps its own frame.</summary>
    Public Class UltraFormManager
        Inherits Component
        Implements ISupportInitialize

        Public Sub New(ByVal container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        ''' <summary>The form the manager looks after.</summary>
        Public Property Form As Form

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' An edge of a managed form's frame. The form keeps its own frame here, so the area takes no
    ''' room and is not shown.
    ''' </summary>
    Public Class UltraFormDockArea
        Inherits Control

        Public Sub New()
            Visible = False
        End Sub

        Public Property DockedPosition As DockedPosition
        Public Property FormManager As UltraFormManager
        Public Property InitialResizeAreaExtent As Integer
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinToolbars

    ''' <summary>Properties a tool shares with every place it is shown; changes reach its ToolStrip items.</summary>
    Public Class SharedProps
        Private ReadOnly _tool As ToolBase
        Private _caption As String = ""
        Private _enabled As Boolean = True
        Private _visible As Boolean = True

        Friend Sub New(ByVal tool As ToolBase)
            _tool = tool
        End Sub

        ''' <summary>The caption (an "&amp;" marks the mnemonic).</summary>
        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(ByVal value As String)
                _caption = If(value, "")
                _tool.UpdateItems()
            End Set
        End Property

        ''' <summary>Whether the tool can be used.</summary>
        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(ByVal value As Boolean)
                _enabled = value
                _tool.UpdateItems()
            End Set
        End Property

        ''' <summary>Whether the tool is shown.</summary>
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                _tool.UpdateItems()
            End Set
        End Property

    End Class

    ''' <summary>
    ''' A tool: a command with a key, shown as a ToolStrip item on every toolbar and menu that holds it.
    ''' </summary>
    Public MustInherit Class ToolBase
        Private ReadOnly _key As String
        Private ReadOnly _sharedProps As SharedProps
        Friend ReadOnly Items As New List(Of ToolStripItem)
        Friend Manager As UltraToolbarsManager

        Protected Sub New(ByVal key As String)
            _key = key
            _sharedProps = New SharedProps(Me)
        End Sub

        ''' <summary>The tool's key.</summary>
        Public ReadOnly Property Key As String
            Get
                Return _key
            End Get
        End Property

        ''' <summary>The properties shared by every instance of the tool.</summary>
        Public ReadOnly Property SharedProps As SharedProps
            Get
                Return _sharedProps
            End Get
        End Property

        ''' <summary>The caption as shown (the key when no caption is set).</summary>
        Public ReadOnly Property CaptionResolved As String
            Get
                Return If(_sharedProps.Caption = "", _key, _sharedProps.Caption)
            End Get
        End Property

        ''' <summary>Makes the ToolStrip item for this tool (a menu item when inMenu).</summary>
        Friend Function CreateItem(ByVal inMenu As Boolean) As ToolStripItem
            Dim item As ToolStripItem = NewItem(inMenu)
            item.Name = _key
            item.Tag = Me
            Items.Add(item)
            AddHandler item.Disposed, Sub() Items.Remove(item)
            UpdateItem(item)
            Return item
        End Function

        ''' <summary>Makes the item; a plain button by default.</summary>
        Friend Overridable Function NewItem(ByVal inMenu As Boolean) As ToolStripItem
            Dim item As ToolStripItem = If(inMenu, CType(New ToolStripMenuItem(), ToolStripItem), New ToolStripButton())
            AddHandler item.Click, Sub() OnItemClick()
            Return item
        End Function

        ''' <summary>What a click on one of the tool's items does: raise ToolClick.</summary>
        Friend Overridable Sub OnItemClick()
            If Manager IsNot Nothing Then Manager.RaiseToolClick(Me)
        End Sub

        ''' <summary>Shows the shared properties on every item.</summary>
        Friend Sub UpdateItems()
            For Each item In Items.ToArray()
                UpdateItem(item)
            Next
        End Sub

        Friend Overridable Sub UpdateItem(ByVal item As ToolStripItem)
            If Not TypeOf item Is ToolStripControlHost Then item.Text = CaptionResolved
            item.Enabled = _sharedProps.Enabled
            item.Visible = _sharedProps.Visible
            item.AutoToolTip = False
        End Sub
    End Class

    ''' <summary>A push button.</summary>
    Public Class ButtonTool
        Inherits ToolBase
        Public Sub New(ByVal key As String)
            MyBase.New(key)
        End Sub
    End Class

    ''' <summary>The option sets of a manager: groups of state buttons, by key.</summary>
    Public Class OptionSetsCollection
        Private ReadOnly _allowAllUp As New Dictionary(Of String, Boolean)

        ''' <summary>Adds an option set; allowAllUp False keeps its checked button checked when clicked.</summary>
        Public Function Add(ByVal allowAllUp As Boolean, ByVal key As String) As Integer
            _allowAllUp(key) = allowAllUp
            Return _allowAllUp.Count - 1
        End Function

        ''' <summary>Whether a click lets the option set's checked button up.</summary>
        Friend Function AllowsAllUp(ByVal key As String) As Boolean
            Return _allowAllUp(key)
        End Function
    End Class

    ''' <summary>A button that stays pressed (checked) until clicked again.</summary>
    Public Class StateButtonTool
        Inherits ToolBase
        Private _checked As Boolean

        Public Sub New(ByVal key As String)
            MyBase.New(key)
        End Sub

        ''' <summary>Whether the button is pressed.</summary>
        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(ByVal value As Boolean)
                _checked = value
                UpdateItems()
            End Set
        End Property

        ''' <summary>Key of the option set the button belongs to; Nothing for none.</summary>
        Public Property OptionSetKey As String

        ''' <summary>A click checks or unchecks the button; a checked one stays checked while its option set does not allow all up.</summary>
        Friend Overrides Sub OnItemClick()
            If Not _checked OrElse OptionSetKey Is Nothing OrElse Manager.OptionSets.AllowsAllUp(OptionSetKey) Then Checked = Not _checked
            MyBase.OnItemClick()
        End Sub

        Friend Overrides Sub UpdateItem(ByVal item As ToolStripItem)
            MyBase.UpdateItem(item)
            If TypeOf item Is ToolStripButton Then DirectCast(item, ToolStripButton).Checked = _checked
            If TypeOf item Is ToolStripMenuItem Then DirectCast(item, ToolStripMenuItem).Checked = _checked
        End Sub
    End Class

    ''' <summary>
    ''' A combo box: an editable text with a drop-down list of the value list's items. Picking an
    ''' item raises ToolClick; typing raises ToolKeyDown/ToolKeyPress; opening the list raises
    ''' BeforeToolDropdown, closing it AfterToolCloseup.
    ''' </summary>
    Public Class ComboBoxTool
        Inherits ToolBase
        Private ReadOnly _valueList As New Infragistics.Win.ValueList
        Private _text As String = ""
        Private _selectedIndex As Integer = -1
        Private _updating As Boolean

        Public Sub New(ByVal key As String)
            MyBase.New(key)
            AddHandler _valueList.ValueListItems.Changed, Sub() FillItems()
        End Sub

        ''' <summary>The list of values shown in the drop-down.</summary>
        Public ReadOnly Property ValueList As Infragistics.Win.ValueList
            Get
                Return _valueList
            End Get
        End Property

        ''' <summary>The text in the edit part.</summary>
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = If(value, "")
                _selectedIndex = -1
                For i As Integer = 0 To _valueList.ValueListItems.Count - 1
                    If String.Equals(_valueList.ValueListItems(i).ToString(), _text, StringComparison.OrdinalIgnoreCase) Then _selectedIndex = i : Exit For
                Next
                UpdateItems()
            End Set
        End Property

        ''' <summary>The index of the picked item (-1 when the text is not one of them).</summary>
        Public Property SelectedIndex As Integer
            Get
                Return _selectedIndex
            End Get
            Set(ByVal value As Integer)
                If value >= 0 AndAlso value < _valueList.ValueListItems.Count Then
                    _selectedIndex = value
                    _text = _valueList.ValueListItems(value).ToString()
                Else
                    _selectedIndex = -1
                End If
                UpdateItems()
            End Set
        End Property


        Friend Overrides Function NewItem(ByVal inMenu As Boolean) As ToolStripItem
            Dim item As New ToolStripComboBox()
            ' No finalizer: disposing the hosted combo box from one after the program ends fails.
            GC.SuppressFinalize(item)
            item.AutoSize = False
            item.Width = 120
            item.DropDownStyle = ComboBoxStyle.DropDown
            For Each v In _valueList.ValueListItems
                item.Items.Add(v)
            Next
            AddHandler item.SelectedIndexChanged, Sub()
                                                      If _updating Then Return
                                                      If item.SelectedIndex < 0 Then Return
                                                      _selectedIndex = item.SelectedIndex
                                                      _text = item.Items(item.SelectedIndex).ToString()
                                                      UpdateItems()
                                                      If Manager IsNot Nothing Then Manager.RaiseToolClick(Me)
                                                  End Sub
            AddHandler item.TextChanged, Sub()
                                             If _updating OrElse item.Text = _text Then Return
                                             ' A pick from the list is reported by SelectedIndexChanged.
                                             If item.SelectedIndex >= 0 AndAlso item.SelectedIndex <> _selectedIndex Then Return
                                             Text = item.Text
                                         End Sub
            AddHandler item.KeyDown, Sub(s, e)
                                         If Manager IsNot Nothing Then Manager.RaiseToolKeyDown(Me, e)
                                         If e.KeyCode = Keys.Enter AndAlso Manager IsNot Nothing Then Manager.RaiseToolClick(Me)
                                     End Sub
            AddHandler item.KeyPress, Sub(s, e) If Manager IsNot Nothing Then Manager.RaiseToolKeyPress(Me, e)
            AddHandler item.DropDown, Sub() If Manager IsNot Nothing Then Manager.RaiseBeforeToolDropdown(Me)
            AddHandler item.DropDownClosed, Sub() If Manager IsNot Nothing Then Manager.RaiseAfterToolCloseup(Me)
            Return item
        End Function

        Private Sub FillItems()
            For Each item In Items.ToArray()
                Dim combo As ToolStripComboBox = TryCast(item, ToolStripComboBox)
                If combo Is Nothing Then Continue For
                _updating = True
                combo.Items.Clear()
                For Each v In _valueList.ValueListItems
                    combo.Items.Add(v)
                Next
                _updating = False
                UpdateItem(combo)
            Next
        End Sub

        Friend Overrides Sub UpdateItem(ByVal item As ToolStripItem)
            MyBase.UpdateItem(item)
            Dim combo As ToolStripComboBox = TryCast(item, ToolStripComboBox)
            If combo Is Nothing Then Return
            _updating = True
            If _selectedIndex >= 0 AndAlso _selectedIndex < combo.Items.Count Then
                If combo.SelectedIndex <> _selectedIndex Then combo.SelectedIndex = _selectedIndex
            ElseIf combo.SelectedIndex >= 0 Then
                combo.SelectedIndex = -1
            End If
            If combo.Text <> _text Then combo.Text = _text
            _updating = False
        End Sub
    End Class

    ''' <summary>
    ''' A colour picker: clicking it opens a colour dialog; the colour picked becomes SelectedColor
    ''' and ToolClick is raised.
    ''' </summary>
    Public Class PopupColorPickerTool
        Inherits ToolBase
        Private _color As Color = Color.Black

        Public Sub New(ByVal key As String)
            MyBase.New(key)
        End Sub

        ''' <summary>The colour picked.</summary>
        Public Property SelectedColor As Color
            Get
                Return _color
            End Get
            Set(ByVal value As Color)
                _color = value
                UpdateItems()
            End Set
        End Property

        Friend Overrides Sub OnItemClick()
            Using dlg As New ColorDialog With {.Color = _color, .FullOpen = True}
                If dlg.ShowDialog() <> DialogResult.OK Then Return
                SelectedColor = dlg.Color
            End Using
            MyBase.OnItemClick()
        End Sub

        Friend Overrides Sub UpdateItem(ByVal item As ToolStripItem)
            MyBase.UpdateItem(item)
            Dim bmp As New Bitmap(16, 16)
            Using g As Graphics = Graphics.FromImage(bmp)
                Using b As New SolidBrush(_color)
                    g.FillRectangle(b, 0, 12, 16, 4)
                End Using
            End Using
            item.Image = bmp
        End Sub
    End Class

    ''' <summary>A menu of tools: a drop-down on a toolbar, a submenu in a menu, or a context menu (ShowPopup).</summary>
    Public Class PopupMenuTool
        Inherits ToolBase
        Private ReadOnly _tools As ToolsCollection

        Public Sub New(ByVal key As String)
            MyBase.New(key)
            _tools = New ToolsCollection(Me)
        End Sub

        ''' <summary>The tools in the menu.</summary>
        Public ReadOnly Property Tools As ToolsCollection
            Get
                Return _tools
            End Get
        End Property

        Friend Overrides Function NewItem(ByVal inMenu As Boolean) As ToolStripItem
            Dim item As ToolStripDropDownItem = If(inMenu, CType(New ToolStripMenuItem(), ToolStripDropDownItem), New ToolStripDropDownButton With {.ShowDropDownArrow = False})
            ' The menu's items are made when it opens, so they show the tools as they are then.
            item.DropDownItems.Add(New ToolStripMenuItem())
            AddHandler item.DropDownOpening, Sub() FillMenu(item.DropDownItems)
            AddHandler item.DropDownClosed, Sub() If Manager IsNot Nothing Then Manager.RaiseAfterToolCloseup(Me)
            Return item
        End Function

        Friend Overrides Sub OnItemClick()
        End Sub

        ''' <summary>Fills a drop-down with items for the menu's tools.</summary>
        Friend Sub FillMenu(ByVal items As ToolStripItemCollection)
            For Each old As ToolStripItem In New ArrayList(items)
                old.Dispose()
            Next
            items.Clear()
            For Each t As ToolBase In _tools
                items.Add(t.CreateItem(True))
            Next
        End Sub
    End Class

    ''' <summary>Walks a tools collection.</summary>
    Public Class ToolEnumerator
        Implements IEnumerator

        Private ReadOnly _list As List(Of ToolBase)
        Private _index As Integer = -1

        Friend Sub New(ByVal list As List(Of ToolBase))
            _list = list
        End Sub

        ''' <summary>The tool at the current position.</summary>
        Public ReadOnly Property Current As ToolBase
            Get
                Return _list(_index)
            End Get
        End Property

        Private ReadOnly Property CurrentObject As Object Implements IEnumerator.Current
            Get
                Return Current
            End Get
        End Property

        ''' <summary>Moves to the next tool; False at the end.</summary>
        Public Function MoveNext() As Boolean Implements IEnumerator.MoveNext
            _index += 1
            Return _index < _list.Count
        End Function

        Public Sub Reset() Implements IEnumerator.Reset
            _index = -1
        End Sub
    End Class

    ''' <summary>
    ''' The tools of a manager (each tool once, by key; keys match whatever their case), or of a
    ''' toolbar or popup menu (tools of the manager, added by key).
    ''' </summary>
    Public Class ToolsCollection
        Implements IEnumerable

        Private ReadOnly _manager As UltraToolbarsManager
        Private ReadOnly _owner As Object
        Private ReadOnly _tools As New List(Of ToolBase)
        Private ReadOnly _keys As New List(Of String)

        Friend Sub New(ByVal manager As UltraToolbarsManager)
            _manager = manager
        End Sub

        Friend Sub New(ByVal owner As Object)
            _owner = owner
        End Sub

        Private ReadOnly Property IsRoot As Boolean
            Get
                Return _manager IsNot Nothing
            End Get
        End Property

        Private Function OwnerManager() As UltraToolbarsManager
            If TypeOf _owner Is UltraToolbar Then Return DirectCast(_owner, UltraToolbar).Manager
            If TypeOf _owner Is ToolBase Then Return DirectCast(_owner, ToolBase).Manager
            Return Nothing
        End Function

        ''' <summary>The tools, resolving the keys of a toolbar's or menu's tools through the manager.</summary>
        Private Function List() As List(Of ToolBase)
            If IsRoot Then Return _tools
            Dim m As UltraToolbarsManager = OwnerManager()
            Dim result As New List(Of ToolBase)
            If m Is Nothing Then Return result
            For Each k In _keys
                If m.Tools.Exists(k) Then result.Add(m.Tools(k))
            Next
            Return result
        End Function

        ''' <summary>The tool with that key (KeyNotFoundException when there is none).</summary>
        Default Public ReadOnly Property Item(ByVal key As String) As ToolBase
            Get
                For Each t In List()
                    If String.Equals(t.Key, key, StringComparison.OrdinalIgnoreCase) Then Return t
                Next
                Throw New KeyNotFoundException("Tool not found: " & key)
            End Get
        End Property

        ''' <summary>Whether a tool with that key is here.</summary>
        Public Function Exists(ByVal key As String) As Boolean
            For Each t In List()
                If String.Equals(t.Key, key, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
            Return False
        End Function

        ''' <summary>Adds a tool to the manager.</summary>
        Public Sub Add(ByVal tool As ToolBase)
            If Not IsRoot Then
                AddTool(tool.Key)
                Return
            End If
            If Exists(tool.Key) Then Throw New ArgumentException("A tool with this key exists already: " & tool.Key)
            tool.Manager = _manager
            _tools.Add(tool)
        End Sub

        ''' <summary>Adds the manager's tool with that key to this toolbar or menu.</summary>
        Public Function AddTool(ByVal key As String) As ToolBase
            _keys.Add(key)
            Dim m As UltraToolbarsManager = OwnerManager()
            If TypeOf _owner Is UltraToolbar Then DirectCast(_owner, UltraToolbar).Rebuild()
            If m IsNot Nothing AndAlso m.Tools.Exists(key) Then Return m.Tools(key)
            Return Nothing
        End Function

        ''' <summary>Adds the manager's tools with those keys to this toolbar or menu.</summary>
        Public Sub AddTools(ByVal keys() As String)
            _keys.AddRange(keys)
            If TypeOf _owner Is UltraToolbar Then DirectCast(_owner, UltraToolbar).Rebuild()
        End Sub


        ''' <summary>The keys of a toolbar's or menu's tools, in order.</summary>
        Friend ReadOnly Property Keys As List(Of String)
            Get
                If IsRoot Then Return _tools.ConvertAll(Function(t) t.Key)
                Return _keys
            End Get
        End Property

        ''' <summary>Walks the tools.</summary>
        Public Function GetEnumerator() As ToolEnumerator
            Return New ToolEnumerator(New List(Of ToolBase)(List()))
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>A toolbar, shown as a ToolStrip at the top of the manager's form.</summary>
    Public Class UltraToolbar
        Private ReadOnly _key As String
        Private _text As String = ""
        Private _visible As Boolean = True
        Private _dockedRow As Integer = -1
        Private ReadOnly _tools As ToolsCollection
        Friend Manager As UltraToolbarsManager
        Friend Strip As ToolStrip

        Public Sub New(ByVal key As String)
            _key = key
            _tools = New ToolsCollection(Me)
        End Sub

        ''' <summary>The toolbar's key.</summary>
        Public ReadOnly Property Key As String
            Get
                Return _key
            End Get
        End Property

        ''' <summary>The toolbar's caption.</summary>
        Public Property Text As String
            Get
                Return _text
            End Get
            Set(ByVal value As String)
                _text = If(value, "")
                If Strip IsNot Nothing Then Strip.Text = _text
            End Set
        End Property

        ''' <summary>Whether the toolbar is shown.</summary>
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                If Manager IsNot Nothing Then Manager.Arrange()
            End Set
        End Property

        ''' <summary>The row the toolbar is docked in (lower rows are higher up).</summary>
        Public Property DockedRow As Integer
            Get
                Return _dockedRow
            End Get
            Set(ByVal value As Integer)
                _dockedRow = value
                If Manager IsNot Nothing Then Manager.Arrange()
            End Set
        End Property

        ''' <summary>The toolbar's tools.</summary>
        Public ReadOnly Property Tools As ToolsCollection
            Get
                Return _tools
            End Get
        End Property

        ''' <summary>Remakes the ToolStrip's items from the toolbar's tools.</summary>
        Friend Sub Rebuild()
            If Strip Is Nothing Then Return
            Strip.SuspendLayout()
            For Each old As ToolStripItem In New ArrayList(Strip.Items)
                old.Dispose()
            Next
            Strip.Items.Clear()
            For Each t As ToolBase In _tools
                Strip.Items.Add(t.CreateItem(False))
            Next
            Strip.ResumeLayout()
        End Sub
    End Class

    ''' <summary>The toolbars of a manager, by key.</summary>
    Public Class ToolbarsCollection
        Implements IEnumerable

        Private ReadOnly _manager As UltraToolbarsManager
        Private ReadOnly _list As New List(Of UltraToolbar)

        Friend Sub New(ByVal manager As UltraToolbarsManager)
            _manager = manager
        End Sub

        ''' <summary>The toolbar with that key.</summary>
        Default Public ReadOnly Property Item(ByVal key As String) As UltraToolbar
            Get
                For Each t In _list
                    If String.Equals(t.Key, key, StringComparison.OrdinalIgnoreCase) Then Return t
                Next
                Throw New KeyNotFoundException("Toolbar not found: " & key)
            End Get
        End Property

        ''' <summary>Adds a toolbar and shows it.</summary>
        Public Sub Add(ByVal toolbar As UltraToolbar)
            toolbar.Manager = _manager
            If toolbar.DockedRow < 0 Then toolbar.DockedRow = _list.Count
            _list.Add(toolbar)
            _manager.Arrange()
        End Sub

        ''' <summary>Adds a new toolbar with that key.</summary>
        Public Function AddToolbar(ByVal key As String) As UltraToolbar
            Dim t As New UltraToolbar(key)
            Add(t)
            Return t
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _list.GetEnumerator()
        End Function
    End Class

    ''' <summary>The ribbon (not shown by this stand-in: always minimized).</summary>
    Public Class Ribbon
        ''' <summary>Whether the ribbon is collapsed to its tab row.</summary>
        Public Property IsMinimized As Boolean = True
    End Class

    ''' <summary>Arguments of the tool events: the tool concerned.</summary>
    Public Class ToolEventArgs
        Inherits EventArgs
        Private ReadOnly _tool As ToolBase

        Public Sub New(ByVal tool As ToolBase)
            _tool = tool
        End Sub

        ''' <summary>The tool.</summary>
        Public ReadOnly Property Tool As ToolBase
            Get
                Return _tool
            End Get
        End Property
    End Class

    ''' <summary>Arguments of ToolClick.</summary>
    Public Class ToolClickEventArgs
        Inherits ToolEventArgs
        Public Sub New(ByVal tool As ToolBase)
            MyBase.New(tool)
        End Sub
    End Class

    ''' <summary>Arguments of BeforeToolDropdown and AfterToolCloseup (a drop-down opens or closed).</summary>
    Public Class ToolDropdownEventArgs
        Inherits ToolEventArgs
        Public Sub New(ByVal tool As ToolBase)
            MyBase.New(tool)
        End Sub
    End Class

    ''' <summary>Arguments of ToolKeyDown.</summary>
    Public Class ToolKeyEventArgs
        Inherits ToolEventArgs
        Public Sub New(ByVal tool As ToolBase)
            MyBase.New(tool)
        End Sub
    End Class

    ''' <summary>Arguments of ToolKeyPress.</summary>
    Public Class ToolKeyPressEventArgs
        Inherits ToolEventArgs
        Public Sub New(ByVal tool As ToolBase)
            MyBase.New(tool)
        End Sub
    End Class

    ''' <summary>Arguments of BeforeApplicationMenu2010Displayed.</summary>
    Public Class BeforeApplicationMenu2010DisplayedEventArgs
        Inherits CancelEventArgs
    End Class

    ''' <summary>Arguments of BeforeRibbonTabSelected.</summary>
    Public Class BeforeRibbonTabSelectedEventArgs
        Inherits CancelEventArgs
    End Class

    ''' <summary>Arguments of BeforeToolbarListDropdown (Cancel keeps the toolbar list closed).</summary>
    Public Class BeforeToolbarListDropdownEventArgs
        Inherits CancelEventArgs
    End Class

    ''' <summary>A docking edge for toolbars; the manager docks its ToolStrips on the form itself.</summary>
    Public Class UltraToolbarsDockArea
        Inherits Control

        Public Sub New()
            Visible = False
        End Sub
    End Class

    ''' <summary>
    ''' The toolbars manager: holds the tools and toolbars, shows the toolbars as ToolStrips at the
    ''' top of DockWithinContainer and raises the tool events.
    ''' </summary>
    Public Class UltraToolbarsManager
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly _tools As ToolsCollection
        Private ReadOnly _toolbars As ToolbarsCollection
        Private ReadOnly _ribbon As New Ribbon
        Private _container As Control
        Private _initializing As Boolean

        Public Event ToolClick(ByVal sender As Object, ByVal e As ToolClickEventArgs)
        Public Event ToolKeyDown(ByVal sender As Object, ByVal e As ToolKeyEventArgs)
        Public Event ToolKeyPress(ByVal sender As Object, ByVal e As ToolKeyPressEventArgs)
        Public Event AfterToolCloseup(ByVal sender As Object, ByVal e As ToolDropdownEventArgs)
        Public Event BeforeToolDropdown(ByVal sender As Object, ByVal e As ToolDropdownEventArgs)
        Public Event BeforeToolbarListDropdown(ByVal sender As Object, ByVal e As BeforeToolbarListDropdownEventArgs)
        Public Event BeforeApplicationMenu2010Displayed(ByVal sender As Object, ByVal e As BeforeApplicationMenu2010DisplayedEventArgs)
        Public Event BeforeRibbonTabSelected(ByVal sender As Object, ByVal e As BeforeRibbonTabSelectedEventArgs)

        Public Sub New()
            _tools = New ToolsCollection(Me)
            _toolbars = New ToolbarsCollection(Me)
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        ''' <summary>All the manager's tools.</summary>
        Public ReadOnly Property Tools As ToolsCollection
            Get
                Return _tools
            End Get
        End Property

        ''' <summary>The manager's toolbars.</summary>
        Public ReadOnly Property Toolbars As ToolbarsCollection
            Get
                Return _toolbars
            End Get
        End Property

        ''' <summary>The ribbon.</summary>
        Public ReadOnly Property Ribbon As Ribbon
            Get
                Return _ribbon
            End Get
        End Property

        ''' <summary>The option sets that group state buttons.</summary>
        Public ReadOnly Property OptionSets As New OptionSetsCollection

        ''' <summary>The form (or control) whose top edge shows the toolbars.</summary>
        Public Property DockWithinContainer As Control
            Get
                Return _container
            End Get
            Set(ByVal value As Control)
                If _container IsNot Nothing Then
                    For Each tb As UltraToolbar In _toolbars
                        If tb.Strip IsNot Nothing Then _container.Controls.Remove(tb.Strip)
                    Next
                End If
                _container = value
                Arrange()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            Arrange()
        End Sub

        ''' <summary>
        ''' Shows the visible toolbars as ToolStrips docked at the top of the container, by docked
        ''' row, under the container's menu bar.
        ''' </summary>
        Friend Sub Arrange()
            If _initializing OrElse _container Is Nothing Then Return
            Dim rows As New List(Of UltraToolbar)
            For Each tb As UltraToolbar In _toolbars
                rows.Add(tb)
            Next
            rows = rows.OrderBy(Function(t) t.DockedRow).ToList()
            _container.SuspendLayout()
            ' Docking lays out the last control of the collection first (outermost), so the lowest
            ' row goes last; a menu bar goes after all of them.
            For i As Integer = rows.Count - 1 To 0 Step -1
                Dim tb As UltraToolbar = rows(i)
                If tb.Strip Is Nothing Then
                    tb.Strip = New ToolStrip With {.Name = tb.Key, .Text = tb.Text, .Dock = DockStyle.Top, .GripStyle = ToolStripGripStyle.Hidden}
                    AddHandler tb.Strip.MouseUp, AddressOf Strip_MouseUp
                    tb.Rebuild()
                End If
                tb.Strip.Visible = tb.Visible
                If _container.Controls.Contains(tb.Strip) Then _container.Controls.Remove(tb.Strip)
                _container.Controls.Add(tb.Strip)
            Next
            For Each c As Control In _container.Controls.Cast(Of Control).ToArray()
                If TypeOf c Is MenuStrip AndAlso c.Dock = DockStyle.Top Then _container.Controls.SetChildIndex(c, _container.Controls.Count - 1)
            Next
            _container.ResumeLayout()
        End Sub

        ''' <summary>
        ''' A right click on a toolbar raises BeforeToolbarListDropdown; unless cancelled, a list of the
        ''' toolbars opens, each checked when shown, and picking one shows or hides it.
        ''' </summary>
        Private Sub Strip_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
            If e.Button <> MouseButtons.Right Then Return
            Dim args As New BeforeToolbarListDropdownEventArgs()
            RaiseEvent BeforeToolbarListDropdown(Me, args)
            If args.Cancel Then Return
            Dim menu As New ContextMenuStrip()
            For Each tb As UltraToolbar In _toolbars
                Dim bar As UltraToolbar = tb
                Dim item As New ToolStripMenuItem(If(bar.Text = "", bar.Key, bar.Text)) With {.Checked = bar.Visible}
                AddHandler item.Click, Sub() bar.Visible = Not bar.Visible
                menu.Items.Add(item)
            Next
            menu.Show(DirectCast(sender, Control), e.Location)
        End Sub

        ''' <summary>Shows a popup menu tool's tools as a context menu at a screen point.</summary>
        Public Sub ShowPopup(ByVal popupToolKey As String, ByVal screenLocation As Point)
            Dim popup As PopupMenuTool = TryCast(_tools(popupToolKey), PopupMenuTool)
            If popup Is Nothing Then Return
            Dim menu As New ContextMenuStrip()
            popup.FillMenu(menu.Items)
            AddHandler menu.Closed, Sub() RaiseAfterToolCloseup(popup)
            menu.Show(screenLocation)
        End Sub

        ''' <summary>Writes the tools (caption, enabled, visible, checked) and toolbars to an XML file.</summary>
        Public Sub SaveAsXml(ByVal fileName As String, ByVal saveUserCustomizations As Boolean)
            Dim doc As New XmlDocument()
            Dim root As XmlElement = doc.AppendChild(doc.CreateElement("ToolbarsManager"))
            For Each t As ToolBase In _tools
                Dim e As XmlElement = root.AppendChild(doc.CreateElement("Tool"))
                e.SetAttribute("Key", t.Key)
                e.SetAttribute("Type", t.GetType().Name)
                e.SetAttribute("Caption", t.SharedProps.Caption)
                e.SetAttribute("Enabled", t.SharedProps.Enabled.ToString())
                e.SetAttribute("Visible", t.SharedProps.Visible.ToString())
                If TypeOf t Is StateButtonTool Then e.SetAttribute("Checked", DirectCast(t, StateButtonTool).Checked.ToString())
                If TypeOf t Is PopupMenuTool Then e.SetAttribute("Tools", String.Join(",", DirectCast(t, PopupMenuTool).Tools.Keys))
            Next
            For Each tb As UltraToolbar In _toolbars
                Dim e As XmlElement = root.AppendChild(doc.CreateElement("Toolbar"))
                e.SetAttribute("Key", tb.Key)
                e.SetAttribute("Text", tb.Text)
                e.SetAttribute("Visible", tb.Visible.ToString())
                e.SetAttribute("DockedRow", tb.DockedRow.ToString())
                e.SetAttribute("Tools", String.Join(",", tb.Tools.Keys))
            Next
            doc.Save(fileName)
        End Sub

        Friend Sub RaiseToolClick(ByVal tool As ToolBase)
            RaiseEvent ToolClick(Me, New ToolClickEventArgs(tool))
        End Sub

        Friend Sub RaiseToolKeyDown(ByVal tool As ToolBase, ByVal e As KeyEventArgs)
            RaiseEvent ToolKeyDown(Me, New ToolKeyEventArgs(tool))
        End Sub

        Friend Sub RaiseToolKeyPress(ByVal tool As ToolBase, ByVal e As KeyPressEventArgs)
            RaiseEvent ToolKeyPress(Me, New ToolKeyPressEventArgs(tool))
        End Sub


        Friend Sub RaiseAfterToolCloseup(ByVal tool As ToolBase)
            RaiseEvent AfterToolCloseup(Me, New ToolDropdownEventArgs(tool))
        End Sub

        Friend Sub RaiseBeforeToolDropdown(ByVal tool As ToolBase)
            RaiseEvent BeforeToolDropdown(Me, New ToolDropdownEventArgs(tool))
        End Sub
    End Class

End Namespace
