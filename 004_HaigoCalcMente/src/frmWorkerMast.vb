' Maintains the worker master table M作業者 through an editable two-column spread of worker name and
' note. Load builds the columns, fills them from the table ordered by name, and enables or locks
' editing from the demo flag passed in through the constructor. The spread helper tracks edits,
' added rows and deletions as row tags. Save checks keys and names, then dispatches each changed
' row by its tag to delete, insert or update, and writes one row per change into Tマスタ更新ログ. After a
' save the grid is reloaded from the database.
Imports RALNONO.Common.Sys
Imports RALNONO.Common.SpreadParts
Public Class frmWorkerMast

    Private objSystem As clsSystem
    Private objLog As clsLog
    Private objDb As clsDb
    Private objForm As clsForm
    Private strWorker As String                 'ログインＩＤ
    ''' <summary>
    ''' Set only by the Close button; FormClosing cancels every close attempt while this is False.
    ''' </summary>
    Private flgClose As Boolean
    Private flgReadOnly As Boolean              '参照のみ

    Private objSpList As clsSpreadControl       'スプレッドコントロールオブジェクト

    Private Const CONST_MAX_LIST As Integer = 1000    '最大レコード数
    '
    '   更新ログ関連変数
    '
    Private intUpSeq As Integer = 0
    ''' <summary>
    ''' Timestamp text shared by every database write and log row of one save, set once in
    ''' cmdSave_Click; intUpSeq numbers the log rows within that save.
    ''' </summary>
    Private strUpdateNow As String = ""

    Public Sub New(ByVal _objSystem As clsSystem, ByVal _strWorker As String)

        InitializeComponent()
        objSystem = _objSystem
        objLog = objSystem.log
        objDb = objSystem.db
        strWorker = _strWorker
        ' In demo mode the form opens for viewing only, with buttons disabled and cells locked by
        ' subInitControl.
        flgReadOnly = objSystem.flgDemo
    End Sub

    Private Sub frmWorkerMast_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If flgClose = False Then
            ' Closing from the title bar is cancelled here, so the form only closes through
            ' cmdClose, which first asks about pending edits. The log line below is written even
            ' when the close is cancelled.
            e.Cancel = True
        End If
        objLog.logControl(Me, "フォームを閉じました")
    End Sub

    Private Sub frmWorkerMast_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        objLog.logControl(Me, "フォームを開きました")
        objForm = New clsForm(1, objSystem, Me)
        '
        '   スプレッド初期処理
        '
        subInitSpList()
        subSpListData("")
        subInitControl()
    End Sub
    '
    '   コントロール初期処理
    '
    Private Sub subInitControl()
        If flgReadOnly Then
            cmdNew.Enabled = False
            cmdSave.Enabled = False
            cmdDelete.Enabled = False
        Else
            cmdNew.Enabled = True
            cmdSave.Enabled = True
            cmdDelete.Enabled = True
        End If
        '
        '   スプレッド使用制御
        '
        Call subSpLock(flgReadOnly)
    End Sub
    '
    '   スプレッド使用制御
    '
    Private Sub subSpLock(ByVal flgLock As Boolean)
        Dim intBotRow As Integer
        Dim intMaxCol As Integer

        ' With no rows the bottom index would be -1, so nothing is locked; rows added after this
        ' call are not covered by it.
        If spList.ActiveSheet.RowCount = 0 Then
            Exit Sub
        End If
        intBotRow = spList.ActiveSheet.RowCount - 1
        intMaxCol = spList.ActiveSheet.ColumnCount - 1

        For i1 As Integer = 0 To intMaxCol
            spList.ActiveSheet.Cells(0, i1, intBotRow, i1).Locked = flgLock
        Next
    End Sub

    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        ' Asks only when the spread helper reports pending changes; Cancel keeps the form open
        ' with its edits intact.
        If objSpList.isChanged() Then
            If objForm.funcQuestionBox("修正データを破棄されますか？") = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If
        flgClose = True
        Me.Close()
    End Sub


    '
    '   スプレッドの初期処理
    '
    Private Sub subInitSpList()
        '
        '   スプレッドオブジェクト作成
        '
        objSpList = New clsSpreadControl

        Dim spc As clsSpreadColumn
        With objSpList
            ' Column 0 holds the worker name, which every SQL statement below uses as the key;
            ' entry is limited to 20 characters.
            spc = New clsSpreadColumn(1, "作業者", "", True, 18, 1)
            spc.colMaxLength = 20
            Call .subSetColumn(spc)
            spc = New clsSpreadColumn(1, "備考", "", False, 50, 0)
            Call .subSetColumn(spc)

            Call .subSetPropaty(25, CONST_MAX_LIST, 10, False)
            Call .subMakeSpread(spList)
            Call .subSetSpread(Me)
            Call .subSetFrozenColumn(2)                 '左側２列固定
            Call .subSetSelectction(clsSpreadControl.selection.rowSelection)
            Call .subSetAutoSort(True)
        End With

    End Sub
    '
    '   作業者マスタの読み込み
    '
    Private Sub subQuery()
        Call objForm.subSetMousePointer(1)
        ' An empty filter reloads all workers; the sort is cleared afterwards so the grid shows
        ' the ORDER BY name order.
        Call subSpListData("")
        Call objForm.subSetMousePointer(0)
        Call objSpList.subSortClear()
    End Sub

    Private Sub subSpListData(ByVal strWhere As String)
        Dim strSQL As String = "SELECT * FROM [M作業者] "
        If strWhere.Length > 0 Then
            ' strWhere is appended as raw SQL text; both callers pass an empty string.
            strSQL = strSQL & " WHERE " & strWhere
        End If
        strSQL = strSQL & " ORDER BY 作業者名"
        '
        '   作業者マスタをスプレッドに読み込む
        '
        Dim dtl As DataTable = objDb.getRecordset(strSQL)
        ' When no table comes back the grid is set to zero rows and the layout is never suspended.
        If dtl Is Nothing Then
            Call objSpList.subSetRows(0)
            Exit Sub
        End If

        spList.SuspendLayout()
        '
        '   スプレッドに読み込み
        '
        Dim row As Integer = 0
        Dim dul As DataRow
        For Each dul In dtl.Rows
            Dim strData As String = ""
            '  作業者
            strData = strData & objDb.Nz(dul("作業者名"), "") & vbTab
            '  備考
            strData = strData & objDb.Nz(dul("備考"), "")
            objSpList.subSetRowData(row, strData)
            row = row + 1
        Next
        '
        '   データがなし
        '
        If row = 0 Then
            Call objSpList.subSetRows(0)
        End If
        '
        '   スプレッド処理
        '
        Call objSpList.subCleatTag(clsSpreadControl.Tag.normal)
        spList.ResumeLayout()
    End Sub
    '
    '   Excelに出力
    '
    Private Sub cmdExcel_Click(sender As Object, e As EventArgs) Handles cmdExcel.Click
        Dim strFileName As String
        strFileName = objSystem.funcGetExcelFile()
        Call objForm.subSetMousePointer(1)
        Call objSpList.subSaveExcel(strFileName)
        Call objForm.subSetMousePointer(0)
    End Sub


    '
    '   スプレッドChnage処理
    '
    Private Sub spList_Change(sender As Object, e As FarPoint.Win.Spread.ChangeEventArgs) Handles spList.Change
        ' Edits to the name column do not mark the row; only edits to the note column do.
        If e.Column = 0 Then
        Else
            Dim intRow As Integer = e.Row
            Dim intTag As Integer = objSpList.funcGetRowTag(e.Row)
            ' A row that already carries a nonzero tag keeps it; the change mark is applied only
            ' to rows still tagged 0.
            If intTag = 0 Then
                objSpList.subSetRowChange(e.Row)
            End If
        End If
    End Sub


    Private Sub cmdNew_Click(sender As System.Object, e As System.EventArgs) Handles cmdNew.Click
        objLog.logControl(Me.cmdNew, "追加")
        Call objSpList.subAddRow()
        Dim intNewRow As Integer = spList.ActiveSheet.RowCount - 1
    End Sub
    '
    '   行削除
    '
    Private Sub cmdDelete_Click(sender As System.Object, e As System.EventArgs) Handles cmdDelete.Click
        Dim intRow As Integer
        objLog.logControl(Me.cmdDelete, "削除")

        If spList.ActiveSheet.RowCount = 0 Then
            Exit Sub
        End If
        intRow = spList.ActiveSheet.ActiveRowIndex

        ' The prompt shows the one-based row number, so active index 4 appears as row 5.
        If objForm.funcQuestionBox(intRow + 1 & "行を本当に削除しますか？") = MsgBoxResult.Cancel Then Exit Sub
        Call objSpList.subSetRowDelete(intRow)

    End Sub
    '
    '   保存
    '
    Private Sub cmdSave_Click(sender As System.Object, e As System.EventArgs) Handles cmdSave.Click

        objLog.logControl(Me.cmdSave, "保存")

        Dim intNewStockCD As Integer
        Dim alChangeRow As ArrayList


        ' A non-negative result is taken as the zero-based row with a duplicated key and is shown
        ' one-based.
        intNewStockCD = objSpList.funcNewKeyCheck()
        If intNewStockCD >= 0 Then
            objForm.funcErrorBox(intNewStockCD + 1 & "行目のキーが重複しています")
            Exit Sub
        End If
        '
        '   修正データ集める
        '
        alChangeRow = objSpList.funcGetChangeRowData()
        If alChangeRow.Count = 0 Then
            objForm.funcMsgBox("修正データはありません")
        End If
        '
        '   チェック
        '
        Dim dtc As clsSpreadControl.clsChangedata
        ' Every changed row is validated before any write, so one bad row stops the whole save
        ' with the database untouched.
        For Each dtc In alChangeRow
            If funcCheckRow(dtc.row) = False Then
                Exit Sub
            End If
        Next
        '
        '   更新ログ用変数初期化
        '
        intUpSeq = 0
        ' Now is converted to a string in the current culture's date format; the same text goes
        ' into 登録日付, 更新日付 and 処理日時.
        strUpdateNow = Now
        '
        '   更新処理
        '
        For Each dtc In alChangeRow
            Call subUpdateData(dtc)
        Next

        ' After the writes the grid is cleared and reloaded, so the shown rows and their tags
        ' match the database again.
        objSpList.subRemoveRow(-1)
        Call subQuery()

    End Sub

    Private Function funcCheckRow(row As Integer) As Boolean
        Dim strMsg As String
        Dim strWorkerName As String

        With spList.ActiveSheet
            strMsg = row + 1 & "行目："

            ' The name is trimmed first, so a name made only of spaces counts as empty.
            strWorkerName = Trim(.Cells(row, 0).Text)
            If strWorkerName.Length = 0 Then
                objForm.funcErrorBox(strMsg & "作業者が未入力です")
                Return False
            End If
        End With
        Return True
    End Function
    '
    ' データベース更新
    '
    Private Sub subUpdateData(ByVal c As clsSpreadControl.clsChangedata)
        ' Tag 3 deletes, 2 inserts and 1 updates by worker name; a log row follows for any tag,
        ' even when subUpdate finds no matching row.
        Select Case c.tagValue
            Case 3
                Call subDelete(c.Values)
            Case 2
                Call subInsert(c.Values)
            Case 1
                Call subUpdate(c.Values)
        End Select
        '   更新ログ
        Call subUpdateLog(c.tagValue, c.Values)
    End Sub
    '
    '   更新ログ挿入
    '
    Private Sub subUpdateLog(ByVal intClass As Integer, ByVal strValue() As String)
        Dim strSQL As String

        ' For example, three changed rows produce sequence numbers 1, 2 and 3 under one 処理日時.
        intUpSeq = intUpSeq + 1

        strSQL = "INSERT INTO [Tマスタ更新ログ](処理日時,テーブル名,処理連番,更新内容,担当者,備考)"
        strSQL = strSQL & " VALUES('{0}', '{1}', {2}, {3}, '{4}', '{5}')"
        ' Single quotes are doubled in the worker and name values; the timestamp and numbers go in
        ' as they are, and 更新内容 receives the tag value.
        strSQL = String.Format(strSQL, strUpdateNow, "M作業者", intUpSeq, intClass, Replace(strWorker, "'", "''"), Replace(strValue(0), "'", "''"))
        objDb.executeSqlCommand(strSQL)

    End Sub
    '
    '   削除処理
    '
    Private Sub subDelete(ByVal strValue() As String)
        Dim strSQL As String

        strSQL = "DELETE FROM [M作業者] WHERE [作業者名]='{0}'"
        ' Doubling single quotes keeps names with apostrophes valid in the SQL literal.
        strSQL = String.Format(strSQL, Replace(strValue(0), "'", "''"))
        objSystem.log.LogOut(strSQL)

        objSystem.db.executeSqlCommand(strSQL)
    End Sub
    '
    '   挿入処理
    '
    Private Sub subInsert(ByVal strValue() As String)
        Dim strSQL As String
        Dim dtl As DataTable

        ' The query supplies a DataTable with the table's schema that updateRecordset can write
        ' back; the new row is appended to it.
        strSQL = "SELECT * FROM [M作業者] WHERE [作業者名]='{0}'"
        strSQL = String.Format(strSQL, Replace(strValue(0), "'", "''"))
        dtl = objDb.getRecordset(strSQL)

        Dim dur As DataRow = dtl.NewRow()
        dtl.Rows.Add(dur)

        dur("作業者名") = strValue(0)
        dur("備考") = strValue(1)
        dur("登録日付") = strUpdateNow
        dur("更新日付") = strUpdateNow

        Call objDb.updateRecordset(dtl)

    End Sub
    '
    '   更新処理
    '
    Private Sub subUpdate(ByVal strValue() As String)
        Dim strSQL As String
        Dim dtl As DataTable

        strSQL = "SELECT * FROM [M作業者] WHERE [作業者名]='{0}'"
        strSQL = String.Format(strSQL, Replace(strValue(0), "'", "''"))
        dtl = objDb.getRecordset(strSQL)
        ' If the name is no longer in the table, nothing is written.
        If dtl.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim dur As DataRow = dtl.Rows(0)
        dur("備考") = strValue(1)
        dur("更新日付") = strUpdateNow

        Call objDb.updateRecordset(dtl)

    End Sub

End Class
