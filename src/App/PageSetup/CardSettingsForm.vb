' Declares the state of a partial Windows Forms form class that inherits WB_4014D.frmBase. This
' state is one shared list of weak references, a component container, the designer's control
' fields, per-instance Short fields, a field typed Object, a reference to another frmBase, and a
' set of Integer constants. It declares no method. It fixes only the type, scope and event wiring
' of each field that the class's methods use.
Namespace App.PageSetup
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class CardSettingsForm
	Inherits WB_4014D.frmBase

	''' <summary>
	''' Shared, so one list serves every instance of the form. A WeakReference does not keep its
	''' target alive, so an entry may point to an object already collected, and a reader must check
	''' Target for Nothing before using it.
	''' </summary>
	Private Shared _formRegistry As System.Collections.Generic.List(Of WeakReference)
	''' <summary>
	''' Components added to this container are disposed together when the container is disposed.
	''' </summary>
	Private _components As System.ComponentModel.Container

#Region "Windows Form Designer generated code "
	''' <summary>
	''' Unlike the fields after it, this one is Public and not WithEvents, so no Handles clause can
	''' bind to its events. Because the class is Friend, it is still reachable only inside its
	''' assembly.
	''' </summary>
	Public HelpToolTip As System.Windows.Forms.ToolTip
	''' <summary>
	''' WithEvents lets methods bind to these controls through Handles clauses. Assigning another
	''' control to such a field moves those handlers from the old control to the new one, and
	''' setting it to Nothing leaves them unhooked.
	''' </summary>
	Friend WithEvents Command3 As System.Windows.Forms.Button
	Friend WithEvents _imgColWidth_3 As System.Windows.Forms.PictureBox
	Friend WithEvents _imgColWidth_2 As System.Windows.Forms.PictureBox
	Friend WithEvents _imgColWidth_1 As System.Windows.Forms.PictureBox
	Friend WithEvents _imgColWidth_0 As System.Windows.Forms.PictureBox
	Friend WithEvents _Thumbnail_3 As System.Windows.Forms.PictureBox
	Friend WithEvents _Thumbnail_2 As System.Windows.Forms.PictureBox
	Friend WithEvents _Picture2_0 As System.Windows.Forms.Panel
	Friend WithEvents _Shape1_0 As System.Windows.Forms.Label
	Friend WithEvents _Frame1_0 As System.Windows.Forms.GroupBox
	Friend WithEvents Command2 As System.Windows.Forms.Button
	Friend WithEvents Command1 As System.Windows.Forms.Button
	Friend WithEvents txtPrintScale As System.Windows.Forms.TextBox
	Friend WithEvents VScroll1 As System.Windows.Forms.VScrollBar
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents _Picture3_3 As System.Windows.Forms.Panel
	Friend WithEvents _Text99_9 As System.Windows.Forms.TextBox
	Friend WithEvents _frm3D_3 As System.Windows.Forms.GroupBox
	Friend WithEvents cmbIndexCardType As System.Windows.Forms.ComboBox
	Friend WithEvents _Check1_0 As System.Windows.Forms.CheckBox
	Friend WithEvents _Check1_1 As System.Windows.Forms.CheckBox
	Friend WithEvents _Check1_2 As System.Windows.Forms.CheckBox
	Friend WithEvents _Picture3_2 As System.Windows.Forms.Panel
	Friend WithEvents _Text1_8 As System.Windows.Forms.TextBox
	Friend WithEvents _frm3D_2 As System.Windows.Forms.GroupBox
	Friend WithEvents _Text1_7 As System.Windows.Forms.TextBox
	Friend WithEvents _frm3D_1 As System.Windows.Forms.GroupBox
	Friend WithEvents _optOrient_2 As System.Windows.Forms.RadioButton
	Friend WithEvents _optOrient_3 As System.Windows.Forms.RadioButton
	Friend WithEvents _optOrient_4 As System.Windows.Forms.RadioButton
	Friend WithEvents _Picture3_1 As System.Windows.Forms.Panel
	Friend WithEvents _optOrient_1 As System.Windows.Forms.RadioButton
	Friend WithEvents _optOrient_0 As System.Windows.Forms.RadioButton
	Friend WithEvents _Picture3_0 As System.Windows.Forms.Panel
	Friend WithEvents _Text1_6 As System.Windows.Forms.TextBox
	Friend WithEvents _frm3D_0 As System.Windows.Forms.GroupBox
	Friend WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
	Friend WithEvents _frm3D_4 As System.Windows.Forms.GroupBox
	Friend WithEvents _Text1_10 As System.Windows.Forms.TextBox
	Friend WithEvents _Text1_0 As System.Windows.Forms.TextBox
	Friend WithEvents _HScroll1_0 As System.Windows.Forms.HScrollBar
	Friend WithEvents _HScroll1_1 As System.Windows.Forms.HScrollBar
	Friend WithEvents _Text1_1 As System.Windows.Forms.TextBox
	Friend WithEvents _HScroll1_2 As System.Windows.Forms.HScrollBar
	Friend WithEvents _Text1_2 As System.Windows.Forms.TextBox
	Friend WithEvents _HScroll1_3 As System.Windows.Forms.HScrollBar
	Friend WithEvents _Text1_3 As System.Windows.Forms.TextBox
	Friend WithEvents _Label1_0 As System.Windows.Forms.Label
	Friend WithEvents _Label1_1 As System.Windows.Forms.Label
	Friend WithEvents _Label1_2 As System.Windows.Forms.Label
	Friend WithEvents _Label1_3 As System.Windows.Forms.Label
	Friend WithEvents _Picture3_4 As System.Windows.Forms.Panel
	Friend WithEvents _frm3D_5 As System.Windows.Forms.GroupBox
	Friend WithEvents _Text1_11 As System.Windows.Forms.TextBox
	Friend WithEvents _txtColWidth_1 As System.Windows.Forms.TextBox
	Friend WithEvents _hscColWidth_1 As System.Windows.Forms.HScrollBar
	Friend WithEvents _hscColWidth_0 As System.Windows.Forms.HScrollBar
