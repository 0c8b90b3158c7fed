' Shows and adjusts the blend for one lot: two five-row grids compare calculated component
' percentages with analysis, target and limit values, and a paired-row grid lists up to 20
' materials with their weights, stock, yield, price and components. All data lives in
' objHoseiCalc, which the constructor builds from the lot passed in. The grids only mirror it, and
' funcUpdateGenryo copies grid edits back before a calculation or a save. Load must build the
' grids before any display routine writes to their rows. flgInit mutes the change handlers while
' the first display fills the controls, and flgDarty drives the unsaved-changes prompt on close.
Imports RALNONO.Common
Imports RALNONO.Common.Sys
Imports RALNONO.Common.SpreadParts
Imports HaigoCalcMente
Imports System.io
Imports System.data
Imports System.Drawing.Printing
Imports GrapeCity.Win.Editors

Public Class frmHoseiCalc
    ''' <summary>
    ''' Pixel height forced on every grid row; the spec grids are also shrunk by the difference
    ''' between their default row height and this value.
    ''' </summary>
    Const ROW_HEIGHT As Integer = 18
    ''' <summary>
    ''' Limit on materials, matching the 20 row pairs built in subInitSpList (0 To 19) and hidden in
    ''' subDispGenryoList; raising it alone would address sheet rows that were never set up.
    ''' </summary>
    Const CONST_MAX_GENRYO As Integer = 20
    Dim objSystem As clsSystem
    Dim objLog As clsLog
    Dim objDb As clsDb
    Dim objForm As clsForm
    Dim objHoseiCalc As clsHoseiCalc
    Dim objKagakuSeibun As clsKagakuSeibun
    Dim objSpSpec1 As clsSpreadControl
    Dim objSpSpec2 As clsSpreadControl
    Dim objSpZairyo As clsSpreadControl
    ''' <summary>
    ''' Lot number passed by the caller; when empty, the lot box is editable and funcSaveCheck takes
    ''' the lot from it.
    ''' </summary>
    Dim strParamLot As String = ""
    ''' <summary>
    ''' True until Load finishes; while set, change handlers do not mark the form dirty,
    ''' txtHaigoJituWeight_TextChanged does nothing, and subDispHaigo fills the lot, worker and memo
    ''' boxes.
    ''' </summary>
    Dim flgInit As Boolean = True
    ''' <summary>
    ''' Set by edits made after load; only cmdClose_Click reads it, to ask before discarding
    ''' changes.
    ''' </summary>
    Dim flgDarty As Boolean = False

    Public Sub New(ByVal _objSystem As clsSystem, ByVal strLot As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        strParamLot = strLot
        objSystem = _objSystem
        objLog = objSystem.log
        objDb = objSystem.db
        ' Supplies the component names used as grid headers and is handed to every clsGenryo and
        ' clsProduct created later, so it must exist before objHoseiCalc and any material is
        ' built.
        objKagakuSeibun = New clsKagakuSeibun(objSystem)
        ' Holds the lot's product, materials, totals and dates; every display routine reads from
        ' this object.
        objHoseiCalc = New clsHoseiCalc(objSystem, strLot)
    End Sub

    Private Sub frmHaigoCalc_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Message boxes used by every handler come from objForm, so it must be created before any
        ' user action can occur.
        objForm = New clsForm(objSystem, Me)
        Call subInitForm()
        Call subInitControl()
        ' An empty product code keeps the product already held by objHoseiCalc and only displays
        ' it, its spec values and its material list.
        Call subDispProduct("")
        Call subDispHaigo()
        ' Must follow subDispProduct, because subDispSpec blanks row 0 of both spec grids and this
        ' call refills it with the calculated values; reversing the order would leave row 0 empty.
        Call subDispHaigoValue()

        ' A nonzero intZaiko means stock was already applied, so the button offers the reverse
        ' action; cmdZaiko_Click decides which action to take from this text.
        If objHoseiCalc.intZaiko Then
            cmdZaiko.Text = "在庫戻す"
        End If

        ' Cleared last, so text set during load is not counted as a user edit.
        flgInit = False
    End Sub

    '　閉じるボタン
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        ' The prompt appears only when there are unsaved edits; Cancel keeps the form open and any
        ' other answer closes it.
        If flgDarty Then
            Dim result As MsgBoxResult
            result = objForm.funcQuestionBox("保存されていませんが、本当に閉じますか？")
            If result = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If
        Me.Close()
    End Sub


    'コントロールを初期化（作業者コンボ）
    Private Sub subInitControl()
        Dim intLoop As Integer
        Dim strSql As String
        Dim strWork As String
        Dim item As GrapeCity.Win.Editors.ListItem

        '作業者コンボを設定
        strSql = "SELECT 作業者名 " & _
                 "FROM  M作業者 ORDER BY 作業者名"
        Dim clist As ArrayList = objDb.funcGetCombData(strSql)
        ' Starts at index 1, so element 0 of the list from funcGetCombData is not added to the
        ' worker list.
        For intLoop = 1 To clist.Count - 1 Step 1
            strWork = clist(intLoop)
            item = New GrapeCity.Win.Editors.ListItem(strWork)
            txtWorker.Items.Add(item)
        Next
        txtWorker.ReadOnly = False
        txtWorker.BackColor = Color.White

        txtMemo.ReadOnly = False
        txtMemo.BackColor = Color.White

        ' The lot box is editable only when no lot was passed in; funcSaveCheck reads the box
        ' under the same condition.
        If Len(strParamLot) = 0 Then
            txtLotno.ReadOnly = False
            txtLotno.BackColor = Color.White
        End If

        '在庫更新ボタンの使用可不可
        Dim strZaiko As String = objDb.DLookup("COUNT(*)", "Q在庫更新", "配合数>0")
        ' The stock button is disabled when the count comes back empty or "0"; otherwise it keeps
        ' the enabled state set in the designer.
        If strZaiko.Length = 0 Or strZaiko = "0" Then
            cmdZaiko.Enabled = False
        End If


    End Sub

    '　スプレッド初期化
    Private Sub subInitForm()
        Call subInitSpSpec()
        Call subInitSpList()
    End Sub

    '　配合項目スプレッドを初期化
    Private Sub subInitSpSpec()
        Dim objColumn As clsSpreadColumn
        Dim intRowHeight1 As Integer
        Dim intRowHeight2 As Integer
        Dim strRowData As String
        Dim strHead As String
        Dim intLoop As Integer

        'FirstSpecColumnの設定
        objSpSpec1 = New clsSpreadControl
        With objSpSpec1
            ' A text label column followed by eight numeric columns for components 0 to 7; an
            ' empty name is replaced by a single space so every header has text.
            objColumn = New clsSpreadColumn(1, "項　目", "", True, 10, 1)
            .subSetColumn(objColumn)
            For intLoop = 0 To 7
                strHead = objKagakuSeibun.getName(intLoop)
                If strHead.Length = 0 Then
                    strHead = " "
                End If
                objColumn = New clsSpreadColumn(0, strHead, "", True, 6, 2)
                objColumn.subSetNumberPorpaty(2, 0, 99999)
                .subSetColumn(objColumn)
            Next
            .subSetPropaty(5, 5, 10, False)
            .subMakeSpread(spSpec1)
            .subSetSpread(Me)
            .subSetSelectction(0)
            .ocxFpSpread.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never

            ' Read-only, because every value shown here is written by subDispSpec and
            ' subDispHaigoValue.
            .ocxSpread.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
            .ocxSpread.RowHeaderVisible = False
            .subSetAutoSort(False)

            strRowData = ""
            ' Row order is fixed: 0 calculated blend, 1 analysis, 2 target, 3 lower limit, 4 upper
            ' limit. The display routines address the rows by these indexes.
            strRowData = "配合値(%)"
            .subSetRowData(0, strRowData)
            strRowData = "分析値(%)"
            .subSetRowData(1, strRowData)
            strRowData = "目標値(%)"
            .subSetRowData(2, strRowData)
            strRowData = "下限値(%)"
            .subSetRowData(3, strRowData)
            strRowData = "上限値(%)"
            .subSetRowData(4, strRowData)

            .ocxSpread.Rows(0).BackColor = Color.Linen
            .ocxSpread.Rows(1).BackColor = Color.Lavender
            .ocxSpread.Rows(2).BackColor = Color.PaleGreen

            .ocxSpread.RowHeaderVisible = False
            ' The default row height is read before it is overridden, so the control can be
            ' shortened by the freed space; for example, a default of 24 shrinks the control by
            ' (24 - 18) * 5 = 30 pixels.
            intRowHeight1 = .ocxSpread.Rows(0).Height
            .ocxSpread.Rows(0).Height = ROW_HEIGHT
            .ocxSpread.Rows(1).Height = ROW_HEIGHT
            .ocxSpread.Rows(2).Height = ROW_HEIGHT
            .ocxSpread.Rows(3).Height = ROW_HEIGHT
            .ocxSpread.Rows(4).Height = ROW_HEIGHT

            .ocxFpSpread.Height = .ocxFpSpread.Height - (intRowHeight1 - ROW_HEIGHT) * 5
        End With

        ' Same layout as the first grid, for components 8 to 15; in this grid, column c holds
        ' component c + 7.
        objSpSpec2 = New clsSpreadControl
        With objSpSpec2
            objColumn = New clsSpreadColumn(1, "項　目", "", True, 10, 1)
            .subSetColumn(objColumn)
            For intLoop = 8 To 15
                strHead = objKagakuSeibun.getName(intLoop)
                If strHead.Length = 0 Then
                    strHead = " "
                End If
                objColumn = New clsSpreadColumn(0, strHead, "", True, 6, 2)
                objColumn.subSetNumberPorpaty(2, 0, 99999)
                .subSetColumn(objColumn)
            Next
            .subSetPropaty(5, 5, 10, False)
            .subMakeSpread(spSpec2)
            .subSetSpread(Me)
            .subSetSelectction(0)
            .ocxFpSpread.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
            .ocxSpread.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
            strRowData = ""
            strRowData = "配合値(%)"
            .subSetRowData(0, strRowData)
            strRowData = "分析値(%)"
            .subSetRowData(1, strRowData)
            strRowData = "目標値(%)"
            .subSetRowData(2, strRowData)
            strRowData = "下限値(%)"
            .subSetRowData(3, strRowData)
            strRowData = "上限値(%)"
            .subSetRowData(4, strRowData)

            .ocxSpread.Rows(0).BackColor = Color.Linen
            .ocxSpread.Rows(1).BackColor = Color.Lavender
            .ocxSpread.Rows(2).BackColor = Color.PaleGreen

            .ocxSpread.RowHeaderVisible = False
            .subSetAutoSort(False)

            intRowHeight2 = .ocxSpread.Rows(0).Height
            .ocxSpread.Rows(0).Height = ROW_HEIGHT
            .ocxSpread.Rows(1).Height = ROW_HEIGHT
            .ocxSpread.Rows(2).Height = ROW_HEIGHT
            .ocxSpread.Rows(3).Height = ROW_HEIGHT
            .ocxSpread.Rows(4).Height = ROW_HEIGHT

            .ocxFpSpread.Height = .ocxFpSpread.Height - (intRowHeight2 - ROW_HEIGHT) * 5

        End With

    End Sub


    ' 原料リスト初期化
    Private Sub subInitSpList()
        ' Column layout used by every routine that addresses this sheet: 0 name, 1 use checkbox, 2
        ' and 3 correction weight and real correction weight, 4 blend and real weight, 5 stock, 6
        ' yield, 7 unit price, and 8 to 15 components.
        objSpZairyo = New clsSpreadControl

        Dim intLoop As Integer
        Dim strHeader1 As String
        Dim strHeader2 As String
        With objSpZairyo
            Dim objColumn As clsSpreadColumn
            '原料コード名称
            objColumn = New clsSpreadColumn(1, "原料", "", True, 22, 0)
            .subSetColumn(objColumn)

            '使用
            objColumn = New clsSpreadColumn(4, "使用", "", True, 5, 1)
            .subSetColumn(objColumn)

            '配合補正重量
            objColumn = New clsSpreadColumn(0, "補正" & Chr(13) & Chr(10) & "重量", "", True, 7, 2)
            .subSetColumn(objColumn)

            '配合補正実重量
            objColumn = New clsSpreadColumn(0, "補正" & Chr(13) & Chr(10) & "実重量", "", True, 7, 2)
            .subSetColumn(objColumn)

            '配合重量
            objColumn = New clsSpreadColumn(0, "実重量", "配合重量", True, 7, 2)
            .subSetColumn(objColumn)

            '在庫数
            objColumn = New clsSpreadColumn(0, "在庫重量", "", True, 10, 2)
            .subSetColumn(objColumn)

            '歩留
            objColumn = New clsSpreadColumn(0, "歩留(%)", "", True, 5, 2)
            objColumn.colDecPoint = 1
            .subSetColumn(objColumn)

            '単価
            objColumn = New clsSpreadColumn(10, "単価", "", True, 7, 2)
            .subSetColumn(objColumn)

            ' Each component column carries the names of component n and n + 8, matching
            ' subDispGenryo, which puts the first eight components in a material's upper row and
            ' the rest in its lower row.
            For intLoop = 0 To 7 Step 1
                strHeader1 = objKagakuSeibun.getName(intLoop)
                If strHeader1.Length = 0 Then
                    strHeader1 = " "
                End If

                strHeader2 = objKagakuSeibun.getName(intLoop + 8)
                If strHeader2.Length = 0 Then
                    strHeader2 = " "
                End If

                objColumn = New clsSpreadColumn(0, strHeader2, strHeader1, True, 6, 2)
                objColumn.subSetNumberPorpaty(2, 0, 99999)
                .subSetColumn(objColumn)
            Next
            .subSetPropaty(14, 40, 10, False)
            .subMakeSpread(spZairyoList)
            .subSetSpread(Me)
            .subSetSelectction(0)

            Dim spread1 As FarPoint.Win.Spread.FpSpread
            spread1 = .ocxFpSpread
            spread1.Height = spread1.Height + ROW_HEIGHT

            ' Both header rows take ROW_HEIGHT so the header lines up with the two-row material
            ' pairs.
            .ocxSpread.RowHeader.Rows(0).Height = ROW_HEIGHT
            .ocxSpread.RowHeader.Rows(1).Height = ROW_HEIGHT
            .subSetAutoSort(False)
        End With

        ' Prepares 20 material pairs, sheet rows 0 to 39; subDispGenryoList later shows or hides
        ' them.
        For intLoop = 0 To 19
            subInitSpRow(intLoop)
        Next intLoop

    End Sub

    ' 行の高さ、色、スパン幅セット
    Private Sub subInitSpRow(ByVal intRow As Integer)

        Dim intRow1 As Integer
        Dim intLoop As Integer

        With spZairyoList.ActiveSheet
            ' Material n occupies sheet rows 2n and 2n + 1; for example, material 3 uses rows 6
            ' and 7.
            intRow1 = intRow * 2

            .Rows(intRow1).Height = ROW_HEIGHT
            .Rows(intRow1 + 1).Height = ROW_HEIGHT

            ' The colour alternates per material rather than per sheet row, so both rows of a pair
            ' match.
            If intRow Mod 2 = 0 Then
                .Rows(intRow1).BackColor = Color.Lavender
                .Rows(intRow1 + 1).BackColor = Color.Lavender
            Else
                .Rows(intRow1).BackColor = Color.Honeydew
                .Rows(intRow1 + 1).BackColor = Color.Honeydew
            End If

            ' Columns 0 to 7 are merged across the pair, except column 4, which keeps separate
            ' cells for blend weight (upper) and real weight (lower).
            For intLoop = 0 To 7
                If intLoop <> 4 Then
                    .AddSpanCell(intRow1, intLoop, 2, 1)
                End If
            Next intLoop

            ' The row header is merged across the pair and numbered from 1.
            .AddRowHeaderSpanCell(intRow1, 0, 2, 1)
            .RowHeader.Cells(intRow1, 0).Text = (intRow + 1).ToString()

        End With


    End Sub

    '　原料追加
    Private Sub cmdGenryo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdGenryo.Click

        ' Refuses a 21st material, because the sheet only has 20 row pairs.
        If objHoseiCalc.objGenryoArray.Count >= CONST_MAX_GENRYO Then
            objForm.funcErrorBox("これ以上追加できません")
            Exit Sub
        End If

        Dim objZairyoList As New frmGenryoList(objSystem)
        objZairyoList.ShowDialog()

        Dim strGenryoCode As String = objZairyoList.strSelectGenryoCode
        ' An empty code means the dialog closed without a selection.
        If strGenryoCode.Length = 0 Then
            Exit Sub
        End If
        Dim objGenryo As clsGenryo
        ' A code already in the list is ignored without a message.
        For Each objGenryo In objHoseiCalc.objGenryoArray
            If objGenryo.strGenryoCode = strGenryoCode Then
                Exit Sub
            End If
        Next

        objGenryo = New clsGenryo(objSystem, objKagakuSeibun, strGenryoCode)
        objHoseiCalc.objGenryoArray.Add(objGenryo)
        ' When stock is already applied, subZaikoUpdate runs again after the new material is added
        ' to the list.
        If objHoseiCalc.intZaiko Then
            objHoseiCalc.subZaikoUpdate()
        End If

        Call subDispGenryoList()
        flgDarty = True
    End Sub

    '　原料削除
    Private Sub cmdDel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDel.Click

        If spZairyoList.ActiveSheet.RowCount = 0 Then
            Exit Sub
        End If

        Dim strGenryoCode As String
        ' The material code comes from the row Tag that subDispGenryo stores on the upper row of
        ' each pair.
        strGenryoCode = CStr(spZairyoList.ActiveSheet.ActiveRow.Tag)

        Dim objGenryo As clsGenryo
        For Each objGenryo In objHoseiCalc.objGenryoArray
            If objGenryo.strGenryoCode = strGenryoCode Then
                ' Materials that carry a blend weight cannot be removed from this form.
                If objGenryo.dblHaigoWeight > 0 Then
                    objForm.funcQuestionBox("配合計算で配合した原料は削除できません")
                    Exit Sub
                End If
                Dim strGenryo As String = "[" & objGenryo.strGenryoCode & "] " & objGenryo.strGenryoName
                If objForm.funcQuestionBox(strGenryo & "を本当に削除しますか？") = MsgBoxResult.Ok Then
                    ' Removing from the list during For Each is followed at once by Exit Sub;
                    ' continuing the enumeration after the change would raise an error.
                    objHoseiCalc.objGenryoArray.Remove(objGenryo)
                    ' Correction results are cleared, since they were calculated with the removed
                    ' material.
                    Call subHoseiClear()
                    Call subDispGenryoList()
                    flgDarty = True
                    Exit Sub
                End If
            End If
        Next

    End Sub

    Private Sub subHoseiClear()
        ' objHoseiCalc resets its correction data; only the totals boxes are redrawn here, and the
        ' material grid is redrawn by the caller.
        objHoseiCalc.subHoseiClear()
        Call subDispHaigo()
    End Sub

    '　配合計算表示
    Private Sub subDispHaigo()
        ' Three groups of figures: blend, correction and total, each formatted with thousands
        ' separators.
        txtHaigoWeight.Text = objHoseiCalc.dblHaigoWeight.ToString("#,0")
        txtHaigoJituWeight.Text = objHoseiCalc.dblHaigoReal.ToString("#,0")
        txtGenryoHiyou.Text = "\" & objHoseiCalc.dblHaigoFee.ToString("#,0")
        txtHaigoDate.Text = objHoseiCalc.strHaigoDate
        '補正
        If objHoseiCalc.dblHoseiWeight > 0 Then
            txtHoseiWeight.Text = objHoseiCalc.dblHoseiWeight.ToString("#,0")
            txtHoseiJituWeight.Text = objHoseiCalc.dblHoseiReal.ToString("#,0")
            txtHoseiHiyou.Text = "\" & objHoseiCalc.dblHoseiFee.ToString("#,0")
            txtHoseiDate.Text = objHoseiCalc.strHoseiDate
        Else
            txtHoseiWeight.Text = ""
            txtHoseiJituWeight.Text = ""
            txtHoseiHiyou.Text = ""
            txtHoseiDate.Text = ""
        End If
        '合計
        txtSumWeight.Text = objHoseiCalc.dblTotalWeight.ToString("#,0")
        txtSumJituWeight.Text = objHoseiCalc.dblTotalReal.ToString("#,0")
        txtSumHiyou.Text = "\" & objHoseiCalc.dblTotalFee.ToString("#,0")

        ' Lot, worker and memo are copied only during load, so later refreshes do not overwrite
        ' what the user typed.
        If flgInit Then
            txtLotno.Text = objHoseiCalc.strLotno
            txtWorker.Text = objHoseiCalc.strWorker
            txtMemo.Text = objHoseiCalc.strMemo
        End If

    End Sub

    '　補正製品表示
    Private Sub subDispProduct(ByVal strSeihin As String)
        ' A non-empty code loads that product. If the loaded product has no name, the routine
        ' returns before the product code, material list and display are changed, but objProduct
        ' already holds the new object.
        If strSeihin.Length > 0 Then
            objHoseiCalc.objProduct = New clsProduct(objSystem, objKagakuSeibun, strSeihin)
            If objHoseiCalc.objProduct.strProductName.Length = 0 Then
                Exit Sub
            End If
            objHoseiCalc.strProductCode = strSeihin
            ' The material list is replaced by the product's blend from funcGetHaigo.
            objHoseiCalc.objGenryoArray = objHoseiCalc.objProduct.funcGetHaigo()
        End If
        txtProductName.Text = "[" & objHoseiCalc.objProduct.strProductCode & "] " & objHoseiCalc.objProduct.strProductName
        txtProductWeight.Text = objHoseiCalc.objProduct.intProductWeight.ToString("#,0")

        Call subDispSpec()
        Call subDispGenryoList()

    End Sub

    '　原料リストを表示
    Private Sub subDispGenryoList()
        Dim objGenryo As clsGenryo
        Dim intCount As Integer = 0
        Dim intRow As Integer
        Dim intLoop As Integer

        ' Material k in the list is drawn into pair k. funcUpdateGenryo and spZairyoList_Change
        ' map rows back to list positions in this same order.
        For Each objGenryo In objHoseiCalc.objGenryoArray

            intRow = intCount * 2
            spZairyoList.ActiveSheet.Rows(intRow).Visible = True
            spZairyoList.ActiveSheet.Rows(intRow + 1).Visible = True

            Call subDispGenryo(intCount, objGenryo)
            intCount = intCount + 1
        Next objGenryo

        ' The pairs after the last material are hidden, so the list shrinks after a deletion.
        For intLoop = intCount To 19 Step 1
            intRow = intLoop * 2
            spZairyoList.ActiveSheet.Rows(intRow).Visible = False
            spZairyoList.ActiveSheet.Rows(intRow + 1).Visible = False
        Next intLoop


    End Sub

    ' 配合項目を表示    
    Private Sub subDispSpec()

        Dim objSeibun As clsBunseki.clsSeibun
        Dim objSpecValue As clsProduct.clsSpecValue

        Dim intLoop As Integer
        ' Components 0 to 7 go to column intLoop + 1, because column 0 holds the row labels.
        With spSpec1.ActiveSheet
            For intLoop = 0 To 7 Step 1

                objSpecValue = CType(objHoseiCalc.objProduct.objSpecArray.Item(intLoop), clsProduct.clsSpecValue)
                objSeibun = CType(objHoseiCalc.objBunseki.objBunsekiArray.Item(intLoop), clsBunseki.clsSeibun)
                ' Row 0 is blanked here; subDispHaigoValue fills it when calculated values exist.
                .Cells(0, intLoop + 1).Text = ""

                ' In every row, a value of zero or less is shown as a blank cell.
                If objSeibun.dblValue > 0 Then
                    .Cells(1, intLoop + 1).Text = objSeibun.dblValue.ToString("0.00")
                Else
                    .Cells(1, intLoop + 1).Text = ""
                End If

                If objSpecValue.dblTarget > 0 Then
                    .Cells(2, intLoop + 1).Text = objSpecValue.dblTarget.ToString("0.00")
                Else
                    .Cells(2, intLoop + 1).Text = ""
                End If

                If objSpecValue.dblLower > 0 Then
                    .Cells(3, intLoop + 1).Text = objSpecValue.dblLower.ToString("0.00")
                Else
                    .Cells(3, intLoop + 1).Text = ""
                End If

                If objSpecValue.dblUpper > 0 Then
                    .Cells(4, intLoop + 1).Text = objSpecValue.dblUpper.ToString("0.00")
                Else
                    .Cells(4, intLoop + 1).Text = ""
                End If

            Next intLoop
        End With

        With spSpec2.ActiveSheet
            ' Runs up to objKagakuSeibun.len - 1 and writes to column intLoop - 7; for example,
            ' component 8 goes to column 1 and component 15 to column 8. Both the spec array and
            ' the analysis array need at least that many items.
            For intLoop = 8 To objKagakuSeibun.len - 1 Step 1

                objSpecValue = CType(objHoseiCalc.objProduct.objSpecArray.Item(intLoop), clsProduct.clsSpecValue)
                objSeibun = CType(objHoseiCalc.objBunseki.objBunsekiArray.Item(intLoop), clsBunseki.clsSeibun)
                .Cells(0, intLoop - 7).Text = ""
                If objSeibun.dblValue > 0 Then
                    .Cells(1, intLoop - 7).Text = objSeibun.dblValue.ToString("0.00")
                Else
                    .Cells(1, intLoop - 7).Text = ""
                End If

                If objSpecValue.dblTarget > 0 Then
                    .Cells(2, intLoop - 7).Text = objSpecValue.dblTarget.ToString("0.00")
                Else
                    .Cells(2, intLoop - 7).Text = ""
                End If

                If objSpecValue.dblLower > 0 Then
                    .Cells(3, intLoop - 7).Text = objSpecValue.dblLower.ToString("0.00")
                Else
                    .Cells(3, intLoop - 7).Text = ""
                End If

                If objSpecValue.dblUpper > 0 Then
                    .Cells(4, intLoop - 7).Text = objSpecValue.dblUpper.ToString("0.00")
                Else
                    .Cells(4, intLoop - 7).Text = ""
                End If

            Next intLoop
        End With

    End Sub

    Private Sub subDispHaigoValue()
        ' With no calculated values, row 0 stays as subDispSpec left it.
        If objHoseiCalc.objSeibunArray.Count = 0 Then
            Exit Sub
        End If

        Dim objSeibun As clsHoseiCalc.clsSeibun
        Dim objSpecValue As clsProduct.clsSpecValue

        Dim intLoop As Integer
        With spSpec1.ActiveSheet
            For intLoop = 0 To 7 Step 1

                objSeibun = CType(objHoseiCalc.objSeibunArray.Item(intLoop), clsHoseiCalc.clsSeibun)
                objSpecValue = CType(objHoseiCalc.objProduct.objSpecArray.Item(intLoop), clsProduct.clsSpecValue)

                ' The colour is reset on every redraw so a red mark from an earlier result does
                ' not persist.
                .Cells(0, intLoop + 1).ForeColor = Color.Black
                If objSeibun.dblValue > 0 Then
                    .Cells(0, intLoop + 1).Text = objSeibun.dblValue.ToString("0.00")
                    ' Red when the value is below the lower limit, or above an upper limit that is
                    ' set (greater than 0). For example, with lower 1.20 and upper 0, the value
                    ' 5.00 stays black and 1.10 turns red.
                    If objSeibun.dblValue < objSpecValue.dblLower Or (objSpecValue.dblUpper > 0 And objSeibun.dblValue > objSpecValue.dblUpper) Then
                        .Cells(0, intLoop + 1).ForeColor = Color.Red
                    End If
                Else
                    .Cells(0, intLoop + 1).Text = ""
                End If
            Next intLoop
        End With

        With spSpec2.ActiveSheet
            For intLoop = 8 To objKagakuSeibun.len - 1 Step 1
                objSeibun = CType(objHoseiCalc.objSeibunArray.Item(intLoop), clsHoseiCalc.clsSeibun)
                objSpecValue = CType(objHoseiCalc.objProduct.objSpecArray.Item(intLoop), clsProduct.clsSpecValue)

                .Cells(0, intLoop - 7).ForeColor = Color.Black
                If objSeibun.dblValue > 0 Then
                    .Cells(0, intLoop - 7).Text = objSeibun.dblValue.ToString("0.00")
                    If objSeibun.dblValue < objSpecValue.dblLower Or (objSpecValue.dblUpper > 0 And objSeibun.dblValue > objSpecValue.dblUpper) Then
                        .Cells(0, intLoop - 7).ForeColor = Color.Red
                    End If
                Else
                    .Cells(0, intLoop - 7).Text = ""
                End If
            Next intLoop

        End With

    End Sub

    Private Sub subDispGenryo(ByVal intRow As Integer, ByVal objGenryo As clsGenryo)

        With spZairyoList.ActiveSheet
            Dim intRow1 As Integer = intRow * 2
            Dim strGenryo As String
            Dim intLoop As Integer
            Dim objSeibun As clsGenryo.clsSeibun
            strGenryo = "[" & objGenryo.strGenryoCode & "] " & objGenryo.strGenryoName
            ' The code in the Tag is what cmdDel_Click matches against the material list.
            .Rows(intRow1).Tag = objGenryo.strGenryoCode
            .Cells(intRow1, 0).Text = strGenryo

            ' A nonzero intUse shows as a checked box; funcUpdateGenryo writes the box state back
            ' as 1 or 0.
            If objGenryo.intUse Then
                .Cells(intRow1, 1).Value = True
            Else
                .Cells(intRow1, 1).Value = False
            End If
            ' This lock is lifted again by the loop below, which unlocks columns 1, 2, 5, 6 and 7
            ' as the editable cells.
            .Cells(intRow1, 1).Locked = True

            ' The correction cells are blank when no correction total exists.
            If objHoseiCalc.dblHoseiWeight > 0 Then
                .Cells(intRow1, 2).Value = objGenryo.dblHoseiWeight
                .Cells(intRow1, 3).Value = objGenryo.dblHoseiReal
            Else
                .Cells(intRow1, 2).Text = ""
                .Cells(intRow1, 3).Text = ""
            End If

            ' Column 4 uses both rows of the pair: blend weight in the upper row and real weight
            ' in the lower row.
            .Cells(intRow1, 4).Value = objGenryo.dblHaigoWeight
            .Cells(intRow1 + 1, 4).Value = objGenryo.dblRealWeight
            .Cells(intRow1, 5).Value = objGenryo.intZaikoWeight

            .Cells(intRow1, 6).Text = objGenryo.dblBudomari
            .Cells(intRow1, 7).Text = "\" & objGenryo.dblTanka.ToString("#,0.0")

            For intLoop = 0 To 7
                If intLoop = 1 Or intLoop = 2 Or intLoop >= 5 Then
                    .Cells(intRow1, intLoop).Locked = False
                    .Cells(intRow1, intLoop).BackColor = Color.White
                End If
            Next

            Dim intColumn As Integer = 8
            Dim intHaigoCount As Integer = 0
            Dim intCurrentRow As Integer = intRow1

            ' The first eight components fill columns 8 to 15 of the upper row, and the ninth
            ' starts the lower row again at column 8; for example, component index 10 lands in the
            ' lower row, column 10.
            For Each objSeibun In objGenryo.objSeibunArray
                If intHaigoCount = 8 Then
                    intCurrentRow = intCurrentRow + 1
                    intColumn = 8
                End If

                If objSeibun.dblValue > 0 Then
                    .Cells(intCurrentRow, intColumn).Value = objSeibun.dblValue
                Else
                    .Cells(intCurrentRow, intColumn).Text = ""
                End If
                intHaigoCount = intHaigoCount + 1
                intColumn = intColumn + 1
            Next

        End With
    End Sub

    Private Sub cmdCalc_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCalc.Click
        ' Nothing happens when there are no materials.
        If objHoseiCalc.objGenryoArray.Count = 0 Then
            Exit Sub
        End If

        ' Grid edits are copied into the material objects first; a row with zero stock, yield or
        ' price stops the calculation with a message naming that row.
        If funcUpdateGenryo(False) = False Then
            Exit Sub
        End If

        ' A failed calculation leaves the display unchanged and only shows a caution.
        Dim blnResult As Boolean = objHoseiCalc.funcHoseiCalc()
        If blnResult = False Then
            objForm.funcCautionBox("配合計算できません、原料を変更してください")
            Exit Sub
        End If

        ' The timestamp recorded here is also what enables cmdPrint_Click.
        objHoseiCalc.strHoseiDate = Format(Now, "yyyy/MM/dd HH:mm:ss")
        Call subDispHaigo()

        Dim intCount As Integer = 0
        Dim objGenryo As clsGenryo
        For Each objGenryo In objHoseiCalc.objGenryoArray
            ' Only the two correction columns of each pair are rewritten; all other cells keep
            ' what was there.
            Call subDispResultGenryo(intCount, objGenryo)
            intCount = intCount + 1
        Next objGenryo

        Call subDispHaigoValue()
        flgDarty = True

    End Sub

    ''' <summary>
    ''' Reads each material's editable cells from the pair at row 2k, where k is its list position.
    ''' When flgSave is False, zero stock, yield or price aborts with a message; when flgSave is
    ''' True, those checks are skipped and the function always returns True.
    ''' </summary>
    Private Function funcUpdateGenryo(ByVal flgSave As Boolean) As Boolean
        Dim strError As String = ""
        With spZairyoList.ActiveSheet
            Dim intCount As Integer = 0
            Dim intRow As Integer
            Dim objGenryo As clsGenryo
            Dim intColumn As Integer
            For Each objGenryo In objHoseiCalc.objGenryoArray
                intRow = intCount * 2

                ' An unchecked use box forces the correction weight to 0 and marks the material
                ' unused.
                If .Cells(intRow, 1).Value = True Then
                    objGenryo.intUse = 1
                    objGenryo.dblHoseiWeight = CDbl(.Cells(intRow, 2).Value)
                Else
                    objGenryo.intUse = 0
                    objGenryo.dblHoseiWeight = 0
                End If

                ' An empty cell counts as 0, which then fails the check below unless saving.
                If .Cells(intRow, 5).Text.Length > 0 Then
                    objGenryo.intZaikoWeight = CInt(.Cells(intRow, 5).Value)
                Else
                    objGenryo.intZaikoWeight = 0
                End If

                If objGenryo.intZaikoWeight = 0 And flgSave = False Then
                    ' Holds the 1-based material number used in the message; for example, the
                    ' third material gives "3行目".
                    intColumn = intCount + 1
                    strError = intColumn.ToString() & "行目の在庫量をセットしてください"
                    objForm.funcErrorBox(strError)
                    Return False
                End If

                If .Cells(intRow, 6).Text.Length > 0 Then
                    objGenryo.dblBudomari = CDbl(.Cells(intRow, 6).Value)
                Else
                    objGenryo.dblBudomari = 0
                End If

                If objGenryo.dblBudomari = 0 And flgSave = False Then
                    intColumn = intCount + 1
                    strError = intColumn.ToString() & "行目の歩留をセットしてください"
                    objForm.funcErrorBox(strError)
                    Return False
                End If

                If .Cells(intRow, 7).Text.Length > 0 Then
                    objGenryo.dblTanka = CDbl(.Cells(intRow, 7).Value)
                Else
                    objGenryo.dblTanka = 0
                End If
                If objGenryo.dblTanka = 0 And flgSave = False Then
                    intColumn = intCount + 1
                    strError = intColumn.ToString() & "行目の単価をセットしてください"
                    objForm.funcErrorBox(strError)
                    Return False
                End If

                ' When saving, both correction cells are read back exactly as displayed. For a
                ' calculation, the real correction weight is reset to 0.
                If flgSave Then
                    objGenryo.dblHoseiWeight = CDbl(.Cells(intRow, 2).Value)
                    objGenryo.dblHoseiReal = CDbl(.Cells(intRow, 3).Value)
                Else
                    objGenryo.dblHoseiReal = 0
                End If

                intCount = intCount + 1
            Next objGenryo
        End With

        Return True
    End Function

    Private Sub subDispResultGenryo(ByVal intRow As Integer, ByVal objGenryo As clsGenryo)
        ' Rewrites only columns 2 and 3 of the material's upper row.
        Dim intRow1 As Integer = intRow * 2
        With spZairyoList.ActiveSheet
            .Cells(intRow1, 2).Value = objGenryo.dblHoseiWeight
            .Cells(intRow1, 3).Value = objGenryo.dblHoseiReal
        End With
    End Sub

    Private Sub spZairyoList_Change(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles spZairyoList.Change
        ' Any cell edit after load marks the form dirty, including edits to stock, yield and
        ' price.
        If flgInit = False Then
            flgDarty = True
        End If

        ' Only the correction-weight column triggers recalculation.
        If e.Column <> 2 Then
            Exit Sub
        End If

        Dim strChange As String
        Dim dblSuryou As Double

        strChange = spZairyoList.ActiveSheet.Cells(e.Row, e.Column).Text
        dblSuryou = 0
        If Len(strChange) > 0 Then
            dblSuryou = CDbl(strChange)
        End If

        ' Converts the sheet row back to a list position, because each material occupies two rows.
        Dim intCount As Integer = CInt(e.Row / 2)
        Dim objGenryo As clsGenryo = CType(objHoseiCalc.objGenryoArray(intCount), clsGenryo)
        objGenryo.dblHoseiWeight = dblSuryou
        ' Real weight is the weight times the yield percentage, rounded half up to a whole number;
        ' for example, 250 at 96.5 % gives 241.25 + 0.5, which truncates to 241.
        objGenryo.dblHoseiReal = Int(dblSuryou * objGenryo.dblBudomari * 0.01 + 0.5)
        ' The fee uses the correction weight, not the real weight, times the unit price.
        objGenryo.dblHoseiFee = objGenryo.dblHoseiWeight * objGenryo.dblTanka
        Call subDispResultGenryo(intCount, objGenryo)

        ' Totals are recomputed before averages, then both the row 0 percentages and the totals
        ' boxes are redrawn.
        objHoseiCalc.subCalcSumWeight()
        objHoseiCalc.subCalcAverage()

        Call subDispHaigoValue()
        Call subDispHaigo()

    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSave.Click

        If funcSaveCheck() = False Then
            Exit Sub
        End If

        ' With flgSave True, validation is skipped and the result is always True, so it is not
        ' checked.
        funcUpdateGenryo(True)
        Call subSave()
        ' Closes without the unsaved-changes prompt, because the data has just been written.
        Me.Close()
    End Sub

    Private Function funcSaveCheck() As Boolean
        Dim strError As String = ""
        ' The worker name is required; nothing else blocks saving.
        objHoseiCalc.strWorker = Trim(txtWorker.Text)
        If objHoseiCalc.strWorker.Length = 0 Then
            strError = "作業者名が未入力です"
            objForm.funcErrorBox(strError)
            Return False
        End If

        ' The lot is taken from the box only when the caller did not pass one.
        If Len(strParamLot) = 0 Then objHoseiCalc.strLotno = Trim(txtLotno.Text)
        ' Correction totals are read back from the boxes, so the saved figures are the displayed
        ' whole numbers, which CDbl parses despite the thousands separators.
        objHoseiCalc.strHoseiDate = txtHoseiDate.Text
        If txtHoseiWeight.TextLength > 0 Then
            objHoseiCalc.dblHoseiWeight = CDbl(txtHoseiWeight.Text)
        Else
            objHoseiCalc.dblHoseiWeight = 0
        End If
        If txtHoseiJituWeight.TextLength > 0 Then
            objHoseiCalc.dblHoseiReal = CDbl(txtHoseiJituWeight.Text)
        Else
            objHoseiCalc.dblHoseiReal = 0
        End If
        If txtHoseiHiyou.TextLength > 0 Then
            objHoseiCalc.dblHoseiFee = CDbl(txtHoseiHiyou.Text)
        Else
            objHoseiCalc.dblHoseiFee = 0
        End If
        objHoseiCalc.strMemo = Trim(txtMemo.Text)
        Return True
    End Function

    ' 登録 
    Private Sub subSave()

        ' Now is converted to text once and used both as the update date and, for a new record, as
        ' the creation date.
        Dim strYYYYDDDD As String = Now

        Dim strCreateDate As String = strYYYYDDDD

        ' An existing creation date is kept, so re-saving does not reset it.
        If objHoseiCalc.strCreateDate.Length > 0 Then
            strCreateDate = objHoseiCalc.strCreateDate
        End If

        Dim strSql As String
        ' Single quotes are doubled so a lot number containing one stays inside the SQL literal.
        Dim strLotnoSql As String = Replace(objHoseiCalc.strLotno, "'", "''")

        ' Header and detail rows for the lot are deleted and rewritten in full, so removed
        ' materials disappear from the tables.
        strSql = "DELETE FROM T補正計算 " & _
                 "WHERE ロット番号='" & strLotnoSql & "'"
        objDb.executeSqlCommand(strSql)

        strSql = "DELETE FROM T補正計算詳細 " & _
                 "WHERE ロット番号='" & strLotnoSql & "'"
        objDb.executeSqlCommand(strSql)

        strSql = "SELECT * FROM T補正計算 " & _
                 "WHERE ロット番号='" & strLotnoSql & "'"
        ' The select returns the now-empty table; it serves only to get the column layout for
        ' NewRow.
        Dim tbHolder As DataTable = objDb.getRecordset(strSql)

        Dim drHolder As DataRow = tbHolder.NewRow()
        drHolder("ロット番号") = objHoseiCalc.strLotno
        drHolder("製品コード") = objHoseiCalc.strProductCode
        drHolder("配合実重量") = objHoseiCalc.dblHaigoReal
        drHolder("配合重量") = objHoseiCalc.dblHaigoWeight
        drHolder("配合原料費") = objHoseiCalc.dblHaigoFee
        drHolder("配合計算日時") = objHoseiCalc.strHaigoDate
        drHolder("補正実重量") = objHoseiCalc.dblHoseiReal
        drHolder("補正重量") = objHoseiCalc.dblHoseiWeight
        drHolder("補正原料費") = objHoseiCalc.dblHoseiFee
        drHolder("補正計算日時") = objHoseiCalc.strHoseiDate
        drHolder("合計実重量") = objHoseiCalc.dblTotalReal
        drHolder("合計重量") = objHoseiCalc.dblTotalWeight
        drHolder("合計原料費") = objHoseiCalc.dblTotalFee
        drHolder("配合者") = objHoseiCalc.strWorker
        drHolder("備考") = objHoseiCalc.strMemo
        drHolder("登録日時") = strCreateDate
        drHolder("更新日付") = strYYYYDDDD
        drHolder("在庫更新済") = objHoseiCalc.intZaiko

        Dim intLoop As Integer
        Dim objSeibun As clsHoseiCalc.clsSeibun
        ' Only positive component values are written, to columns 化学成分1 onward (index 0 goes to
        ' 化学成分1); the others keep the row's default.
        For intLoop = 0 To objHoseiCalc.objSeibunArray.Count - 1 Step 1
            objSeibun = CType(objHoseiCalc.objSeibunArray(intLoop), clsHoseiCalc.clsSeibun)
            If objSeibun.dblValue > 0 Then
                Dim strColumn As String = "化学成分" & (intLoop + 1).ToString()
                drHolder(strColumn) = objSeibun.dblValue
            End If
        Next

        tbHolder.Rows.Add(drHolder)
        ' The header row is written before the detail rows are built.
        objDb.updateRecordset(tbHolder)

        Dim intCount As Integer = 0

        strSql = "SELECT * FROM T補正計算詳細 " & _
                 "WHERE ロット番号='" & strLotnoSql & "'"
        tbHolder = objDb.getRecordset(strSql)

        Dim objGenryo As clsGenryo
        Dim objGenryoSeibun As clsGenryo.clsSeibun
        For Each objGenryo In objHoseiCalc.objGenryoArray

            ' Line numbers start at 1 and follow the list order shown in the grid.
            intCount = intCount + 1
            drHolder = tbHolder.NewRow()
            drHolder("ロット番号") = objHoseiCalc.strLotno
            drHolder("材料コード") = objGenryo.strGenryoCode
            drHolder("行番号") = intCount
            drHolder("配合数") = objGenryo.dblHaigoWeight
            drHolder("実際数") = objGenryo.dblRealWeight
            drHolder("単価") = objGenryo.dblTanka
            drHolder("歩留") = objGenryo.dblBudomari
            drHolder("保存時在庫数") = objGenryo.intZaikoWeight
            drHolder("在庫重量") = objGenryo.intZaikoWeightOrg
            drHolder("使用重量") = objGenryo.intUsedWeight
            drHolder("補正配合数") = objGenryo.dblHoseiWeight
            drHolder("補正実際数") = objGenryo.dblHoseiReal
            ' Used materials get "*"; for unused ones the column keeps its default.
            If objGenryo.intUse Then
                drHolder("配合記号") = "*"
            End If
            drHolder("登録日時") = strCreateDate
            drHolder("更新日付") = strYYYYDDDD

            For intLoop = 0 To objGenryo.objSeibunArray.Count - 1
                objGenryoSeibun = CType(objGenryo.objSeibunArray(intLoop), clsGenryo.clsSeibun)
                If objGenryoSeibun.dblValue > 0 Then
                    Dim strColumn As String = "化学成分" & (intLoop + 1).ToString()
                    drHolder(strColumn) = objGenryoSeibun.dblValue
                End If
            Next

            tbHolder.Rows.Add(drHolder)
        Next

        ' All detail rows are written in a single update.
        objDb.updateRecordset(tbHolder)
    End Sub

    Private Sub subClearHosei()
        ' Discards the correction result: the totals and per-material correction values are
        ' zeroed, the grid's correction columns are redrawn, and the totals are recomputed and
        ' shown.
        objHoseiCalc.dblHoseiWeight = 0
        objHoseiCalc.dblHoseiReal = 0
        objHoseiCalc.dblHoseiFee = 0
        objHoseiCalc.strHoseiDate = ""

        Dim objGenryo As clsGenryo
        Dim intCount As Integer = 0
        For Each objGenryo In objHoseiCalc.objGenryoArray
            objGenryo.dblHoseiWeight = 0
            objGenryo.dblHoseiReal = 0
            objGenryo.dblHoseiFee = 0
            Call subDispResultGenryo(intCount, objGenryo)
            intCount = intCount + 1
        Next

        objHoseiCalc.subCalcTotal()
        Call subDispHaigo()

    End Sub

    Private Sub txtHaigoJituWeight_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtHaigoJituWeight.TextChanged
        ' Ignored during load, so filling the box does not wipe the loaded correction.
        If flgInit = False Then
            flgDarty = True
        Else
            Exit Sub
        End If

        If txtHaigoJituWeight.TextLength = 0 Then
            objHoseiCalc.dblHaigoReal = 0
        Else
            objHoseiCalc.dblHaigoReal = CDbl(txtHaigoJituWeight.Text)
        End If
        ' Any change to the blend real weight discards the correction result, because it no longer
        ' matches.
        subClearHosei()
    End Sub

    Private Sub txtWorker_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtWorker.TextChanged
        If flgInit = False Then
            flgDarty = True
        End If
    End Sub

    Private Sub txtMemo_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtMemo.TextChanged
        If flgInit = False Then
            flgDarty = True
        End If
    End Sub

    Private Sub cmdZaiko_Click(sender As System.Object, e As System.EventArgs) Handles cmdZaiko.Click
        If objHoseiCalc.objGenryoArray.Count = 0 Then
            Exit Sub
        End If

        ' The action is chosen from the button text set at load, and the text flips to offer the
        ' opposite action next time; intZaiko is saved with the record.
        If cmdZaiko.Text = "在庫更新" Then
            cmdZaiko.Text = "在庫戻す"
            objHoseiCalc.subZaikoUpdate()
            objHoseiCalc.intZaiko = 1
        Else
            cmdZaiko.Text = "在庫更新"
            objHoseiCalc.subZaikoReverse()
            objHoseiCalc.intZaiko = 0
        End If

        ' The material grid is redrawn after the stock change.
        Call subDispGenryoList()
    End Sub

    Private Sub cmdPrint_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrint.Click
        ' Printing requires a correction timestamp, set by a calculation or loaded with the lot.
        If objHoseiCalc.strHoseiDate.Length = 0 Then
            Exit Sub
        End If
        ' The worker name in the box is passed to the report even if it was not yet saved.
        objHoseiCalc.strWorker = txtWorker.Text

        Dim objReport As New rptHoseiList(objHoseiCalc)
        ' A new PrintDocument is used only to read the default printer name.
        Dim objPrinterDialog As New PrintDocument
        objReport.Document.Printer.PrinterName = objPrinterDialog.PrinterSettings.PrinterName
        objReport.Document.Printer.PaperKind = PaperKind.A4
        objReport.Document.Printer.Landscape = True
        ' The report is generated first, then sent to the printer in A4 landscape.
        objReport.Run(False)

        objReport.Document.Print()

    End Sub
End Class
