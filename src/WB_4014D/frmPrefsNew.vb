' Declares the fields of a preferences form that inherits frmBase and carries the
' DesignerGenerated attribute. The fields are Windows Forms controls (panels, labels, combo boxes,
' check boxes, buttons, a text box and picture boxes), plus an Infragistics UltraFormManager with
' four UltraFormDockArea fields. After them comes private working state: two DataTables, a string
' array, colour strings, Short counters, a Boolean flag and three index-limit constants. No
' methods appear here, so no call order is set by this code. Every field starts at its type
' default: Nothing for objects, 0 for Short and False for Boolean.
Namespace WB_4014D
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPrefsNew
    Inherits frmBase

    ''' <summary>
    ''' Typed as IContainer. Any component added to such a container is disposed when the container
    ''' is disposed, so it stays Nothing until something assigns it.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer

#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' These controls are declared WithEvents, so any method with a Handles clause naming one of
    ''' them receives its events. Assigning a different control to one of these fields moves those
    ''' handlers to the new control.
    ''' </summary>
    Friend WithEvents picPanel5 As System.Windows.Forms.Panel
    Friend WithEvents picPanel6 As System.Windows.Forms.Panel
    Friend WithEvents lblMaxBlockSize As System.Windows.Forms.Label
    Friend WithEvents _Text1_20 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboAutoMaxSize As System.Windows.Forms.ComboBox
    Friend WithEvents chkAutoMaxSize As System.Windows.Forms.CheckBox
    Friend WithEvents cboMaxBlockSize As System.Windows.Forms.ComboBox
    Friend WithEvents lblScrollSpeed As System.Windows.Forms.Label
    Friend WithEvents _Label1_0 As System.Windows.Forms.Label
    Friend WithEvents _Label1_1 As System.Windows.Forms.Label
    Friend WithEvents ChkAutoArrange As System.Windows.Forms.CheckBox
    Friend WithEvents ChkAutoCen As System.Windows.Forms.CheckBox
    Friend WithEvents ChkAutoNumber As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoSize As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnlargeOnly As System.Windows.Forms.CheckBox
    Friend WithEvents cmbScrollSpeed As System.Windows.Forms.ComboBox
    Friend WithEvents ChkAutoScroll As System.Windows.Forms.CheckBox
    Friend WithEvents ChkAutoSave As System.Windows.Forms.CheckBox
    Friend WithEvents AutoSaveText As System.Windows.Forms.TextBox
    Friend WithEvents cmdAutoTypeSettings As System.Windows.Forms.Button
    Friend WithEvents chkAutoType As System.Windows.Forms.CheckBox
    Friend WithEvents _Text1_4 As System.Windows.Forms.Label
    Friend WithEvents _Text1_14 As System.Windows.Forms.Label
    Friend WithEvents _Text1_13 As System.Windows.Forms.Label
    Friend WithEvents ChkFormatTool As System.Windows.Forms.CheckBox
    Friend WithEvents ChkStandardTool As System.Windows.Forms.CheckBox
    Friend WithEvents ChkGuides As System.Windows.Forms.CheckBox
    Friend WithEvents ChkToolbox As System.Windows.Forms.CheckBox
    Friend WithEvents cmdColorShadow As System.Windows.Forms.Button
    Friend WithEvents Picture5 As System.Windows.Forms.Panel
    Friend WithEvents shpColorShadow As System.Windows.Forms.PictureBox
    Friend WithEvents cmbZoomPref As System.Windows.Forms.ComboBox
    Friend WithEvents Picture4 As System.Windows.Forms.Panel
    Friend WithEvents shpBackgroundColor As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBackgroundColor As System.Windows.Forms.Button
    Friend WithEvents chkColumnBreak As System.Windows.Forms.CheckBox
    Friend WithEvents CmdColorBlocks As System.Windows.Forms.Button
    Friend WithEvents CmdFontTitles As System.Windows.Forms.Button
    Friend WithEvents CmdFontText As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents PictureBox21 As System.Windows.Forms.PictureBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox23 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    ''' <summary>
    ''' This manager and the four dock areas below it all use Infragistics UltraWinForm types.
    ''' </summary>
    Friend WithEvents UltraFormManager1 As Infragistics.Win.UltraWinForm.UltraFormManager
    Friend WithEvents frmBase_Fill_Panel As System.Windows.Forms.Panel
    ''' <summary>
    ''' There are four dock-area fields, one each for left, right, top and bottom, all of type
    ''' UltraFormDockArea.
    ''' </summary>
    Friend WithEvents _frmBase_UltraFormManager_Dock_Area_Left As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents _frmBase_UltraFormManager_Dock_Area_Right As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents _frmBase_UltraFormManager_Dock_Area_Top As Infragistics.Win.UltraWinForm.UltraFormDockArea
    Friend WithEvents _frmBase_UltraFormManager_Dock_Area_Bottom As Infragistics.Win.UltraWinForm.UltraFormDockArea
    ''' <summary>
    ''' This is the only control field whose type is written as plain Panel rather than
    ''' System.Windows.Forms.Panel. It relies on the file's namespace imports to resolve that name.
    ''' </summary>
    Friend WithEvents Panel21 As Panel
#End Region

    ''' <summary>
    ''' Both this field and _activeControl are typed as the base Control class, so either can refer
    ''' to any kind of control on the form.
    ''' </summary>
    Dim _lastControl As Control
    ''' <summary>
    ''' These eight Short fields, together with _shortValue9 further down, all start at 0 until code
    ''' assigns them.
    ''' </summary>
    Dim _shortValue1 As Short
    Dim _shortValue2 As Short
    Dim _shortValue3 As Short
    Dim _shortValue4 As Short
    Dim _shortValue5 As Short
    Dim _shortValue6 As Short
    Dim _shortValue7 As Short
    Dim _shortValue8 As Short

    ''' <summary>
    ''' Both DataTable fields stay Nothing until assigned, so reading their rows first raises a
    ''' NullReferenceException.
    ''' </summary>
    Dim _maxBlockSizeTable As DataTable
    Dim _autoMaxSizeTable As DataTable
    ''' <summary>
    ''' Typed as Object, so it can hold a value of any type, and member access through it is late
    ''' bound.
    ''' </summary>
    Dim _textOnEnter As Object
    ''' <summary>
    ''' Typed as the shared base class frmBase, so it can refer to any form deriving from frmBase,
    ''' including another instance of this form.
    ''' </summary>
    Dim _blocksWindow As frmBase
    Dim _activeControl As Control
    ''' <summary>
    ''' The array is Nothing until assigned, so indexing it first raises a NullReferenceException.
    ''' </summary>
    Dim _fontSettings As String()
    ''' <summary>
    ''' Declared apart from the other Short fields, but like them it starts at 0.
    ''' </summary>
    Dim _shortValue9 As Short
    ''' <summary>
    ''' A value of 1 means something was changed since the settings were last shown.
    ''' </summary>
    Dim _preferenceState As Short
    ''' <summary>
    ''' The last index of the link arrow images, _imgArrow_0 to _imgArrow_4.
    ''' </summary>
    Const LastArrowImage As Integer = 4
    ''' <summary>
    ''' The last index of the link style lines, _lineLinkStyle_0 to _lineLinkStyle_2.
    ''' </summary>
    Const LastLinkStyle As Integer = 2
    ''' <summary>
    ''' The last index of the link weight lines, _lineLinkWeight_0 to _lineLinkWeight_2.
    ''' </summary>
    Const LastLinkWeight As Integer = 2
    ''' <summary>
    ''' Both colour values are held as strings rather than Color values.
    ''' </summary>
    Dim _shadowColorValue As String
    Dim _backColorValue As String
    ''' <summary>
    ''' Starts as False because that is the Boolean default, and it stays False until code sets it.
    ''' </summary>
    Dim _isInitialized As Boolean

End Class
End Namespace