#End Region

	''' <summary>
	''' These fields are Short, so each holds -32768 to 32767. Arithmetic past that range raises
	''' OverflowException unless the project turns integer overflow checks off.
	''' </summary>
	Private _selectionIndex As Short
	''' <summary>
	''' Typed Object, so a value type stored here is boxed, and reading it back needs a cast or late
	''' binding.
	''' </summary>
	Private _cachedValue As Object
	Private _blocksForm As WB_4014D.frmBase
	Private _activeControl As System.Windows.Forms.Control
	Private _currentIndex As Short
	Private _lastColumnIndex As Short
	Private _blockCount As Short
	Private _columnCount As Short
	Private _pageCount As Short
	Private _indexCardCount As Short

	''' <summary>
	''' Each constant is its own name even where values match. For example, _checkBoxSetUpper,
	''' _radioButtonSetUpper and _checkBoxSetUpper2 are all 2, and editing one changes only the code
	''' that names it.
	''' </summary>
	Private Const _checkBoxSetUpper As Integer = 2
	Private Const _groupBoxSetLower As Integer = 0
	Private Const _scrollBarSetUpper As Integer = 5
	Private Const _radioButtonSetUpper As Integer = 2
	Private Const _radioButtonSetUpper2 As Integer = 2
	Private Const _panelSetLower As Integer = 0
	Private Const _labelSetUpper As Integer = 1
	''' <summary>
	''' Shares the value 21 with _layoutOffset but is not tied to it, so changing either leaves code
	''' that uses the other as it is.
	''' </summary>
	Private Const _textBoxSetUpper As Integer = 21
	Private Const _pictureBoxSetUpper As Integer = 3
	Private Const _checkBoxSetUpper2 As Integer = 2
	Private Const _indexCardCheckBoxSetUpper As Integer = 7
	Private Const _groupBoxSetUpper2 As Integer = 15
	Private Const _scrollBarSetUpper2 As Integer = 1
	Private Const _pictureBoxSetUpper2 As Integer = 3
	Private Const _pictureBoxSetUpper3 As Integer = 1
	Private Const _labelSetUpper2 As Integer = 5
	Private Const _radioButtonSetUpper3 As Integer = 2
	Private Const _radioButtonSetUpper4 As Integer = 4
	Private Const _scrollBarSetUpper3 As Integer = 3
	Private Const _textBoxSetUpper2 As Integer = 1
	Private Const _textBoxSetUpper3 As Integer = 3
	''' <summary>
	''' The designer's shared layout value in pixels: the left edge of the tabs' divider lines, the
	''' height of the print-scale spinner and the top of the index card's title line; also the
	''' tab order of the titles' column-width box.
	''' </summary>
	Private Const _layoutOffset As Integer = 21
End Class
End Namespace
