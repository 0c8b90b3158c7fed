''' <summary>
''' Lets the user build a new production lot or reopen a saved one: choose a product and its raw
''' materials, enter stock, yield and price for each material, run the blend calculation, check the
''' resulting chemical values against the product's limits, and save. The constructor picks between
''' a blank calculation and loading an existing lot into clsHaigoCalc, which holds the batch state
''' and does the calculation. The form reads from that object and writes back to it. Load builds two
''' spec grids, for components 1–8 and 9–16, and a material grid with two sheet rows per material.
''' Saving pulls the grid back into the materials, then replaces the lot's rows in T配合計算 and
''' T配合計算詳細.
''' </summary>
Public Class frmHaigoCalc
    ''' <summary>
    ''' Height applied to every spec row and to both sheet rows of each material slot; the spread
    ''' controls are also resized by multiples of it.
    ''' </summary>
    Const ROW_HEIGHT As Integer = 18
    ''' <summary>
    ''' Maximum materials per batch: cmdGenryo refuses more, and subInitSpList prepares 2 × 20 = 40
    ''' sheet rows (0–39) for them.
    ''' </summary>
    Const CONST_MAX_GENRYO As Integer = 20

    Dim objSystem As RALNONO.Common.Sys.clsSystem
    Dim objLog As RALNONO.Common.Sys.clsLog
    Dim objDb As RALNONO.Common.Sys.clsDb
    Dim objForm As RALNONO.Common.Sys.clsForm
    Dim objHaigoCalc As clsHaigoCalc
    Dim objKagakuSeibun As clsKagakuSeibun
    Dim objSpSpec1 As RALNONO.Common.SpreadParts.clsSpreadControl
    Dim objSpSpec2 As RALNONO.Common.SpreadParts.clsSpreadControl
    Dim objSpZairyo As RALNONO.Common.SpreadParts.clsSpreadControl
    ''' <summary>
    ''' Lot passed to the constructor; empty means a new batch, and subInitControl also uses it to
    ''' decide whether the lot box is editable.
    ''' </summary>
    Dim strParamLot As String = ""
    ''' <summary>
    ''' 1 for a new batch, 0 for an existing lot; subDispHaigo and subDispGenryo fill the form
    ''' differently on this value.
    ''' </summary>
    Dim intNewHaigo As Integer = 0
    ''' <summary>
    ''' True until Load finishes; the change handlers check it so values written during loading do
    ''' not mark the form dirty, and subDispHaigo fills lot, worker and memo only while it is True.
    ''' </summary>
    Dim flgInit As Boolean = True
    ''' <summary>
    ''' Set by edits, calculations, material, product and stock changes and never reset in this
    ''' form, so once set the close and product prompts keep appearing.
    ''' </summary>
    Dim flgDarty As Boolean = False

    Sub New(ByVal _objSystem As RALNONO.Common.Sys.clsSystem, ByVal strLot As String)
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        strParamLot = strLot

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        objSystem = _objSystem
        objLog = objSystem.log
        objDb = objSystem.db

        objKagakuSeibun = New clsKagakuSeibun(objSystem)
        ' An existing lot is handed to clsHaigoCalc, and Load then treats that object as already
        ' holding the product, results and header values.
        If strLot.Length = 0 Then
            objHaigoCalc = New clsHaigoCalc(objSystem, objKagakuSeibun)
            intNewHaigo = 1
        Else
            objHaigoCalc = New clsHaigoCalc(objSystem, objKagakuSeibun, strLot)
            intNewHaigo = 0
        End If

    End Sub

    Private Sub frmHaigoCalc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Must exist before subInitForm and every handler, because all message boxes go through
        ' it.
        objForm = New RALNONO.Common.Sys.clsForm(objSystem, Me)
        subInitForm()

        ' Runs after subInitForm, since the display routines write into sheets and rows that the
        ' init code creates.
        subInitControl()
        ' For a new batch nothing is displayed until a product is chosen with cmdSeihin.
        If intNewHaigo = 0 Then
            '今回配合中ダミー製品コードをセット
            subDispProduct("")
            subDispHaigo()
            subDispHaigoValue()
            ' Keeps the stock button's caption in step with intZaiko, because subZaikoUpdate uses
            ' the caption as its toggle state.
            If objHaigoCalc.intZaiko <> 0 Then
                cmdZaiko.Text = "在庫戻す"
            End If
        End If
        ' Cleared last, so the text and cell changes made while loading are not counted as user
        ' edits.
        flgInit = False
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Asks only when there are unsaved changes; Cancel keeps the form open.
        If flgDarty Then
            If objForm.funcQuestionBox("保存されていませんが、本当に閉じますか？") = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If
        Me.Close()

    End Sub

    Private Sub subInitControl()
        Dim strSql As String

        '作業者マスタを基にコンボボックスを初期化
        strSql = "SELECT 作業者名 FROM  M作業者 ORDER BY 作業者名"
        Dim arrWorker As ArrayList = objDb.funcGetCombData(strSql)
        Dim objItem As GrapeCity.Win.Editors.ListItem
        Dim strData As String
        ' Starts at index 1, so the first entry of the returned list is never added to the worker
        ' combo.
        For index As Integer = 1 To arrWorker.Count - 1
            strData = arrWorker(index)
            objItem = New GrapeCity.Win.Editors.ListItem(strData)
            txtWorker.Items.Add(objItem)
        Next
        txtWorker.ReadOnly = False
        txtWorker.BackColor = Color.White
        txtMemo.ReadOnly = False
        txtMemo.BackColor = Color.White
        ' The lot number can be typed only for a new batch; an existing lot also cannot switch
        ' product, because the product button is disabled.
        If strParamLot.Length = 0 Then
            txtLotno.ReadOnly = False
            txtLotno.BackColor = Color.White
        Else
            cmdSeihin.Enabled = False
        End If

        'Q在庫更新に配合対象の原料があるかどうか
        Dim strCnt As String
        ' Counts Q在庫更新 rows with 配合数 > 0; an empty result or "0" leaves the stock button disabled
        ' for the life of the form.
        strCnt = objDb.DLookup("COUNT(*)", "Q在庫更新", "配合数>0")
        If strCnt.Length = 0 Or (strCnt = "0") Then
            '対象なければ在庫更新・在庫戻しは無効
            cmdZaiko.Enabled = False
        End If
    End Sub

    '初期化－呼ばれている
    Private Sub subInitForm()
        '制御初期化
        subInitSpSpec()
        subInitSpList()
    End Sub

    '成分プロパティ
    Private Sub subInitSpSpec()
        ' Builds spSpec1 and spSpec2 the same way except for the component range: column 0 is the
        ' row label, and columns 1–8 hold components 0–7 or 8–15 named from clsKagakuSeibun, with
        ' a blank name replaced by one space. Rows 0–3 are result, target, lower and upper, filled
        ' later by subDispSpec and subDispHaigoValue.
        Dim objSpreadColumn As RALNONO.Common.SpreadParts.clsSpreadColumn
        Dim strSeibunName As String
        Dim intSeibunCount As Integer

        objSpSpec1 = New RALNONO.Common.SpreadParts.clsSpreadControl
        With objSpSpec1
            objSpreadColumn = New RALNONO.Common.SpreadParts.clsSpreadColumn(1, "項　目", "", True, 10, 1)
            .subSetColumn(objSpreadColumn)
            '化学成分 8個
            For intSeibunCount = 0 To 7
                strSeibunName = objKagakuSeibun.getName(intSeibunCount)
                If strSeibunName.Length = 0 Then
                    strSeibunName = " "
                End If
                objSpreadColumn = New RALNONO.Common.SpreadParts.clsSpreadColumn(0, strSeibunName, "", True, 6, 2)
                objSpreadColumn.subSetNumberPorpaty(2, 0, 99999)
                .subSetColumn(objSpreadColumn)
            Next intSeibunCount
            .subSetPropaty(4, 4, 10, False)
            .subMakeSpread(spSpec1)
            .subSetSpread(Me)
            .subSetSelectction(0)
            .ocxFpSpread.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
            .ocxSpread.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
            .ocxSpread.RowHeaderVisible = False
            .subSetAutoSort(False)

            Dim strName As String = ""
            For intSeibunCount = 0 To 3
                ' -- 行の名前をセット
                strName = ""
                Select Case intSeibunCount
                    Case 0
                        strName = "配合値(%)"
                    Case 1
                        strName = "目標値(%)"
                    Case 2
                        strName = "下限値(%)"
                    Case 3
                        strName = "上限値(%)"
                End Select

                .subSetRowData(intSeibunCount, strName)
            Next
            '背景色セット
            .ocxSpread.Rows(0).BackColor = Color.Linen
            .ocxSpread.Rows(1).BackColor = Color.PaleGreen
            .ocxSpread.RowHeaderVisible = False

            Dim intDefaultHeight As Integer

            '規格値の行高さを表示に合わせる
            intDefaultHeight = .ocxSpread.Rows(0).Height
            '連続でセットするとエラーになるため、逐一行ごとにセットしないとうまく適用されない
            .ocxSpread.Rows(0).Height = ROW_HEIGHT
            .ocxSpread.Rows(1).Height = ROW_HEIGHT
            .ocxSpread.Rows(2).Height = ROW_HEIGHT
            .ocxSpread.Rows(3).Height = ROW_HEIGHT
            With .ocxFpSpread
                ' Shrinks the control by the height removed from the four rows; with a default row
                ' height of 22 it becomes (22 − 18) × 4 = 16 pixels shorter.
                .Height = .Height - (intDefaultHeight - ROW_HEIGHT) * 4
            End With
        End With

        '成分プロパティ
        objSpSpec2 = New RALNONO.Common.SpreadParts.clsSpreadControl
        With objSpSpec2
            objSpreadColumn = New RALNONO.Common.SpreadParts.clsSpreadColumn(1, "項　目", "", True, 10, 1)
            .subSetColumn(objSpreadColumn)
            '化学成分 8個
            For intSeibunCount = 8 To 15
                strSeibunName = objKagakuSeibun.getName(intSeibunCount)
                If strSeibunName.Length = 0 Then
                    strSeibunName = " "
                End If
                objSpreadColumn = New RALNONO.Common.SpreadParts.clsSpreadColumn(0, strSeibunName, "", True, 6, 2)
                objSpreadColumn.subSetNumberPorpaty(2, 0, 99999)
                .subSetColumn(objSpreadColumn)
            Next
            .subSetPropaty(4, 4, 10, False)
            .subMakeSpread(spSpec2)
            .subSetSpread(Me)
            .subSetSelectction(0)
            .ocxFpSpread.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
            .ocxSpread.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly

            Dim strName As String = ""
            For intSeibunCount = 0 To 3
                ' -- 行の名前をセット
                strName = ""
                Select Case intSeibunCount
                    Case 0
                        strName = "配合値(%)"
                    Case 1
                        strName = "目標値(%)"
                    Case 2
                        strName = "下限値(%)"
                    Case 3
                        strName = "上限値(%)"
                End Select

                .subSetRowData(intSeibunCount, strName)
            Next
            '背景色セット
            .ocxSpread.Rows(0).BackColor = Color.Linen
            .ocxSpread.Rows(1).BackColor = Color.PaleGreen

            .ocxSpread.RowHeaderVisible = False
            .subSetAutoSort(False)

            Dim intDefaultHeight As Integer
            '規格値の行高さを表示に合わせる
            intDefaultHeight = .ocxSpread.Rows(0).Height
            .ocxSpread.Rows(0).Height = ROW_HEIGHT
            .ocxSpread.Rows(1).Height = ROW_HEIGHT
            .ocxSpread.Rows(2).Height = ROW_HEIGHT
            .ocxSpread.Rows(3).Height = ROW_HEIGHT

            With .ocxFpSpread
                .Height = .Height - (intDefaultHeight - ROW_HEIGHT) * 4
            End With
        End With


    End Sub
    '一覧プロパティ
    Private Sub subInitSpList()
        Dim objSpreadColumn As RALNONO.Common.SpreadParts.clsSpreadColumn
        Dim strSeibunName1 As String
        Dim strSeibunName2 As String
        Dim intSeibunCount As Integer

        ' Material grid columns are 0 "[code] name", 1 use checkbox, 2 blend weight, 3 real
        ' weight, 4 stock weight, 5 yield %, 6 unit price, and chemical components from 7 onward.
        objSpZairyo = New RALNONO.Common.SpreadParts.clsSpreadControl
        With objSpZairyo
            objSpreadColumn = New RALNONO.Common.SpreadParts.clsSpreadColumn(1, "原料", "", True, 22, 0)
            .subSetColumn(objSpreadColumn)

            objSpreadColumn = New RALNONO.Common.SpreadParts.clsSpreadColumn(4, "使用", "", True, 5, 1)
            .subSetColumn(objSpreadColumn)
            objSpreadColumn = New RALNONO.Common.SpreadParts.clsSpreadColumn(0, "配合重量", "", True, 7, 2)
            .subSetColumn(objSpreadColumn)
            objSpreadColumn = New RALNONO.Common.SpreadParts.clsSpreadColumn(0, "実重量", "", True, 7, 2)
            .subSetColumn(objSpreadColumn)
            objSpreadColumn = New RALNONO.Common.SpreadParts.clsSpreadColumn(0, "在庫重量", "", True, 10, 2)
            .subSetColumn(objSpreadColumn)
            objSpreadColumn = New RALNONO.Common.SpreadParts.clsSpreadColumn(0, "歩留(%)", "", True, 5, 2)
            ' Yield is shown with one decimal.
            objSpreadColumn.colDecPoint = 1
            .subSetColumn(objSpreadColumn)
            objSpreadColumn = New RALNONO.Common.SpreadParts.clsSpreadColumn(10, "単価", "", True, 7, 2)
            .subSetColumn(objSpreadColumn)
            '化学成分 8個
            For intSeibunCount = 0 To 7
                strSeibunName1 = objKagakuSeibun.getName(intSeibunCount)
                If strSeibunName1.Length = 0 Then
                    strSeibunName1 = " "
                End If
                strSeibunName2 = objKagakuSeibun.getName(intSeibunCount + 8)
                If strSeibunName2.Length = 0 Then
                    strSeibunName2 = " "
                End If
                ' Each component column carries two names, components n and n+8, because
                ' subDispGenryo writes component n in a slot's upper sheet row and component n+8
                ' in its lower row of the same column.
                objSpreadColumn = New RALNONO.Common.SpreadParts.clsSpreadColumn(0, strSeibunName2, strSeibunName1, True, 6, 2)
                objSpreadColumn.subSetNumberPorpaty(2, 0, 99999)
                .subSetColumn(objSpreadColumn)
            Next
            .subSetPropaty(16, 40, 10, False)
            .subMakeSpread(spZairyoList)
            .subSetSpread(Me)
            .subSetSelectction(0)

            With .ocxFpSpread
                .Height = .Height + ROW_HEIGHT
            End With

            '行の高さを設定する
            .ocxSpread.RowHeader.Rows(0).Height = ROW_HEIGHT
            .ocxSpread.RowHeader.Rows(1).Height = ROW_HEIGHT
            .subSetAutoSort(False)
        End With
        Dim intRow As Integer
        ' Prepares every one of the CONST_MAX_GENRYO two-row slots at once; subDispGenryoList
        ' later only shows or hides them.
        For intRow = 0 To CONST_MAX_GENRYO - 1
            subInitSpRow(intRow)
        Next intRow

    End Sub
    '一覧の1行分のスタイル設定
    Private Sub subInitSpRow(ByVal intRow As Integer)
        ' Slot intRow uses sheet rows 2×intRow and 2×intRow+1, so slot 3 uses rows 6 and 7;
        ' colours alternate per slot, and both rows of one material share a colour.
        With spZairyoList.ActiveSheet
            Dim intNewRow As Integer
            intNewRow = intRow * 2

            '行の高さを設定する
            .Rows(intNewRow).Height = ROW_HEIGHT
            .Rows(intNewRow + 1).Height = ROW_HEIGHT

            '背景色設定
            If intRow Mod 2 = 0 Then
                .Rows(intNewRow).BackColor = Color.Lavender
                .Rows(intNewRow + 1).BackColor = Color.Lavender
            Else
                .Rows(intNewRow).BackColor = Color.Honeydew
                .Rows(intNewRow + 1).BackColor = Color.Honeydew
            End If

            '行スパン
            Dim intCol As Integer
            ' Columns 0–6 span both rows, so name, use, weights, stock, yield and price appear
            ' once per material; only the component columns keep separate upper and lower cells.
            ' The row header shows the 1-based slot number.
            For intCol = 0 To 6
                .AddSpanCell(intNewRow, intCol, 2, 1)
            Next
            .AddRowHeaderSpanCell(intNewRow, 0, 2, 1)
            .RowHeader.Cells(intNewRow, 0).Text = (intRow + 1).ToString

        End With
    End Sub

    Private Sub cmdGenryo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGenryo.Click
        Dim intCountGenryo As Integer
        intCountGenryo = objHaigoCalc.objGenryoArray.Count
        ' Stops before the list dialog opens when all slots are used.
        If intCountGenryo >= CONST_MAX_GENRYO Then
            objForm.funcErrorBox("これ以上追加できません")
            Exit Sub
        End If

        Dim objGenryoForm As frmGenryoList
        objGenryoForm = New frmGenryoList(objSystem)
        objGenryoForm.ShowDialog()

        Dim strGenryoCode As String
        strGenryoCode = objGenryoForm.strSelectGenryoCode
        ' An empty code means the list dialog closed without a choice.
        If strGenryoCode.Length = 0 Then
            Exit Sub
        End If

        '追加可能なものかチェック
        Dim genryo As clsGenryo
        ' A material already in the batch is ignored silently, so no code appears twice.
        For Each genryo In objHaigoCalc.objGenryoArray
            If genryo.strGenryoCode = strGenryoCode Then
                Exit Sub
            End If
        Next

        '追加
        Dim objGenryo As clsGenryo
        objGenryo = New clsGenryo(objSystem, objKagakuSeibun, strGenryoCode)
        objHaigoCalc.objGenryoArray.Add(objGenryo)

        '在庫戻す・在庫更新済制御
        If objHaigoCalc.intZaiko <> 0 Then
            objHaigoCalc.subZaikoUpdate()
        End If

        subDispGenryoList()

        flgDarty = True
    End Sub

    Private Sub cmdDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDel.Click
        If spZairyoList.ActiveSheet.RowCount = 0 Then
            Exit Sub
        End If

        Dim strCode As String
        ' The code comes from the active row's Tag, which subDispGenryo stores on the upper row of
        ' each slot.
        strCode = spZairyoList.ActiveSheet.ActiveRow.Tag

        Dim genryo As clsGenryo
        For Each genryo In objHaigoCalc.objGenryoArray
            If genryo.strGenryoCode = strCode Then
                Dim strNewline As String
                strNewline = "[" + genryo.strGenryoCode + "] " + genryo.strGenryoName
                If objForm.funcQuestionBox(strNewline + "を本当に削除しますか？") = MsgBoxResult.Ok Then
                    ' Exit Sub follows the removal directly, so the For Each does not continue
                    ' over the changed collection. Old results are cleared because they no longer
                    ' match the materials, and the list is redrawn to close the gap.
                    objHaigoCalc.objGenryoArray.Remove(genryo)
                    subHaigoClear()
                    subDispGenryoList()
                    flgDarty = True

                    Exit Sub
                End If
            End If
        Next
    End Sub

    Private Sub cmdSeihin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSeihin.Click
        If flgDarty Then
            If objForm.funcQuestionBox("変更内容されていますが、製品を選択し直しますか？") = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If

        Dim objSeihinForm As frmSeihinList
        objSeihinForm = New frmSeihinList(objSystem)
        objSeihinForm.ShowDialog()

        Dim strSeihinCode As String = objSeihinForm.strSelectSeihinCode

        ' An empty selection (dialog cancelled) changes nothing, not even the dirty flag.
        If strSeihinCode.Length = 0 Then

        Else
            ' Loads the product's standard recipe in place of the current materials and clears
            ' earlier results.
            subDispProduct(objSeihinForm.strSelectSeihinCode)
            ' The stock state stays as it is; once updated, the new product's materials are updated too.
            If objHaigoCalc.intZaiko <> 0 Then
                objHaigoCalc.subZaikoUpdate()
                subDispGenryoList()
            End If
            flgDarty = True
        End If
    End Sub

    Private Sub subDispHaigo()
        ' An empty strCalcDate means there is no calculation result, so the header totals are
        ' blanked. Weights are shown as whole numbers with separators, and cost is prefixed with
        ' "\".
        If objHaigoCalc.strCalcDate.Length > 0 Then
            txtHaigoWeight.Text = objHaigoCalc.dblHaigoWeight.ToString("#,0")
            txtHaigoJituWeight.Text = objHaigoCalc.dblRealWeight.ToString("#,0")
            txtGenryoHiyou.Text = "\" + objHaigoCalc.dblGenryoFee.ToString("#,0")
            txtHaigoDate.Text = objHaigoCalc.strCalcDate
        Else
            txtHaigoWeight.Text = ""
            txtHaigoJituWeight.Text = ""
            txtGenryoHiyou.Text = ""
            txtHaigoDate.Text = ""
        End If

        ' For a new batch, and for a saved one once loaded, the lot, worker and memo the user typed
        ' are not overwritten.
        If intNewHaigo <> 0 Or flgInit = False Then
            '新規の時は変更するとまずいのでOutとする
            Return
        End If
        txtLotno.Text = objHaigoCalc.strLotno
        txtWorker.Text = objHaigoCalc.strWorker
        txtMemo.Text = objHaigoCalc.strMemo
    End Sub

    Private Sub subDispProduct(ByVal strSeihin As String)
        ' With a code, a new clsProduct becomes the batch product; one with an empty name exits
        ' here, leaving the display untouched. With an empty code, as in Load for a saved lot, the
        ' product already in objHaigoCalc is shown without reloading its recipe.
        If strSeihin.Length > 0 Then
            objHaigoCalc.objProduct = New clsProduct(objSystem, objKagakuSeibun, strSeihin)
            If objHaigoCalc.objProduct.strProductName.Length = 0 Then
                Exit Sub
            End If
            objHaigoCalc.strProductCode = strSeihin
            ' Replaces the whole material list with the product's recipe, so materials added by
            ' hand are dropped; results are cleared because they belonged to the old list.
            objHaigoCalc.objGenryoArray = objHaigoCalc.objProduct.funcGetHaigo()

            subHaigoClear()

        End If
        txtProductName.Text = "[" + objHaigoCalc.objProduct.strProductCode + "] " + objHaigoCalc.objProduct.strProductName
        txtProductWeight.Text = objHaigoCalc.objProduct.intProductWeight.ToString("#,0")

        subDispSpec()
        subDispGenryoList()
    End Sub

    Private Sub subHaigoClear()
        ' Clears the results held in objHaigoCalc, then refreshes the header boxes from it.
        objHaigoCalc.subHaigoClear()
        subDispHaigo()

    End Sub

    Private Sub subDispGenryoList()
        Dim intIndex As Integer = 0
        Dim genryo As clsGenryo
        ' Draws materials in list order, with material i in sheet rows 2i and 2i+1, then hides
        ' every remaining slot up to index 19. With 3 materials, rows 0–5 show and rows 6–39 are
        ' hidden.
        For Each genryo In objHaigoCalc.objGenryoArray
            Dim intRow As Integer
            intRow = intIndex * 2

            spZairyoList.ActiveSheet.Rows(intRow).Visible = True
            spZairyoList.ActiveSheet.Rows(intRow + 1).Visible = True
            subDispGenryo(intIndex, genryo)
            intIndex += 1
        Next
        For intIndex = intIndex To 19
            Dim intRow As Integer
            intRow = intIndex * 2
            spZairyoList.ActiveSheet.Rows(intRow).Visible = False
            spZairyoList.ActiveSheet.Rows(intRow + 1).Visible = False

        Next
    End Sub

    Private Sub subDispSpec()
        Dim spSheet As FarPoint.Win.Spread.SheetView
        Dim intIndex As Integer
        Dim objSpecVal As clsProduct.clsSpecValue
        ' Shows each component's target, lower and upper limit with two decimals, and leaves a
        ' limit of 0 or less blank. Row 0 is emptied so an old result is not left beside new
        ' limits.
        spSheet = spSpec1.ActiveSheet
        '成分
        For intIndex = 0 To 7
            objSpecVal = objHaigoCalc.objProduct.objSpecArray(intIndex)
            spSheet.Cells(0, intIndex + 1).Text = ""
            If objSpecVal.dblTarget > 0 Then spSheet.Cells(1, intIndex + 1).Text = objSpecVal.dblTarget.ToString("0.00") Else spSheet.Cells(1, intIndex + 1).Text = ""
            If objSpecVal.dblLower > 0 Then spSheet.Cells(2, intIndex + 1).Text = objSpecVal.dblLower.ToString("0.00") Else spSheet.Cells(2, intIndex + 1).Text = ""
            If objSpecVal.dblUpper > 0 Then spSheet.Cells(3, intIndex + 1).Text = objSpecVal.dblUpper.ToString("0.00") Else spSheet.Cells(3, intIndex + 1).Text = ""
        Next
        spSheet = spSpec2.ActiveSheet
        ' Components 8 up to objKagakuSeibun.len − 1 go to spSpec2 at column index − 7, so
        ' component 8 lands in column 1.
        For intIndex = 8 To objKagakuSeibun.len - 1
            objSpecVal = objHaigoCalc.objProduct.objSpecArray(intIndex)
            spSheet.Cells(0, intIndex - 7).Text = ""
            If objSpecVal.dblTarget > 0 Then spSheet.Cells(1, intIndex - 7).Text = objSpecVal.dblTarget.ToString("0.00") Else spSheet.Cells(1, intIndex - 7).Text = ""
            If objSpecVal.dblLower > 0 Then spSheet.Cells(2, intIndex - 7).Text = objSpecVal.dblLower.ToString("0.00") Else spSheet.Cells(2, intIndex - 7).Text = ""
            If objSpecVal.dblUpper > 0 Then spSheet.Cells(3, intIndex - 7).Text = objSpecVal.dblUpper.ToString("0.00") Else spSheet.Cells(3, intIndex - 7).Text = ""
        Next

    End Sub

    Private Sub subDispHaigoValue()
        Dim spSheet As FarPoint.Win.Spread.SheetView
        Dim intIndex As Integer
        Dim objSeibun As clsHaigoCalc.clsSeibun
        Dim objSpecVal As clsProduct.clsSpecValue
        ' Writes the calculated component values into row 0 of both spec grids; a value of 0 or
        ' less shows blank and is never coloured red.
        spSheet = spSpec1.ActiveSheet
        '成分
        For intIndex = 0 To 7
            objSeibun = objHaigoCalc.objSeibunArray(intIndex)
            objSpecVal = objHaigoCalc.objProduct.objSpecArray(intIndex)
            spSheet.Cells(0, intIndex + 1).ForeColor = Color.Black
            If objSeibun.dblValue > 0 Then
                spSheet.Cells(0, intIndex + 1).Text = objSeibun.dblValue.ToString("0.00")
                ' And binds tighter than Or, so a value turns red when it is below the lower
                ' limit, or when an upper limit is set (> 0) and exceeded. With lower 2.00 and
                ' upper 3.50, both 3.80 and 1.50 turn red and 2.70 stays black; with an upper
                ' limit of 0, only the lower limit is checked.
                If objSeibun.dblValue < objSpecVal.dblLower Or (objSpecVal.dblUpper > 0) And (objSeibun.dblValue > objSpecVal.dblUpper) Then
                    spSheet.Cells(0, intIndex + 1).ForeColor = Color.Red
                End If
            Else
                spSheet.Cells(0, intIndex + 1).Text = ""
            End If
        Next
        spSheet = spSpec2.ActiveSheet
        For intIndex = 8 To objKagakuSeibun.len - 1
            objSeibun = objHaigoCalc.objSeibunArray(intIndex)
            objSpecVal = objHaigoCalc.objProduct.objSpecArray(intIndex)
            spSheet.Cells(0, intIndex - 7).ForeColor = Color.Black
            If objSeibun.dblValue > 0 Then
                spSheet.Cells(0, intIndex - 7).Text = objSeibun.dblValue.ToString("0.00")
                If objSeibun.dblValue < objSpecVal.dblLower Or (objSpecVal.dblUpper > 0) And (objSeibun.dblValue > objSpecVal.dblUpper) Then
                    spSheet.Cells(0, intIndex - 7).ForeColor = Color.Red
                End If
            Else
                spSheet.Cells(0, intIndex - 7).Text = ""
            End If
        Next
    End Sub

    '原料表示
    Private Sub subDispGenryo(ByVal intRow As Integer, ByVal objGenryo As clsGenryo)
        Dim intCol As Integer
        Dim intNewRow As Integer
        ' Material slot intRow starts at sheet row 2×intRow; only that upper row gets the name and
        ' the other spanned values.
        intNewRow = intRow * 2
        With spZairyoList.ActiveSheet
            Dim strLine1 As String
            strLine1 = "[" + objGenryo.strGenryoCode + "] " + objGenryo.strGenryoName
            ' The code stored here is what cmdDel uses to find the material.
            .Rows(intNewRow).Tag = objGenryo.strGenryoCode
            .Cells(intNewRow, 0).Text = strLine1

            '配合重量、実重量,
            If intNewHaigo <> 0 Then
                .Cells(intNewRow, 1).Value = False
                '初回は値入れさせない
                .Cells(intNewRow, 2).Value = objGenryo.dblHaigoWeight
                .Cells(intNewRow, 3).Value = objGenryo.dblRealWeight

            Else
                If objGenryo.intUse <> 0 Then
                    .Cells(intNewRow, 1).Value = True
                Else
                    .Cells(intNewRow, 1).Value = False
                End If
                .Cells(intNewRow, 1).Locked = True

                .Cells(intNewRow, 2).Value = objGenryo.dblHaigoWeight
                .Cells(intNewRow, 3).Value = objGenryo.dblRealWeight
            End If

            .Cells(intNewRow, 4).Value = objGenryo.intZaikoWeight
            ' Yield is written as text, and price is prefixed with "\" and shown with one decimal.
            .Cells(intNewRow, 5).Text = objGenryo.dblBudomari
            .Cells(intNewRow, 6).Text = "\" + objGenryo.dblTanka.ToString("#,0.0")

            For intCol = 0 To 6
                ' Columns 1, 2 and 4–6 are unlocked with a white background, letting the user edit
                ' use, blend weight, stock, yield and price; columns 0 and 3 are not unlocked
                ' here.
                If intCol = 1 Or intCol = 2 Or intCol >= 4 Then
                    .Cells(intNewRow, intCol).Locked = False
                    .Cells(intNewRow, intCol).BackColor = Color.White
                End If
            Next
            '成分
            intCol = 7
            Dim intIndex As Integer = 0
            Dim intRowSeibun As Integer = intNewRow
            Dim objSeibun As clsGenryo.clsSeibun
            ' Components 0–7 go in the upper row from column 7. At index 8 the loop moves to the
            ' lower row and restarts at column 7, so component 10 lands in the lower row at column
            ' 9. Values of 0 or less show blank.
            For Each objSeibun In objGenryo.objSeibunArray
                If intIndex = 8 Then
                    intRowSeibun = intRowSeibun + 1
                    intCol = 7
                End If
                If objSeibun.dblValue > 0 Then
                    .Cells(intRowSeibun, intCol).Value = objSeibun.dblValue
                Else
                    .Cells(intRowSeibun, intCol).Text = ""
                End If

                intIndex += 1
                intCol += 1
            Next

        End With
    End Sub

    Private Sub cmdCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalc.Click
        Dim flgResult As Boolean
        ' A calculation needs a product and at least one material; otherwise the click does
        ' nothing.
        If objHaigoCalc.strProductCode = "" Then
            Exit Sub
        End If
        If objHaigoCalc.objGenryoArray.Count = 0 Then
            Exit Sub
        End If

        'UIから情報の読み取り
        If funcUpdateGenryo(False) = False Then
            Exit Sub
        End If

        '配合計算
        flgResult = objHaigoCalc.funcLPCalc()
        If flgResult = False Then
            objForm.funcCautionBox("配合計算できません、原料を変更してください")
        Else
            '計算日付セット
            objHaigoCalc.strCalcDate = Format(Now(), "yyyy/MM/dd HH:mm:ss")

            '結果表示
            subDispHaigo()

            Dim intIndex As Integer = 0
            Dim genryo As clsGenryo
            ' Only the two weight columns of each slot are refreshed instead of redrawing the
            ' whole list.
            For Each genryo In objHaigoCalc.objGenryoArray
                subDispResultGenryo(intIndex, genryo)
                intIndex += 1
            Next

            subDispHaigoValue()

            flgDarty = True
        End If

    End Sub

    ''' <summary>
    ''' Copies each slot back into its clsGenryo in list order, reading material i from sheet row
    ''' 2i. With flgSave False it returns False at the first row with zero stock, yield or price.
    ''' With flgSave True those checks are skipped, so it always returns True.
    ''' </summary>
    Private Function funcUpdateGenryo(ByVal flgSave As Boolean) As Boolean
        Dim strErrMsg As String = ""
        With spZairyoList.ActiveSheet
            Dim intIndex As Integer = 0
            Dim genryo As clsGenryo
            For Each genryo In objHaigoCalc.objGenryoArray
                Dim intRow As Integer

                intRow = intIndex * 2
                '配合重量、実重量
                If .Cells(intRow, 1).Value = True Then
                    genryo.intUse = 1
                    genryo.dblHaigoWeight = .Cells(intRow, 2).Value
                Else
                    genryo.intUse = 0
                    genryo.dblHaigoWeight = 0
                End If
                ' A blank cell counts as 0, which fails the calculation-mode check below.
                If .Cells(intRow, 4).Text.Length > 0 Then
                    genryo.intZaikoWeight = .Cells(intRow, 4).Value
                Else
                    genryo.intZaikoWeight = 0
                End If
                If genryo.intZaikoWeight = 0 And flgSave = False Then
                    strErrMsg = (intIndex + 1).ToString + "行目の在庫量をセットしてください"
                    objForm.funcErrorBox(strErrMsg)
                    Return False
                End If
                If .Cells(intRow, 5).Text.Length > 0 Then
                    genryo.dblBudomari = .Cells(intRow, 5).Value
                Else
                    genryo.dblBudomari = 0
                End If
                If genryo.dblBudomari = 0 And flgSave = False Then
                    strErrMsg = (intIndex + 1).ToString + "行目の歩留をセットしてください"
                    objForm.funcErrorBox(strErrMsg)
                    Return False
                End If
                If .Cells(intRow, 6).Text.Length > 0 Then
                    genryo.dblTanka = .Cells(intRow, 6).Value
                Else
                    genryo.dblTanka = 0
                End If
                If genryo.dblTanka = 0 And flgSave = False Then
                    strErrMsg = (intIndex + 1).ToString + "行目の単価をセットしてください"
                    objForm.funcErrorBox(strErrMsg)
                    Return False
                End If
                ' Saving keeps the weights from the grid, whether calculated or typed; calculating
                ' resets real weight to 0 before funcLPCalc runs.
                If flgSave Then
                    genryo.dblHaigoWeight = .Cells(intRow, 2).Value
                    genryo.dblRealWeight = .Cells(intRow, 3).Value
                Else
                    genryo.dblRealWeight = 0
                End If
                intIndex += 1
            Next
        End With

        Return True
    End Function

    '配合計算結果の原料情報のみを表示
    Private Sub subDispResultGenryo(ByVal intRow As Integer, ByVal objGenryo As clsGenryo)
        Dim intNewRow As Integer

        intNewRow = intRow * 2
        With spZairyoList.ActiveSheet
            .Cells(intNewRow, 2).Value = objGenryo.dblHaigoWeight
            .Cells(intNewRow, 3).Value = objGenryo.dblRealWeight
        End With
    End Sub


    Private Sub spZairyoList_Change(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles spZairyoList.Change
        ' Any change after loading marks the form dirty, but only an edit to column 2 (blend
        ' weight) recalculates.
        If flgInit = False Then
            flgDarty = True
        End If
        If e.Column <> 2 Then Return


        Dim strText As String = spZairyoList.ActiveSheet.Cells(e.Row, e.Column).Text
        Dim dblWeight As Double = 0

        If strText.Length > 0 Then
            ' A blank cell counts as a weight of 0.
            dblWeight = CDbl(strText)
        End If

        Dim intIndex As Integer
        ' "/" is floating-point division, rounded on assignment to Integer; for a slot's upper row
        ' such as 6, this gives material index 3.
        intIndex = e.Row / 2
        Dim objGenryo As clsGenryo
        objGenryo = objHaigoCalc.objGenryoArray(intIndex)
        objGenryo.dblHaigoWeight = dblWeight
        ' Real weight is blend weight × yield % rounded half up to a whole number: 123 at 97.5 %
        ' gives 119.925 + 0.5 = 120.425, so 120. Fee is blend weight × unit price.
        objGenryo.dblRealWeight = Int(dblWeight * objGenryo.dblBudomari * 0.01 + 0.5)
        objGenryo.dblFee = objGenryo.dblHaigoWeight * objGenryo.dblTanka
        subDispResultGenryo(intIndex, objGenryo)

        ' Batch totals are recomputed before the averages, then the spec result rows and the
        ' header boxes are refreshed from objHaigoCalc.
        objHaigoCalc.subCalcSumWeight()
        objHaigoCalc.subCalcAverage()

        subDispHaigoValue()

        subDispHaigo()

    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' A failed check leaves the form open and writes nothing; otherwise the grid is read in
        ' save mode, written and the form closes.
        If funcSaveCheck() = False Then
            Exit Sub
        End If
        funcUpdateGenryo(True)

        subSave()
        Me.Close()
    End Sub

    '保存時のデータチェック
    Private Function funcSaveCheck() As Boolean
        Dim strErrMsg As String = ""
        Dim strHaigoCount As String = ""

        ' Lot number and worker are both required, in that order.
        If txtLotno.TextLength = 0 Then '入力されていない場合、エラー
            strErrMsg = "ロットNoが未入力です"
            objForm.funcErrorBox(strErrMsg)

            Return False
        End If

        ' Only a new batch checks for a duplicate lot, because an existing lot's number is
        ' read-only and its rows are replaced on save. Single quotes are doubled for the SQL
        ' literal.
        If intNewHaigo <> 0 Then
            'チェック用のロットNo
            Dim strNewLotNo As String
            strNewLotNo = Trim(txtLotno.Text)

            strHaigoCount = objDb.DLookup("COUNT(*)", "T配合計算", "ロット番号='" + Replace(strNewLotNo, "'", "''") + "'")
            If strHaigoCount <> "0" Then
                strErrMsg = "指定されたロットNoは既に登録されています"
                objForm.funcErrorBox(strErrMsg)
                Return False
            End If

        End If

        ' The lot is copied before the worker check, so a missing worker still leaves the trimmed
        ' lot number in objHaigoCalc.
        objHaigoCalc.strLotno = Trim(txtLotno.Text)
        objHaigoCalc.strWorker = Trim(txtWorker.Text)
        If objHaigoCalc.strWorker.Length = 0 Then
            strErrMsg = "作業者名が未入力です"
            objForm.funcErrorBox(strErrMsg)

            Return False
        End If

        ' The header values saved are taken from the text boxes, and a blank box becomes 0.
        objHaigoCalc.strCalcDate = txtHaigoDate.Text

        If txtHaigoWeight.TextLength > 0 Then
            objHaigoCalc.dblHaigoWeight = CDbl(txtHaigoWeight.Text)
        Else
            objHaigoCalc.dblHaigoWeight = 0
        End If

        If txtHaigoJituWeight.TextLength > 0 Then
            objHaigoCalc.dblRealWeight = CDbl(txtHaigoJituWeight.Text)
        Else
            objHaigoCalc.dblRealWeight = 0
        End If
        If txtGenryoHiyou.TextLength > 0 Then
            objHaigoCalc.dblGenryoFee = CDbl(txtGenryoHiyou.Text)
        Else
            objHaigoCalc.dblGenryoFee = 0
        End If

        objHaigoCalc.strMemo = Trim(txtMemo.Text)

        Return True
    End Function
    '登録
    Private Sub subSave()
        Dim rst As DataTable
        Dim nrw As DataRow

        ' The current time as text becomes the update time; the creation time is also this value
        ' unless the loaded lot already has strCreateDate.
        Dim strDate As String = Now()

        Dim strCreateDate As String
        strCreateDate = strDate

        If objHaigoCalc.strCreateDate.Length > 0 Then
            strCreateDate = objHaigoCalc.strCreateDate
        End If
        Dim strSql As String

        Dim intIndex As Integer

        Dim strLotSql As String = Replace(objHaigoCalc.strLotno, "'", "''")

        'T配合計算
        strSql = "DELETE FROM T配合計算 WHERE ロット番号='" + strLotSql + "'"
        objDb.executeSqlCommand(strSql)

        strSql = "DELETE FROM T配合計算詳細 WHERE ロット番号='" + strLotSql + "'"
        objDb.executeSqlCommand(strSql)

        strSql = "SELECT * FROM T配合計算 WHERE ロット番号='" + strLotSql + "'"
        rst = objDb.getRecordset(strSql)

        nrw = rst.NewRow

        nrw("ロット番号") = objHaigoCalc.strLotno
        nrw("製品コード") = objHaigoCalc.strProductCode

        nrw("実配合重量") = objHaigoCalc.dblRealWeight
        nrw("配合重量") = objHaigoCalc.dblHaigoWeight
        nrw("原料費") = objHaigoCalc.dblGenryoFee
        nrw("配合者") = objHaigoCalc.strWorker
        nrw("計算日時") = objHaigoCalc.strCalcDate
        nrw("備考") = objHaigoCalc.strMemo
        nrw("登録日時") = strCreateDate
        nrw("更新日付") = strDate
        nrw("在庫更新済") = objHaigoCalc.intZaiko
        ' Components map to columns 化学成分1, 化学成分2 and so on by 1-based index; only values above 0
        ' are set, and the rest stay unset in the new row.
        For intIndex = 0 To objHaigoCalc.objSeibunArray.Count - 1
            Dim seibun As clsHaigoCalc.clsSeibun
            seibun = objHaigoCalc.objSeibunArray(intIndex)
            If seibun.dblValue > 0 Then
                Dim strKey As String
                strKey = "化学成分" + (intIndex + 1).ToString
                nrw(strKey) = seibun.dblValue
            End If
        Next

        rst.Rows.Add(nrw)
        objDb.updateRecordset(rst)


        '-----
        'T配合計算詳細
        Dim intNo As Integer = 0
        strSql = "SELECT * FROM T配合計算詳細 WHERE ロット番号='" + strLotSql + "'"
        rst = objDb.getRecordset(strSql)
        ' Detail rows are numbered 行番号 from 1 in list order, and 配合記号 gets "*" only for materials
        ' marked as used.
        For Each genryo As clsGenryo In objHaigoCalc.objGenryoArray
            intNo += 1
            nrw = rst.NewRow
            nrw("ロット番号") = objHaigoCalc.strLotno
            nrw("材料コード") = genryo.strGenryoCode
            nrw("行番号") = intNo
            nrw("配合数") = genryo.dblHaigoWeight
            nrw("実際数") = genryo.dblRealWeight
            nrw("単価") = genryo.dblTanka
            nrw("歩留") = genryo.dblBudomari
            nrw("保存時在庫数") = genryo.intZaikoWeight
            nrw("在庫重量") = genryo.intZaikoWeightOrg
            nrw("使用重量") = genryo.intUsedWeight

            If genryo.intUse <> 0 Then
                nrw("配合記号") = "*"
            End If

            nrw("登録日時") = strCreateDate
            nrw("更新日付") = strDate

            For intIndex = 0 To genryo.objSeibunArray.Count - 1
                Dim seibun As clsGenryo.clsSeibun
                seibun = genryo.objSeibunArray(intIndex)
                If seibun.dblValue > 0 Then
                    Dim strKey As String
                    strKey = "化学成分" + (intIndex + 1).ToString
                    nrw(strKey) = seibun.dblValue
                End If
            Next

            rst.Rows.Add(nrw)

        Next
        objDb.updateRecordset(rst)


    End Sub

    Private Sub txtWorker_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWorker.TextChanged
        ' Text set while loading is not counted as an edit.
        If flgInit Then Return

        flgDarty = True
    End Sub

    Private Sub txtMemo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMemo.TextChanged
        ' Text set while loading is not counted as an edit.
        If flgInit Then Return

        flgDarty = True

    End Sub

    Private Sub cmdZaiko_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZaiko.Click
        subZaikoUpdate()
    End Sub

    '在庫更新、在庫戻す制御
    Private Sub subZaikoUpdate()
        ' With no materials nothing happens. The button caption holds the state: "在庫更新" runs the
        ' stock update and sets intZaiko to 1, anything else runs the reversal and sets it to 0.
        ' The caption flips each time, and the material list is redrawn.
        If objHaigoCalc.objGenryoArray.Count = 0 Then
            Exit Sub
        End If
        If cmdZaiko.Text = "在庫更新" Then
            cmdZaiko.Text = "在庫戻す"
            objHaigoCalc.subZaikoUpdate()
            objHaigoCalc.intZaiko = 1

        Else
            cmdZaiko.Text = "在庫更新"

            objHaigoCalc.subZaikoReverse()
            objHaigoCalc.intZaiko = 0
        End If
        flgDarty = True
        subDispGenryoList()
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Dim rpt As rptHaigoList
        Dim pd As System.Drawing.Printing.PrintDocument
        ' Printing needs a calculation result; otherwise the click does nothing.
        If objHaigoCalc.strCalcDate.Length = 0 Then
            Return
        End If
        rpt = New rptHaigoList(objHaigoCalc)
        pd = New System.Drawing.Printing.PrintDocument()

        ' Prints to the default printer, whose name is read from a new PrintDocument, on A4
        ' landscape; Run(False) builds the report before Document.Print sends it.
        rpt.Document.Printer.PrinterName = pd.PrinterSettings.PrinterName
        rpt.Document.Printer.PaperKind = System.Drawing.Printing.PaperKind.A4
        rpt.Document.Printer.Landscape = True
        rpt.Run(False)

        rpt.Document.Print()

    End Sub
End Class
