' Shows a list of materials with their stock, takes incoming and used quantities per row, and
' writes the new stock and a history record when saved. On load, the form fills the worker list
' and builds the search-condition and result spreads, then runs a first search using the lot
' passed to the constructor. Editing the incoming or used column recomputes the updated-stock
' column and marks the row through its Tag; the save button walks the marked rows and writes each
' one. The shared state is flgDarty plus the row Tags, which are cleared on reload and after
' writing.
Option Explicit On

Imports RALNONO.Common.Sys
Imports RALNONO.Common.SpreadParts
Imports FarPoint.Win.Spread

Public Class frmZaikoList
    ''' <summary>
    ''' Row capacity of the result spread, passed to subSetPropaty in subInitSpList.
    ''' </summary>
    Private Const CONST_MAX_LIST As Integer = 500

    '--------------------------------------------------------------
    'メンバー変数
    '--------------------------------------------------------------
    Private objSystem As clsSystem
    Private objLog As clsLog
    Private objDb As clsDb
    Private objForm As clsForm
    Private objSpList As clsSpreadControl
    Private objSpCond As clsSpreadControl
    ''' <summary>
    ''' Pre-filled into the lot cell of the condition spread. When that cell is non-empty,
    ''' subSpListData reads from the lot query instead of the material table.
    ''' </summary>
    Private strParamLot As String
    ''' <summary>
    ''' Its len sets both how many component columns are built and how many 化学成分N fields are read
    ''' per record, so both stay in step.
    ''' </summary>
    Private objKagakuSeibun As clsKagakuSeibun

    ''' <summary>
    ''' Set by spList_Change when a row gets a non-zero incoming or used value. Only a save that
    ''' reaches the row loop clears it. The close and save buttons both check it.
    ''' </summary>
    Private flgDarty As Boolean
    Private strWorker As String
    ''' <summary>
    ''' Taken once per save, so every row written in the same save shares one timestamp in both the
    ''' material update and the history rows.
    ''' </summary>
    Private dtUpdate As Date

    '--------------------------------------------------------------
    'コンストラクタ
    '--------------------------------------------------------------
    Public Sub New(ByVal _objSystem As clsSystem, ByVal strLot As String)
        InitializeComponent()
        objSystem = _objSystem
        objLog = objSystem.log     'ログクラス
        objDb = objSystem.db       'DBクラス
        strParamLot = strLot
        objKagakuSeibun = New clsKagakuSeibun(objSystem)
    End Sub

    '--------------------------------------------------------------
    'ロード時の処理
    '--------------------------------------------------------------
    Private Sub frmZaikoList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                Handles MyBase.Load
        objForm = New clsForm(objSystem, Me)  'フォームクラス
        objForm.subResizeForm(Panel2)   '画面サイズ設定
        subInitForm()    '画面初期化
    End Sub

    '--------------------------------------------------------------
    '閉じるボタンの処理
    '--------------------------------------------------------------
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                    Handles cmdClose.Click
        ' Unsaved edits ask for confirmation first, and Cancel keeps the form open.
        If flgDarty Then
            If objForm.funcQuestionBox("保存されていませんが、本当に閉じますか？") = _
                                                    MsgBoxResult.Cancel Then Exit Sub
        End If
        Me.Close()
    End Sub

    '--------------------------------------------------------------
    '画面初期化
    '--------------------------------------------------------------
    Private Sub subInitForm()
        Dim arrData As ArrayList
        Dim strSQL As String
        Dim i As Integer
        Dim strWork As String

        '作業者一覧取得
        strSQL = "SELECT 作業者名 FROM  M作業者 ORDER BY 作業者名"
        arrData = objDb.funcGetCombData(strSQL)

        ' Starts at index 1, so the first element returned by funcGetCombData is not added to the
        ' worker list.
        For i = 1 To arrData.Count - 1
            strWork = CStr(arrData(i))
            txtWorker.Items.Add(New GrapeCity.Win.Editors.ListItem(strWork))
        Next

        txtWorker.ReadOnly = False
        txtWorker.BackColor = Color.White

        '検索条件スプレッドの初期設定
        Call subInitSpCond()

        '検索結果スプレッドの初期設定
        Call subInitSpList()

        'クエリー
        subQuery()

    End Sub

    '--------------------------------------------------------------
    '検索条件スプレッドの初期設定
    '--------------------------------------------------------------
    Private Sub subInitSpCond()

        objSpCond = New clsSpreadControl   'スプレッドクラス
        With objSpCond
            '列（名称,幅,データタイプ,タグ）
            Dim myCol As clsSpreadColumn
            myCol = New clsSpreadColumn(1, "材料ｺｰﾄﾞ", "", False, 10, 1)
            myCol.subSetTextPropaty(25, False, "")
            .subSetColumn(myCol)

            myCol = New clsSpreadColumn(1, "ロットNo", "", False, 16, 1)
            myCol.subSetTextPropaty(15, False, "")
            .subSetColumn(myCol)

            '行数
            .subSetPropaty(1, 1, 10, False)
            '表示
            .subMakeSpread(spCondition)
            'イベントセット
            .subSetSpread(Me)
            'チェック方法
            .subSetSelectction(0)
        End With

        ' Column 1 is the lot column. It is set before subInitForm calls subQuery, so the first
        ' search is already filtered by the lot that was passed in.
        spCondition.ActiveSheet.Cells(0, 1).Text = strParamLot

    End Sub

    '--------------------------------------------------------------
    '検索結果スプレッドの初期設定
    '--------------------------------------------------------------
    Private Sub subInitSpList()
        objSpList = New clsSpreadControl   'スプレッドクラス
        With objSpList
            '列（名称,幅,データタイプ,タグ）
            Dim intIndex As Integer
            Dim myCol As clsSpreadColumn
            Dim strCol As String

            '材料ｺｰﾄﾞ
            myCol = New clsSpreadColumn(1, "ｺｰﾄﾞ", "原料", True, 6, 1)
            .subSetColumn(myCol)

            '材料名
            myCol = New clsSpreadColumn(1, "名称", "原料", True, 18, 0)
            .subSetColumn(myCol)

            '在庫量
            myCol = New clsSpreadColumn(0, "在庫量" & vbCrLf & "(Kg)", "", True, 12, 2)
            .subSetColumn(myCol)

            '入荷量
            myCol = New clsSpreadColumn(0, "入荷量" & vbCrLf & "(Kg)", "", False, 10, 2)
            .subSetColumn(myCol)

            '使用量
            myCol = New clsSpreadColumn(0, "使用量" & vbCrLf & "(Kg)", "", False, 10, 2)
            .subSetColumn(myCol)

            '更新在庫
            myCol = New clsSpreadColumn(0, "更新在庫量" & vbCrLf & "(Kg)", "", True, 12, 2)
            .subSetColumn(myCol)

            '単価
            myCol = New clsSpreadColumn(10, "単価", "", True, 8, 2)
            .subSetColumn(myCol)

            '歩留
            myCol = New clsSpreadColumn(0, "歩留" & vbCrLf & "(%)", "", True, 6, 2)
            .subSetColumn(myCol)

            '化学成分
            For intIndex = 0 To objKagakuSeibun.len - 1
                strCol = objKagakuSeibun.getName(intIndex)
                If strCol.Length = 0 Then
                    strCol = " "
                End If
                myCol = New clsSpreadColumn(0, strCol, "成分値 (%)", True, 6, 2)
                myCol.subSetNumberPorpaty(2, 0, 99999)
                .subSetColumn(myCol)
            Next

            '行数
            .subSetPropaty(25, CONST_MAX_LIST, 10, False)
            '表示
            .subMakeSpread(spList)
            'イベントセット
            .subSetSpread(Me)
            'チェック方法
            .subSetSelectction(0)

            .subSetAutoSort(True)
        End With
    End Sub

    '--------------------------------------------------------------
    'クエリー
    '--------------------------------------------------------------
    Private Sub subQuery()
        Dim strWhere As String, strCode As String
        Dim flgLot As Integer

        'Where文作成
        flgLot = 0
        strWhere = ""
        With spCondition.ActiveSheet
            '材料コード
            If .Cells(0, 0).Text.Length > 0 Then
                If strWhere.Length > 0 Then strWhere &= " AND "
                strCode = .Cells(0, 0).Text
                ' Lets users type * as a wildcard. For example, A1* becomes 材料コード LIKE 'A1%'.
                ' Quotes are doubled so a ' in the input stays inside the SQL literal.
                strCode = strCode.Replace("*", "%").Replace("'", "''")
                strWhere &= "材料コード LIKE '" & strCode & "'"
            End If
            'ロットNO
            If .Cells(0, 1).Text.Length > 0 Then
                If strWhere.Length > 0 Then strWhere &= " AND "
                ' A lot number is matched exactly, not with LIKE.
                strWhere &= "[ロット番号]='" & .Cells(0, 1).Text.Replace("'", "''") & "'"
                flgLot = 1
            End If
        End With

        '一覧データ取得
        objForm.subSetMousePointer(1)
        subSpListData(flgLot, strWhere)
        objForm.subSetMousePointer(0)

        '行番号をクリア
        objSpList.subSortClear()
    End Sub

    '--------------------------------------------------------------
    '一覧データ取得
    '--------------------------------------------------------------
    Private Sub subSpListData(ByVal flgLot As Integer, ByVal strWhere As String)
        Dim strSQL As String, dsList As DataTable, dr As DataRow
        Dim strList As String
        Dim intIndex As Integer, intIdx As Integer
        Dim strCode As String

        strSQL = ""
        ' With no lot, the material master is listed. With a lot, the lot query is used, and it
        ' must expose the same field names read below.
        If flgLot = 0 Then
            strSQL = "SELECT * FROM [M材料] "

        Else
            strSQL = "SELECT * FROM [Q原料ロット] "
        End If
        If strWhere.Length > 0 Then
            strSQL &= " WHERE " & strWhere
        End If

        strSQL &= " ORDER BY 材料コード"
        dsList = objDb.getRecordset(strSQL)

        ' A Nothing result empties the list rather than leaving the previous rows in place.
        If dsList Is Nothing Then
            objSpList.subSetRows(0)
            Exit Sub
        End If

        spList.SuspendLayout()

        intIndex = 0
        For Each dr In dsList.Rows
            strList = ""
            strList &= objDb.Nz(dr("材料コード"), "") & vbTab
            strList &= objDb.Nz(dr("材料名"), "") & vbTab
            strList &= objDb.Nz(dr("在庫量"), "") & vbTab
            ' The three extra tabs leave columns 3 to 5 (incoming, used, updated stock) empty for
            ' each loaded row.
            strList &= vbTab & vbTab & vbTab
            strList &= objDb.Nz(dr("材料単価"), "") & vbTab
            strList &= objDb.Nz(dr("歩留"), "") & vbTab

            '化学成分
            For intIdx = 1 To objKagakuSeibun.len
                strCode = "化学成分" & intIdx.ToString
                strList &= objDb.Nz(dr(strCode), "") & vbTab
            Next

            objSpList.subSetRowData(intIndex, strList)
            '変更行クリア
            spList.ActiveSheet.Rows(intIndex).Tag = ""
            intIndex += 1
        Next

        ' No records means zero rows, instead of whatever the spread last showed.
        If intIndex = 0 Then
            objSpList.subSetRows(0)
        End If

        spList.ResumeLayout()

    End Sub

    '--------------------------------------------------------------
    'クリアボタンを押した時の処理
    '--------------------------------------------------------------
    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                    Handles cmdClear.Click
        ' Only the condition row is cleared. The list keeps its contents until the next search.
        objSpCond.subClearRowData(0)
    End Sub

    '----------------------------------------------------
    '検索ボタンが押された時
    '----------------------------------------------------
    Private Sub cmdSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                    Handles cmdSearch.Click
        subQuery()
    End Sub

    '--------------------------------------------------------------
    '保存ボタン
    '--------------------------------------------------------------
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                    Handles cmdSave.Click
        Dim sht As SheetView, intIndex As Integer, intRowCnt As Integer

        '更新されていないとき
        If Not flgDarty Then
            Me.Close()
            Exit Sub
        End If


        ' The worker name is checked before anything is written, because it goes into every
        ' history row.
        If txtWorker.TextLength = 0 Then
            objForm.funcErrorBox("作業者が未入力です")
            Exit Sub
        End If


        strWorker = txtWorker.Text   '作業者
        dtUpdate = Date.Now          '更新日付

        sht = spList.ActiveSheet
        '更新処理
        For intIndex = 0 To sht.Rows.Count - 1
            '処理対象行以外はSKIP
            If sht.Rows(intIndex).Tag = "" Then Continue For
            Call subZaikoUpdate(intIndex)

            sht.Rows(intIndex).Tag = ""
        Next

        sht = Nothing

        '戻る
        flgDarty = False
        Me.Close()
    End Sub

    '--------------------------------------------------------------
    '材料在庫更新
    '--------------------------------------------------------------
    Private Sub subZaikoUpdate(ByVal row As Integer)
        Dim strSQL As String, strCode As String
        Dim sht As SheetView
        Dim intOnzai As Integer
        Dim intNyuko As Integer
        Dim intSiyou As Integer
        Dim intUpdate As Integer

        sht = spList.ActiveSheet
        '材料コード
        strCode = sht.Cells(row, 0).Text

        ' CInt of an empty cell value gives 0, so a blank incoming or used cell counts as zero.
        ' Values are converted to whole numbers before writing.
        intOnzai = CInt(sht.Cells(row, 2).Value)
        intNyuko = CInt(sht.Cells(row, 3).Value)
        intSiyou = CInt(sht.Cells(row, 4).Value)
        intUpdate = CInt(sht.Cells(row, 5).Value)

        '入荷0、使用0なら処理しない
        If intNyuko = 0 And intSiyou = 0 Then
            Exit Sub
        End If

        '更新日付
        strSQL = "UPDATE M材料 SET 在庫量={0},更新日付='{1}' WHERE [材料コード]='{2}'"
        strSQL = String.Format(strSQL, intUpdate, dtUpdate, strCode.Replace("'", "''"))
        objDb.executeSqlCommand(strSQL)

        ' Values are inserted by position, so the table's columns must be in this order: date,
        ' code, previous stock, incoming, used, new stock, worker.
        strSQL = "INSERT INTO T在庫更新履歴 VALUES ('{0}', '{1}', {2}, {3}, {4}, {5}, '{6}')"
        strSQL = String.Format(strSQL, dtUpdate, strCode.Replace("'", "''"), intOnzai, intNyuko, intSiyou, intUpdate, strWorker.Replace("'", "''"))
        objDb.executeSqlCommand(strSQL)

        sht = Nothing
    End Sub

    '--------------------------------------------------------------
    '数値の変更があったとき
    '--------------------------------------------------------------
    Private Sub spList_Change(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) _
    Handles spList.Change
        Dim intNyuko As Integer, intSiyou As Integer, intOnzai As Integer, intUpdate As Integer

        '入荷・使用の列が変更されない限り更新在庫を変更しない
        If e.Column <> 3 And e.Column <> 4 Then
            Exit Sub
        End If

        intOnzai = CInt(spList.ActiveSheet.Cells(e.Row, 2).Value)
        intNyuko = CInt(spList.ActiveSheet.Cells(e.Row, 3).Value)
        intSiyou = CInt(spList.ActiveSheet.Cells(e.Row, 4).Value)

        ' Both zero clears the updated-stock cell and unmarks the row, so save skips it. flgDarty
        ' stays as it was.
        If intNyuko = 0 And intSiyou = 0 Then
            '入荷・使用共に0のときは更新しない
            spList.ActiveSheet.Cells(e.Row, 5).Text = ""
            spList.ActiveSheet.Rows(e.Row).Tag = ""
            Exit Sub
        End If

        flgDarty = True

        '在庫更新量
        intUpdate = intOnzai + intNyuko - intSiyou
        spList.ActiveSheet.Cells(e.Row, 5).Value = intUpdate

        ' A non-empty Tag (the material code) is what cmdSave_Click uses to pick this row for
        ' writing.
        spList.ActiveSheet.Rows(e.Row).Tag = spList.ActiveSheet.Cells(e.Row, 0).Text
    End Sub
End Class
