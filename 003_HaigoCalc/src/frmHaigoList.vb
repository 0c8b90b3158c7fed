' Lists blend calculation records and is the hub for the screens that edit them. Load initializes
' the system, builds a one-row condition grid and a result grid, then runs a search. subQuery
' turns the condition row into a WHERE fragment, and subSpListData fetches up to CONST_MAX_LIST
' rows and writes them tab-delimited into the result grid, storing each row's lot number in the
' row Tag. Every record button reads that Tag from the active row. Most child screens open
' modeless while this form hides, and subFormClosed shows it again, re-runs the search and
' restores the cell saved in intActiveRow/intActiveCol.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports RALNONO.Common.SpreadParts

Public Class frmHaigoList

    '=========================================================================
    '　定　数　定　義
    '=========================================================================
    Const CONST_MAX_LIST As Integer = 500

    '=========================================================================
    '　変　数　定　義
    '=========================================================================
    Private objSystem As New RALNONO.Common.Sys.clsSystem
    ''' <summary>
    ''' Log, database and form helpers are only taken from objSystem in Load, so they stay Nothing
    ''' until Load has finished.
    ''' </summary>
    Private objLog As RALNONO.Common.Sys.clsLog
    Private objDb As RALNONO.Common.Sys.clsDb
    Private objForm As RALNONO.Common.Sys.clsForm

    ''' <summary>
    ''' Wrapper for the result grid; its columns must match the field order that subSpListData
    ''' writes.
    ''' </summary>
    Private objSpList As RALNONO.Common.SpreadParts.clsSpreadControl
    ''' <summary>
    ''' Wrapper for the search condition grid; subQuery reads its row 0 only.
    ''' </summary>
    Private objSpCond As RALNONO.Common.SpreadParts.clsSpreadControl

    ''' <summary>
    ''' The Activated event fires again each time this form regains focus, such as after Me.Show in
    ''' subFormClosed; this flag limits the license check and title suffix to the first activation.
    ''' </summary>
    Private flgOpening As Boolean = False
    ''' <summary>
    ''' Active cell saved before a child screen opens and restored after the list is reloaded; a row
    ''' of -1 means nothing is restored.
    ''' </summary>
    Private intActiveRow As Integer = 0
    Private intActiveCol As Integer = 0


    '=========================================================================
    '処理名　：フォームロード
    '関　数　：frmHaigoList_Load
    '引　数　：sender：呼び出し元, e : イベント
    '戻り値　：なし
    '処理説明：
    '   　　　：
    '=========================================================================
    Private Sub frmHaigoList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' On failed initialization, End stops the whole process at once, so no later Load step
        ' runs.
        If basMain.funcSystemInitialize(objSystem, "") = False Then
            End
        End If
        objLog = objSystem.log
        objDb = objSystem.db
        ' objForm must exist before subInitForm, because subQuery calls its mouse pointer method.
        objForm = New RALNONO.Common.Sys.clsForm(objSystem, Me)
        objForm.subResizeForm(Panel2)
        Call subInitForm()

    End Sub

    Private Sub frmHaigoList_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If flgOpening = True Then Exit Sub
        flgOpening = True
        ' A failed license check only switches the shared system object into demo mode; the form
        ' still opens.
        Dim objLicense As New clsLicense(objSystem)
        If objLicense.funcValidate() = False Then
            objSystem.flgDemo = True
        End If
        If objSystem.flgDemo = True Then
            ' Appending once is safe only because flgOpening blocks later runs; otherwise the
            ' suffix would repeat on every activation.
            Me.Text = Me.Text & " (試用版)"
        End If
    End Sub

    '=========================================================================
    '処理名　：閉じるボタン押下処理
    '関　数　：cmdClose_Click
    '引　数　：sender：呼び出し元, e : イベント
    '戻り値　：なし
    '処理説明：
    '   　　　：
    '=========================================================================
    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click

        ' Only an OK answer terminates; any other answer keeps the application open.
        If objForm.funcMsgBox("本当にシステムを終了しますか？") = MsgBoxResult.Ok Then
            Call basMain.subSystemTermination(objSystem)
        End If
    End Sub


    '=========================================================================
    '処理名　：初期処理
    '関　数　：subInitForm
    '引　数　：
    '戻り値　：なし
    '処理説明：
    '   　　　：
    '=========================================================================
    Private Sub subInitForm()
        '----------------------------------------------
        '   条件スプレッドのキー設定
        '----------------------------------------------
        subInitSpCond()
        ' Both grids must be built before subQuery, which reads spCondition cells and fills
        ' spList.
        subInitSpList()

        Call subQuery()
    End Sub


    '=========================================================================
    '処理名　：初期処理
    '関　数　：subInitSpCond
    '引　数　：
    '戻り値　：なし
    '処理説明：
    '   　　　：
    '=========================================================================
    Private Sub subInitSpCond()
        ' The condition grid gets three columns in a fixed order: date (index 0), lot number
        ' (index 1), product combo (index 2); subQuery reads them by those indexes.
        objSpCond = New RALNONO.Common.SpreadParts.clsSpreadControl

        With objSpCond
            Dim objCol As RALNONO.Common.SpreadParts.clsSpreadColumn
            Dim arlData As ArrayList
            Dim strSql As String
            '------------------------------------------------------------
            '   ヘッダー
            '------------------------------------------------------------
            objCol = New RALNONO.Common.SpreadParts.clsSpreadColumn(clsSpreadColumn.cellType.typeDateTime, "配合計算日", "", False, 18, clsSpreadColumn.cellAliment.AlimentCenter)
            objCol.subSetDateFormat("yyyy/MM/dd")
            .subSetColumn(objCol)

            objCol = New RALNONO.Common.SpreadParts.clsSpreadColumn(clsSpreadColumn.cellType.typeText, "ロットNo", "", False, 16, clsSpreadColumn.cellAliment.AlimentLeft)
            ' The lot text is limited to 15 characters.
            objCol.subSetTextPropaty(15, False, "")
            .subSetColumn(objCol)

            objCol = New RALNONO.Common.SpreadParts.clsSpreadColumn(clsSpreadColumn.cellType.typeComboBox, "製品", "", False, 25, clsSpreadColumn.cellAliment.AlimentLeft)
            ' Combo items come from the product master, with code and name aliased as the two
            ' combo columns, sorted by code.
            strSql = "SELECT [製品コード] AS [ｺｰﾄﾞ], [製品名] AS [名称] FROM [M製品] ORDER BY [製品コード]"
            arlData = objSystem.db.funcGetCombData(strSql)
            objCol.subSetCombPropaty(arlData, 200, 20)
            .subSetColumn(objCol)


            ' This grid is only ever read at row 0, which subQuery and cmdClear use.
            .subSetPropaty(1, 1, 10, False)

            '------------------------------------------------------------
            '   内容の表示
            '------------------------------------------------------------
            .subMakeSpread(spCondition)

            '------------------------------------------------------------
            '   スプレッドへのデリゲート設定
            '------------------------------------------------------------
            .subSetSpread(Me)
            ' Selection mode and auto sort are set after the grid is built and bound to this form.
            .subSetSelectction(0)
            .subSetAutoSort(True)
        End With

    End Sub

    '=========================================================================
    '処理名　：初期処理
    '関　数　：subInitSpList
    '引　数　：
    '戻り値　：なし
    '処理説明：
    '   　　　：
    '=========================================================================
    Private Sub subInitSpList()
        ' Column order matters: subSpListData writes eight tab-separated fields in this order,
        ' spList_Change treats index 0 as the stock checkbox, and cmdHosei tests index 6 for an
        ' analysis date.
        objSpList = New RALNONO.Common.SpreadParts.clsSpreadControl

        With objSpList
            Dim objCol As RALNONO.Common.SpreadParts.clsSpreadColumn
            '------------------------------------------------------------
            '   ヘッダー
            '------------------------------------------------------------
            objCol = New RALNONO.Common.SpreadParts.clsSpreadColumn(clsSpreadColumn.cellType.typeCheckBox, "在庫反映", "", False, 7, clsSpreadColumn.cellAliment.AlimentCenter)
            .subSetColumn(objCol)

            objCol = New RALNONO.Common.SpreadParts.clsSpreadColumn(clsSpreadColumn.cellType.typeText, "配合計算日時", "", True, 14, clsSpreadColumn.cellAliment.AlimentCenter)
            .subSetColumn(objCol)

            objCol = New RALNONO.Common.SpreadParts.clsSpreadColumn(clsSpreadColumn.cellType.typeText, "ロットNo", "", True, 15, clsSpreadColumn.cellAliment.AlimentLeft)
            .subSetColumn(objCol)

            objCol = New RALNONO.Common.SpreadParts.clsSpreadColumn(clsSpreadColumn.cellType.typeText, "製品名", "", True, 32, clsSpreadColumn.cellAliment.AlimentLeft)
            .subSetColumn(objCol)

            objCol = New RALNONO.Common.SpreadParts.clsSpreadColumn(clsSpreadColumn.cellType.typeNumber, "生産重量", "", True, 8, clsSpreadColumn.cellAliment.AlimentRight)
            .subSetColumn(objCol)

            objCol = New RALNONO.Common.SpreadParts.clsSpreadColumn(clsSpreadColumn.cellType.typeNumber, "配合重量", "", True, 8, clsSpreadColumn.cellAliment.AlimentRight)
            .subSetColumn(objCol)

            objCol = New RALNONO.Common.SpreadParts.clsSpreadColumn(clsSpreadColumn.cellType.typeText, "分析値登録", "", True, 14, clsSpreadColumn.cellAliment.AlimentCenter)
            .subSetColumn(objCol)

            objCol = New RALNONO.Common.SpreadParts.clsSpreadColumn(clsSpreadColumn.cellType.typeText, "補正計算日時", "", True, 14, clsSpreadColumn.cellAliment.AlimentCenter)
            .subSetColumn(objCol)

            ' CONST_MAX_LIST is also the TOP limit in subSpListData, so the query never returns
            ' more rows than this value.
            .subSetPropaty(25, CONST_MAX_LIST, 10, False)

            '------------------------------------------------------------
            '   内容の表示
            '------------------------------------------------------------
            .subMakeSpread(spList)

            '------------------------------------------------------------
            '   スプレッドへのデリゲート設定
            '------------------------------------------------------------
            .subSetSpread(Me)
            .subSetSelectction(0)
            .subSetAutoSort(True)
        End With

    End Sub


    '=========================================================================
    '処理名　：検索処理
    '関　数　：subQuery
    '引　数　：なし
    '戻り値　：なし
    '処理説明：
    '   　　　：
    '=========================================================================
    Private Sub subQuery()
        '-----------------------------------------------------------
        '   検索条件作成
        '-----------------------------------------------------------
        Dim strWhere As String = ""
        ' Each condition adds " AND " only when strWhere already holds a clause, so any mix of
        ' empty and filled cells gives valid SQL.
        With spCondition.ActiveSheet
            If .Cells(0, 0).Text.Length > 0 Then
                If strWhere.Length > 0 Then
                    strWhere = strWhere & " AND "
                End If
                ' Filters to one whole day using #...# date literals; for a date d the clause
                ' becomes [登録日時]>=#d 0:0:0# AND [登録日時]<=#d 23:59:59#. The date text is inserted
                ' without quote escaping.
                strWhere = strWhere & "[登録日時]>=#" & .Cells(0, 0).Text & " 0:0:0# AND [登録日時]<=#" & .Cells(0, 0).Text & " 23:59:59#"
            End If

            If .Cells(0, 1).Text.Length > 0 Then
                If strWhere.Length > 0 Then
                    strWhere = strWhere & " AND "
                End If
                Dim strNo As String = .Cells(0, 1).Text
                ' The user types * as a wildcard, which becomes the SQL % sign, so "A*" gives LIKE
                ' 'A%'; text without * is an exact match. Apostrophes are doubled.
                strNo = strNo.Replace("*", "%")
                strWhere = strWhere & "ロット番号 LIKE '" & Replace(strNo, "'", "''") & "'"
            End If

            If .Cells(0, 2).Text.Length > 0 Then
                If strWhere.Length > 0 Then
                    strWhere = strWhere & " AND "
                End If
                ' Matches the product name exactly as shown in the combo text, with apostrophes
                ' doubled.
                strWhere = strWhere & "[製品名]='" & Replace(.Cells(0, 2).Text, "'", "''") & "'"
            End If
        End With

        ' The wait cursor is shown only while the grid is filled.
        objForm.subSetMousePointer(1)
        subSpListData(strWhere)
        objForm.subSetMousePointer(0)
        ' Sorting is cleared after each reload so rows show in the order the query returned.
        objSpList.subSortClear()
    End Sub

    '=========================================================================
    '処理名　：スプレッドへの表示処理
    '関　数　：subSpListData
    '引　数　：
    '戻り値　：なし
    '処理説明：
    '   　　　：
    '=========================================================================
    Private Sub subSpListData(ByVal strWhere As String)
        '-----------------------------------------------------------------
        '   クエリー発行
        '-----------------------------------------------------------------
        Dim strSql As String = "SELECT TOP " & CONST_MAX_LIST & " * FROM [Q配合計算一覧画面]"

        If strWhere.Length > 0 Then
            strSql = strSql & " WHERE " & strWhere
        End If
        ' A Nothing result empties the grid rather than leaving the previous rows.
        Dim dtData As DataTable = objDb.getRecordset(strSql)

        If dtData Is Nothing Then
            objSpList.subSetRows(0)
        Else
            ' Layout is suspended while up to CONST_MAX_LIST rows are written and resumed after
            ' the loop.
            spList.SuspendLayout()
            Dim intRow As Integer = 0
            For Each drwRow As DataRow In dtData.Rows
                Dim strBuff As String = ""
                Dim strData As String = ""
                '------------------------------------------
                '   在庫反映
                '------------------------------------------
                strData = objDb.Nz(drwRow.Item("在庫反映"), "0")
                ' "0" is the fallback; any other stored value shows as checked, so 1 and -1 both
                ' display as True.
                If strData = "0" Then strBuff = strBuff & "False" & vbTab Else strBuff = strBuff & "True" & vbTab

                '------------------------------------------
                '   配合計算日時
                '------------------------------------------
                strData = objDb.Nz(drwRow.Item("登録日時"), "")
                ' Date text is re-parsed by CDate and cut to minutes; an empty value leaves the
                ' cell blank.
                If strData.Length > 0 Then strData = Format(CDate(strData), "yyyy/MM/dd HH:mm")
                strBuff = strBuff & strData & vbTab

                '------------------------------------------
                '   ロット番号
                '------------------------------------------
                strBuff = strBuff & objDb.Nz(drwRow.Item("ロット番号"), "") & vbTab

                '------------------------------------------
                '   製品名
                '------------------------------------------
                strData = "[" & objDb.Nz(drwRow.Item("製品コード"), "") & "] " & objDb.Nz(drwRow.Item("製品名"), "")
                strBuff = strBuff & strData & vbTab

                '------------------------------------------
                '   生産重量
                '------------------------------------------
                strBuff = strBuff & objDb.Nz(drwRow.Item("生産重量"), "") & vbTab

                '------------------------------------------
                '   配合重量
                '------------------------------------------
                strBuff = strBuff & objDb.Nz(drwRow.Item("配合重量"), "") & vbTab

                '------------------------------------------
                '   分析値登録日時
                '------------------------------------------
                strData = objDb.Nz(drwRow.Item("分析登録日時"), "")
                ' This column stays blank when no analysis date exists; cmdHosei relies on that
                ' blank to block correction.
                If strData.Length > 0 Then strData = Format(CDate(strData), "yyyy/MM/dd HH:mm")
                strBuff = strBuff & strData & vbTab

                '------------------------------------------
                '   補正計算日時
                '------------------------------------------
                strData = objDb.Nz(drwRow.Item("補正計算日時"), "")
                If strData.Length > 0 Then strData = Format(CDate(strData), "yyyy/MM/dd HH:mm")
                strBuff = strBuff & strData & vbTab

                ' The buffer is passed as one tab-delimited string, split across columns in the
                ' order the columns were defined.
                objSpList.subSetRowData(intRow, strBuff)
                '-------------------------------------
                '   Tagにキー設定
                '-------------------------------------
                spList.ActiveSheet.Rows(intRow).Tag = objDb.Nz(drwRow.Item("ロット番号"), "")
                intRow = intRow + 1
            Next

            ' No rows returned means the grid is explicitly reset to zero rows.
            If intRow = 0 Then
                objSpList.subSetRows(0)
            End If
            spList.ResumeLayout()
        End If
    End Sub


    '=========================================================================
    '処理名　：クリアボタン押下時のイベント処理
    '関　数　：cmdClear_Click 
    '引　数　：sender : イベント発生元, e : イベントオブジェクト
    '戻り値　：なし
    '処理説明：
    '   　　　：
    '=========================================================================
    Private Sub cmdClear_Click(sender As System.Object, e As System.EventArgs) Handles cmdClear.Click
        ' Clears only the condition row; the list stays until Search is pressed.
        objSpCond.subClearRowData(0)

    End Sub

    Private Sub cmdSearch_Click(sender As System.Object, e As System.EventArgs) Handles cmdSearch.Click
        ' Re-reads all three condition cells and reloads the list.
        Call subQuery()

    End Sub

    Private Sub cmdNew_Click(sender As System.Object, e As System.EventArgs) Handles cmdNew.Click
        ' An empty lot number opens the blend screen for a new record.
        Call subDetailForm("")
    End Sub

    Private Sub cmdDetail_Click(sender As System.Object, e As System.EventArgs) Handles cmdDetail.Click
        ' Guards against reading ActiveRow on an empty grid.
        If objSpList.ocxSpread.RowCount = 0 Then Exit Sub
        Dim strLot As String = objSpList.ocxSpread.ActiveRow.Tag
        Call subDetailForm(strLot)
    End Sub

    Private Sub cmdDel_Click(sender As System.Object, e As System.EventArgs) Handles cmdDel.Click
        If objSpList.ocxSpread.RowCount = 0 Then Exit Sub
        Dim strLot As String = objSpList.ocxSpread.ActiveRow.Tag

        Dim strMg As String = strLot & " を本当に削除しますか？"
        ' Only Cancel aborts; any other answer goes on to delete.
        If objForm.funcQuestionBox(strMg) = MsgBoxResult.Cancel Then
            Exit Sub
        End If

        '-----------------------------------------
        '   配合計算削除
        '-----------------------------------------
        Dim strSql As String = ""
        ' The lot is deleted from the blend header and detail tables, then from the correction
        ' header and detail tables, as four separate commands in this order.
        strSql = "DELETE FROM T配合計算 WHERE ロット番号='" & Replace(strLot, "'", "''") & "'"
        objDb.executeSqlCommand(strSql)

        strSql = "DELETE FROM T配合計算詳細 WHERE ロット番号='" & Replace(strLot, "'", "''") & "'"
        objDb.executeSqlCommand(strSql)
        '-----------------------------------------
        '   補正計算削除
        '-----------------------------------------
        strSql = "DELETE FROM T補正計算 WHERE ロット番号='" & Replace(strLot, "'", "''") & "'"
        objDb.executeSqlCommand(strSql)
        strSql = "DELETE FROM T補正計算詳細 WHERE ロット番号='" & Replace(strLot, "'", "''") & "'"
        objDb.executeSqlCommand(strSql)

        ' Reloads the list so the deleted lot disappears.
        Call subQuery()
    End Sub


    '=========================================================================
    '処理名　：分析値登録ボタン押下時のイベント処理
    '関　数　：cmdBunseki_Click 
    '引　数　：sender : イベント発生元, e : イベントオブジェクト
    '戻り値　：なし
    '処理説明：
    '   　　　：
    '=========================================================================
    Private Sub cmdBunseki_Click(sender As System.Object, e As System.EventArgs) Handles cmdBunseki.Click
        If objSpList.ocxSpread.RowCount = 0 Then Exit Sub
        ' The active cell is saved before the dialog and restored after the reload.
        intActiveRow = spList.ActiveSheet.ActiveCell.Row.Index
        intActiveCol = spList.ActiveSheet.ActiveCell.Column.Index

        Dim strLot As String = objSpList.ocxSpread.ActiveRow.Tag

        ' ShowDialog blocks until the analysis screen closes, so no Closed handler is needed and
        ' subQuery runs afterwards. This local objForm hides the class field of the same name.
        Dim objForm As frmBunseki = New frmBunseki(objSystem, strLot)
        objForm.ShowDialog()

        Call subQuery()

        spList.ActiveSheet.SetActiveCell(intActiveRow, intActiveCol)
    End Sub

    '=========================================================================
    '処理名　：補正計算ボタン押下時のイベント処理
    '関　数　：cmdHosei_Click 
    '引　数　：sender : イベント発生元, e : イベントオブジェクト
    '戻り値　：なし
    '処理説明：
    '   　　　：
    '=========================================================================
    Private Sub cmdHosei_Click(sender As System.Object, e As System.EventArgs) Handles cmdHosei.Click
        If objSpList.ocxSpread.RowCount = 0 Then Exit Sub

        Dim intRow As Integer = spList.ActiveSheet.ActiveRow.Index
        ' Column 6 holds the analysis date written by subSpListData; a blank cell means no
        ' analysis exists, so correction cannot start.
        If spList.ActiveSheet.Cells(intRow, 6).Text.Length = 0 Then
            objForm.funcErrorBox("分析値が未登録です")
            Exit Sub
        End If

        intActiveRow = spList.ActiveSheet.ActiveCell.Row.Index
        intActiveCol = spList.ActiveSheet.ActiveCell.Column.Index

        Dim strLot As String = objSpList.ocxSpread.ActiveRow.Tag

        Dim objHoseiForm As frmHoseiCalc = New frmHoseiCalc(objSystem, strLot)
        ' Modeless: this form hides, and subFormClosed shows it again when the correction screen
        ' closes.
        AddHandler objHoseiForm.Closed, AddressOf subFormClosed
        objHoseiForm.Show()
        Me.Hide()
    End Sub

    '=========================================================================
    '処理名　：配合計算画面を開く
    '関　数　：subDetailForm
    '引　数　：strLot : ロット番号
    '戻り値　：なし
    '処理説明：
    '   　　　：
    '=========================================================================
    Private Sub subDetailForm(ByVal strLot As String)
        ' This runs for cmdNew as well, so with no active cell the row is marked -1 and not restored.
        If spList.ActiveSheet.ActiveCell Is Nothing Then
            intActiveRow = -1
        Else
            intActiveRow = spList.ActiveSheet.ActiveCell.Row.Index
            intActiveCol = spList.ActiveSheet.ActiveCell.Column.Index
        End If

        ' This local objForm hides the class field; subFormClosed handles the return.
        Dim objForm As frmHaigoCalc = New frmHaigoCalc(objSystem, strLot)
        AddHandler objForm.Closed, AddressOf subFormClosed
        objForm.Show()
        Me.Hide()
    End Sub

    '=========================================================================
    '処理名　：原料在庫ボタン押下時のイベント処理
    '関　数　：cmdZaiko_Click
    '引　数　：sender : イベント発生元, e : イベントオブジェクト
    '戻り値　：なし
    '処理説明：
    '   　　　：
    '=========================================================================
    Private Sub cmdZaiko_Click(sender As System.Object, e As System.EventArgs) Handles cmdZaiko.Click
        ' The stock screen opens for the active row's lot and returns through subFormClosed like
        ' the other modeless screens.
        If objSpList.ocxSpread.RowCount = 0 Then Exit Sub
        intActiveRow = spList.ActiveSheet.ActiveCell.Row.Index
        intActiveCol = spList.ActiveSheet.ActiveCell.Column.Index

        Dim strLot As String = objSpList.ocxSpread.ActiveRow.Tag

        Dim objForm As frmZaikoList = New frmZaikoList(objSystem, strLot)
        AddHandler objForm.Closed, AddressOf subFormClosed
        objForm.Show()
        Me.Hide()
    End Sub

    '=========================================================================
    '処理名　：メンテナンスボタン押下時のイベント処理
    '関　数　：cmdMente_Click
    '引　数　：sender : イベント発生元, e : イベントオブジェクト
    '戻り値　：なし
    '処理説明：
    '   　　　：
    '=========================================================================
    Private Sub cmdMente_Click(sender As System.Object, e As System.EventArgs) Handles cmdMente.Click
        ' The menu does not need a selected row, so an empty grid is allowed and -1 skips
        ' restoring the cell.
        If spList.ActiveSheet.ActiveCell Is Nothing Then
            intActiveRow = -1
        Else
            intActiveRow = spList.ActiveSheet.ActiveCell.Row.Index
            intActiveCol = spList.ActiveSheet.ActiveCell.Column.Index
        End If

        Dim objForm As HaigoCalcMente.frmMenu = New HaigoCalcMente.frmMenu(objSystem)
        AddHandler objForm.Closed, AddressOf subFormClosed
        objForm.Show()
        Me.Hide()
    End Sub


    '=========================================================================
    '処理名　：ClosedEvent処理
    '関　数　：subFormClosed
    '引　数　：sender : イベント発生元, e : イベントオブジェクト
    '戻り値　：なし
    '処理説明：
    '   　　　：
    '=========================================================================
    Private Sub subFormClosed(sender As Object, e As EventArgs)
        ' The list is reloaded before the cell is restored, so the saved indexes apply to the
        ' fresh rows; -1 stops after the reload.
        Me.Show()
        Call subQuery()
        If intActiveRow < 0 Then Exit Sub
        spList.ActiveSheet.SetActiveCell(intActiveRow, intActiveCol)
    End Sub

    '=========================================================================
    '処理名　：在庫反映を変更したときの処理
    '関　数　：spList_Change
    '引　数　：sender : イベント発生元, e : イベントオブジェクト
    '戻り値　：なし
    '処理説明：
    '   　　　：
    '=========================================================================
    Private Sub spList_Change(sender As Object, e As FarPoint.Win.Spread.ChangeEventArgs) Handles spList.Change
        ' Only the stock checkbox column writes to the database; other column changes are ignored.
        If e.Column <> 0 Then Exit Sub

        ' If the cell holds a Boolean, CInt gives -1 when checked and 0 when unchecked; the list
        ' shows any value other than "0" as checked.
        Dim intVal As Integer = CInt(spList.ActiveSheet.Cells(e.Row, e.Column).Value)
        Dim strLot As String = spList.ActiveSheet.Rows(e.Row).Tag
        ' Updates the stock flag for the lot in the row Tag, with apostrophes doubled.
        Dim strSql As String = "UPDATE T配合計算 SET 在庫反映=" & intVal & " WHERE ロット番号='" & Replace(strLot, "'", "''") & "'"
        objDb.executeSqlCommand(strSql)
    End Sub

End Class
