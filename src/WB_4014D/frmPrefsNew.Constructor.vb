' Builds the preferences form and sets up its lookup lists. The constructor puts designer-created
' controls into indexable arrays. It then fills two DataTables from the same maximum-size choices
' and binds each to its combo box. For both boxes, ValueMember is the numeric Key and
' DisplayMember is the percent text. Only the maximum-size table gets the extra row keyed 99.99.
Namespace WB_4014D
Partial Public Class frmPrefsNew
    Inherits WB_4014D.frmBase

    Public WithEvents Label38 As System.Windows.Forms.Label
    Public WithEvents Label39 As System.Windows.Forms.Label
    Public WithEvents Panel15 As System.Windows.Forms.Panel
    Public WithEvents Panel16 As System.Windows.Forms.Panel
    Public WithEvents Panel17 As System.Windows.Forms.Panel
    Public WithEvents Panel20 As System.Windows.Forms.Panel
    Public WithEvents Panel19 As System.Windows.Forms.Panel
    Public WithEvents Panel18 As System.Windows.Forms.Panel
    Public WithEvents chkArrange_in_columns As System.Windows.Forms.CheckBox
    Public WithEvents chkArrange_in_rows As System.Windows.Forms.CheckBox
    Public WithEvents Label44 As System.Windows.Forms.Label
    Public WithEvents Label43 As System.Windows.Forms.Label
    Public WithEvents cmbBlockSizeMinimum As System.Windows.Forms.ComboBox
    Public WithEvents Label42 As System.Windows.Forms.Label
    Public WithEvents cmbAspectRatio As System.Windows.Forms.ComboBox
    Public WithEvents cmbBlockSizeMaximum As System.Windows.Forms.ComboBox
    Public WithEvents chkEnableTouch As System.Windows.Forms.CheckBox
    Public WithEvents lblDisplayTabTitle As System.Windows.Forms.Label
    Public WithEvents Label50 As System.Windows.Forms.Label
    Public WithEvents lblColumnsTab As System.Windows.Forms.Label
    Public WithEvents Label48 As System.Windows.Forms.Label
    Public WithEvents Label46 As System.Windows.Forms.Label
    Public WithEvents chkGridShow As System.Windows.Forms.CheckBox
    Public WithEvents chkGridSnap As System.Windows.Forms.CheckBox
    Public WithEvents chkShowFootnotes As System.Windows.Forms.CheckBox
    Public WithEvents cmbAppStyleTheme As System.Windows.Forms.ComboBox
    Public WithEvents Label54 As System.Windows.Forms.Label

    ''' <summary>
    ''' Each upper bound is the constant named in parentheses, so each array has one more slot than
    ''' that number. Slots the constructor does not fill stay Nothing.
    ''' </summary>
    Public ImgArrow(LastArrowImage) As System.Windows.Forms.PictureBox
    Public lineLinkStyle(LastLinkStyle) As System.Windows.Forms.Label
    Public lineLinkWeight(LastLinkWeight) As System.Windows.Forms.Label

    ''' <summary>
    ''' InitializeComponent must run first because the arrays and bindings below use controls it
    ''' creates.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ImgArrow(0) = _imgArrow_0
        ImgArrow(1) = _imgArrow_1
        ImgArrow(2) = _imgArrow_2
        ImgArrow(3) = _imgArrow_3
        ImgArrow(4) = _imgArrow_4

        lineLinkStyle(0) = _lineLinkStyle_0
        lineLinkStyle(1) = _lineLinkStyle_1
        lineLinkStyle(2) = _lineLinkStyle_2

        lineLinkWeight(0) = _lineLinkWeight_0
        lineLinkWeight(1) = _lineLinkWeight_1
        lineLinkWeight(2) = _lineLinkWeight_2

        ' Key is a Single and the primary key. A duplicate choice would make Rows.Add throw a
        ' ConstraintException.
        _maxBlockSizeTable = New DataTable("MaximumBlockSize")
        _maxBlockSizeTable.Columns.Add("Key", Type.GetType("System.Single"))
        _maxBlockSizeTable.Columns.Add("Value", Type.GetType("System.String"))
        _maxBlockSizeTable.PrimaryKey = {_maxBlockSizeTable.Columns(0)}

        ' The same choice array feeds both tables. Each element is converted to Single in the
        ' loops, so a non-numeric element would throw.
        Dim aryMaxBlockSize As Object() = WritersBlocks.State.AppSettings.MaxBlockSizeChoices
        ' Items is cleared before binding because a bound combo box rejects Items edits. Sorted
        ' stays False so rows show in table order.
        With cboMaxBlockSize
            .Items.Clear()
            .Sorted = False
        End With
        _maxBlockSizeTable.Rows.Clear()
        For Each choice As Single In aryMaxBlockSize
            Dim row As DataRow = _maxBlockSizeTable.NewRow()
            row.Item("Key") = choice
            ' For example, under en-US culture 0.5 formats as "50.00%" and becomes "50%". A value
            ' of 0.125 keeps "12.50%" because ".00" is not in that text.
            row.Item("Value") = Replace(String.Format("{0:p}", choice), ".00", "")
            _maxBlockSizeTable.Rows.Add(row)
        Next
        ' This row is appended after all choices, so it is last in the list. Under en-US it
        ' displays as "9,999%".
        Dim noLimitRow As DataRow = _maxBlockSizeTable.NewRow()
        noLimitRow.Item("Key") = 99.99
        noLimitRow.Item("Value") = Replace(String.Format("{0:p}", 99.99), ".00", "")
        _maxBlockSizeTable.Rows.Add(noLimitRow)

        ' Clearing DataSource first drops any earlier binding before the new table is attached.
        cboMaxBlockSize.DataSource = Nothing
        cboMaxBlockSize.DataSource = _maxBlockSizeTable
        ' The members are set after DataSource, so SelectedValue returns the Single key and the
        ' list shows the formatted text.
        cboMaxBlockSize.ValueMember = "Key"
        cboMaxBlockSize.DisplayMember = "Value"

        _autoMaxSizeTable = New DataTable("AutoMaxBlockSize")
        _autoMaxSizeTable.Columns.Add("Key", Type.GetType("System.Single"))
        _autoMaxSizeTable.Columns.Add("Value", Type.GetType("System.String"))
        _autoMaxSizeTable.PrimaryKey = {_autoMaxSizeTable.Columns(0)}

        With cboAutoMaxSize
            .Items.Clear()
            .Sorted = False
        End With
        _autoMaxSizeTable.Rows.Clear()

        noLimitRow = _autoMaxSizeTable.NewRow()
        ' The rows are built the same way as the maximum-size table, but no 99.99 row is added
        ' here.
        For Each choice As Single In aryMaxBlockSize
            Dim row As DataRow = _autoMaxSizeTable.NewRow()
            row.Item("Key") = choice
            row.Item("Value") = Replace(String.Format("{0:p}", choice), ".00", "")
            _autoMaxSizeTable.Rows.Add(row)
        Next

        ' This binding follows the same order as above: clear, attach the table, then set the
        ' value and display members.
        cboAutoMaxSize.DataSource = Nothing
        cboAutoMaxSize.DataSource = _autoMaxSizeTable
        cboAutoMaxSize.ValueMember = "Key"
        cboAutoMaxSize.DisplayMember = "Value"
    End Sub

End Class
End Namespace
