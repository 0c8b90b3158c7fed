' Holds the setup for one column of a FarPoint Spread grid: header titles, width, alignment,
' read-only flag, plus settings for number, text, combo-box, option-button, date and button cells.
' The constructor stores the common fields. The subSet methods then fill the settings for a given
' cell type. Combo lists arrive as an ArrayList of tab-separated strings. subSetCombPropaty picks
' the parser from colType, so the constructor must have set the type before the list is passed.
Imports System.Drawing

''' <summary>
''' Spread表格列结构的基本属性、方法
''' </summary>
Public Class clsSpreadColumn
#Region "Enumerations"
    ''' <summary>
    ''' colType holds one of these members as an Integer; subSetCombPropaty compares it with
    ''' typeComboBox and typeMultiComboBox to decide how a list is parsed.
    ''' </summary>
    Public Enum cellType
        typeNumber
        typeText
        typeComboBox
        typeMultiComboBox
        typeCheckBox
        typeMultiOption
        typeButton
        typeDateTime
        typePopup  '弹出选择框
        typeMask  '掩码输入-自定义类型
        typeCurrency
    End Enum

    Public Enum cellAliment
        AlimentLeft = 0
        AlimentCenter = 1
        AlimentRight = 2
    End Enum

#End Region


#Region "外观"
    '-------------所有单元格--------------------
    Public colCharset As FarPoint.Win.Spread.CellType.CharacterSet = CType(-1, FarPoint.Win.Spread.CellType.CharacterSet)
    Public colFont As Font
    Public colSimpleEdit As Boolean = False
    Public colDefaultDate As String = "" '设置日期列的默认值 
    '-------------表头--------------------

    Public colType As Integer     '栏目类型
    Public colTitle As String       '第一行的头部标题
    Public colTitle2 As String       '第二行的头部标题
    Public colWidth As Integer    '列宽度
    '-------------普通行--------------------
    Public colPasswordChar As Char
    Public colReadOnly As Boolean '是否只读
    Public colAliment As Integer   '单元格显示方式

    '-------------数值属性--------------------
    Public colDecPoint As Integer
    Public colMinValue As Double
    Public colMaxValue As Double
    Public colSeparator As Boolean = True '千位分隔符

    '-------------文本属性--------------------
    Public colMaxLength As Integer
    Public colMultiLine As Boolean
    Public colMask As String

    '-------------下拉框属性--------------------
    Public colCombList As ArrayList
    ''' <summary>下拉框显示列表</summary>
    Public colCmbData() As String
    ''' <summary>下拉框选中实际值列表</summary>
    Public colCmbVal() As String
    ''' <summary>是否可编辑，>0表示可编辑</summary>
    Public colCmbEdit As Integer
    Public colCmbOpt As FarPoint.Win.DropDownOptions = CType(-1, FarPoint.Win.DropDownOptions)
    ''' <summary>下拉框多列显示</summary>
    Public combDt As DataTable
    ''' <summary>下拉框多列显示</summary>
    Public combDs As DataSet
    Public combListWidth As Integer
    Public combMaxDrop As Integer

    '-------------多选项按钮属性--------------------
    ''' <summary>多选项按钮显示列表</summary>
    Public multiOptionData() As String
    '''<summary>多选项按钮数值列表</summary>
    Public multiOptionVal() As String

    '日期时间格式化
    Public dateFormat As String = ""

    Public colButtonText As String = ""

#End Region

    Public Sub New(ByVal _type As Integer, ByVal _title As String, ByVal _title2 As String, ByVal _readOnly As Boolean, ByVal _width As Integer, ByVal _aliment As Integer)
        colType = _type
        colTitle = _title
        colTitle2 = _title2
        colReadOnly = _readOnly
        colWidth = _width
        colAliment = _aliment
    End Sub

    Public Sub subSetNumberPorpaty(ByVal _decPoint As Integer, ByVal _minVal As Double, ByVal _maxVal As Double)
        Me.colDecPoint = _decPoint
        Me.colMinValue = _minVal
        Me.colMaxValue = _maxVal
    End Sub

    Public Sub subSetTextPropaty(ByVal _length As Integer, ByVal _multi As Boolean, ByVal _mask As String)
        Me.colMaxLength = _length
        Me.colMultiLine = _multi
        Me.colMask = _mask
    End Sub

    ''' <summary>
    ''' The overloads chain downward: this one stores combMaxDrop, the next stores combListWidth,
    ''' and the last parses the list, so the sizes are kept even when the list is rejected.
    ''' </summary>
    Public Sub subSetCombPropaty(ByVal lst As ArrayList, ByVal listWidth As Integer, ByVal maxDrop As Integer)
        Me.combMaxDrop = maxDrop
        subSetCombPropaty(lst, listWidth)
    End Sub

    Public Sub subSetCombPropaty(ByVal lst As ArrayList, ByVal listWidth As Integer)
        Me.combListWidth = listWidth
        subSetCombPropaty(lst)
    End Sub

    Public Sub subSetCombPropaty(ByVal lst As ArrayList)
        ' A Nothing or empty list leaves the earlier combo fields unchanged, and so does any
        ' colType other than the two combo types.
        If lst Is Nothing Then Return
        If lst.Count = 0 Then Return
        If colType = cellType.typeComboBox Then
            subSetCombPropatySingle(lst)
        End If
        If colType = cellType.typeMultiComboBox Then
            subSetCombPropatyMulti(lst)
        End If
    End Sub


    Private Sub subSetCombPropatySingle(ByVal lst As ArrayList)
        Me.colCombList = lst
        Dim i As Integer
        ' Entry 0 is skipped as a header row, so each array holds Count-1 items; a 4-entry list
        ' gives arrays of 3 filled from lst(1) to lst(3), and a 1-entry list gives empty arrays.
        ReDim colCmbData(lst.Count - 2)
        ReDim colCmbVal(lst.Count - 2)

        Dim data As String
        Dim tblData() As String

        For i = 1 To lst.Count - 1
            data = CStr(lst(i))
            ' Chr(9) is a tab: "1<tab>Apple" stores value "1" and display "Apple", a line without
            ' a tab uses the same text for both, and any fields after the second are ignored.
            tblData = data.Split(New [Char]() {Chr(9)})

            If tblData.Length > 1 Then
                colCmbVal(i - 1) = tblData(0)
                colCmbData(i - 1) = tblData(1)
            Else
                colCmbVal(i - 1) = tblData(0)
                colCmbData(i - 1) = tblData(0)
            End If

        Next
    End Sub

    Private Sub subSetCombPropatyMulti(ByVal lst As ArrayList)
        Me.colCombList = lst
        combDt = New DataTable
        combDs = New DataSet
        ' The DataTable created just above is replaced by the table named "comb" added to combDs,
        ' so combDt always belongs to combDs.
        combDt = combDs.Tables.Add("comb")
        '第一行
        Dim data As String = CStr(lst(0))
        ' The header entry's tab fields become the column names, and each later line becomes one
        ' row whose fields fill the columns in order.
        Dim tblData() As String = data.Split(New [Char]() {Chr(9)})
        Dim i As Integer
        For i = 0 To tblData.Length - 1
            combDt.Columns.Add(New DataColumn(tblData(i)))
        Next

        For i = 1 To lst.Count - 1
            data = CStr(lst(i))
            tblData = data.Split(New [Char]() {Chr(9)})
            combDt.Rows.Add(tblData)
        Next
    End Sub

    ''' <summary>
    ''' Unlike the combo lists, no header entry is skipped, so both arrays match lst in length; each
    ''' item needs a tab, because data(1) is read without a check.
    ''' </summary>
    Public Sub subSetMultiOptionData(ByVal lst() As String)
        Me.multiOptionData = New String(lst.Length - 1) {}
        Me.multiOptionVal = New String(lst.Length - 1) {}
        Dim i As Integer

        Dim data() As String
        For i = 0 To lst.Length - 1
            data = lst(i).Split(New [Char]() {Chr(9)})
            multiOptionVal(i) = data(0)
            multiOptionData(i) = data(1)
        Next

    End Sub

    Public Sub subSetDateFormat(ByVal s As String)
        dateFormat = s
    End Sub

End Class
