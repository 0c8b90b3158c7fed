''' <summary>
''' Maintains the chemical-component master table [M化学成分] through an editable spread grid of code,
''' symbol and name. Load builds the three grid columns, fills them from the table ordered by code,
''' then sets buttons and cell locks from the demo flag. Editing tags changed rows. Save checks for
''' duplicate keys and empty cells, replays each tagged row as a delete, insert or update, writes
''' one log row per change with a shared timestamp and running sequence, and then reloads the grid.
''' The form closes only through cmdClose, which sets flgClose.
''' </summary>
Public Class frmKagakuSeibun

	Private objSystem As RALNONO.Common.Sys.clsSystem
	Private objLog As RALNONO.Common.Sys.clsLog
	Private objDb As RALNONO.Common.Sys.clsDb
	''' <summary>
	''' Created in the Load handler, not in the constructor, so it cannot be used before the form
	''' loads.
	''' </summary>
	Private objForm As RALNONO.Common.Sys.clsForm
	Private strWorker As String

	''' <summary>
	''' FormClosing cancels every close while this is False, and only cmdClose sets it.
	''' </summary>
	Private flgClose As Boolean
	''' <summary>
	''' Copied from objSystem.flgDemo. When True, it disables the new, save and delete buttons and
	''' locks every grid cell.
	''' </summary>
	Private flgReadOnly As Boolean

	Private objSpList As RALNONO.Common.SpreadParts.clsSpreadControl
	Private Const CONST_MAX_LIST As Integer = 1000

	Public Sub New(ByVal _objSystem As RALNONO.Common.Sys.clsSystem, ByVal _strWorker As String)
		InitializeComponent()

		objSystem = _objSystem
		objLog = objSystem.log
		objDb = objSystem.db
		strWorker = _strWorker
		flgReadOnly = objSystem.flgDemo
	End Sub

	''' <summary>
	''' Closing from the title bar is refused until cmdClose has run. The log line is still written
	''' when the close is cancelled.
	''' </summary>
	Private Sub frmKagakuSeibun_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		If flgClose = False Then
			e.Cancel = True
		End If

		objLog.logControl(Me, "フォームを閉じました")
	End Sub

	Private Sub frmKagakuSeibun_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		objLog.logControl(Me, "フォームを開きました")

		' The grid must be built before it is filled. subInitControl runs last because subSpLock
		' only locks rows that already exist.
		objForm = New RALNONO.Common.Sys.clsForm(1, objSystem, Me)
		subInitSpList()
		subSpListData("")
		subInitControl()
	End Sub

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

		subSpLock(flgReadOnly)
	End Sub

	Private Sub subSpLock(ByVal flgLock As Boolean)
		' An empty sheet has no cell range to lock, so it is skipped.
		If spList.ActiveSheet.RowCount = 0 Then
			Return
		End If

		Dim intRowCount As Integer = spList.ActiveSheet.RowCount - 1
		Dim intColCount As Integer = spList.ActiveSheet.ColumnCount - 1

		Dim intCol As Integer

		' Each column is locked or unlocked from row 0 to the last loaded row. Rows added later
		' are not covered by this pass.
		For intCol = 0 To intColCount
			spList.ActiveSheet.Cells(0, intCol, intRowCount, intCol).Locked = flgLock
		Next
	End Sub

	Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
		' Unsaved edits are discarded only if the question box is not cancelled.
		If objSpList.isChanged = True Then
			If objForm.funcQuestionBox("修正データを破棄されますか？") = vbCancel Then
				Return
			End If
		End If

		flgClose = True
		Me.Close()
	End Sub

#Region "明細画面"

	Private Sub subInitSpList()
		Dim font As New System.Drawing.Font("MS ゴシック", 9)

		objSpList = New RALNONO.Common.SpreadParts.clsSpreadControl

		With objSpList
			Dim clmData As RALNONO.Common.SpreadParts.clsSpreadColumn

			' The code column accepts only digits, at most 3 of them, so 0 to 999 can be typed.
			' Its text later goes through CInt.
			clmData = New RALNONO.Common.SpreadParts.clsSpreadColumn(1, "成分ｺｰﾄﾞ", "", True, 10, 1)
			clmData.colCharset = FarPoint.Win.Spread.CellType.CharacterSet.Numeric
			clmData.colFont = font
			clmData.colMaxLength = 3
			.subSetColumn(clmData)

			clmData = New RALNONO.Common.SpreadParts.clsSpreadColumn(1, "成分記号", "", False, 12, 0)
			clmData.colFont = font
			clmData.colMaxLength = 20
			.subSetColumn(clmData)

			clmData = New RALNONO.Common.SpreadParts.clsSpreadColumn(1, "成分名", "", False, 45, 0)
			clmData.colFont = font
			clmData.colMaxLength = 40
			.subSetColumn(clmData)

			.subSetPropaty(25, CONST_MAX_LIST, 10, False)
			.subMakeSpread(spList)
			.subSetSpread(Me)
		End With
	End Sub

	Private Sub subQuery()
		' Always reloads the whole table, because the filter passed on is empty.
		Dim strWhere As String = ""

		objForm.subSetMousePointer(1)

		subSpListData(strWhere)

		objForm.subSetMousePointer(0)
	End Sub

	Private Sub subSpListData(ByVal strWhere As String)
		Dim strSQL As String
		strSQL = "SELECT * FROM [M化学成分]"

		' A filter is appended only when one is given; both callers pass an empty string.
		If strWhere.Length > 0 Then
			strSQL = strSQL & " WHERE " & strWhere
		End If
		strSQL = strSQL & " ORDER BY [化学成分コード]"

		Dim tblMain As DataTable = objDb.getRecordset(strSQL)
		Dim rowMain As DataRow
		Dim intRow As Integer

		' A query that returns Nothing leaves the grid with zero rows.
		If tblMain Is Nothing Then
			objSpList.subSetRows(0)
			Return
		End If

		spList.SuspendLayout()

		intRow = 0

		Dim data As String

		For Each rowMain In tblMain.Rows
			data = ""
			' Each row is a tab-separated string in the grid's column order. For example, code 5,
			' symbol Fe and a null name give "5<tab>Fe<tab>", because Nz turns nulls into empty
			' text.
			data = data & (rowMain("化学成分コード") & vbTab)
			data = data & (objDb.Nz(rowMain("化学成分記号"), "") & vbTab)
			data = data & objDb.Nz(rowMain("化学成分名"), "")

			objSpList.subSetRowData(intRow, data)
			intRow += 1
		Next

		If intRow = 0 Then
			objSpList.subSetRows(0)
		End If
		' Resets row tags to 0, the value spList_Change treats as an unmarked row.
		objSpList.subCleatTag(0)

		spList.ResumeLayout()
	End Sub

	Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
		Dim strFileName As String = objSystem.funcGetExcelFile()

		objForm.subSetMousePointer(1)
		objSpList.subSaveExcel(strFileName)
		objForm.subSetMousePointer(0)
	End Sub

#End Region

	Private Sub spList_Change(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles spList.Change
		' An edit in the code column never marks a row as changed.
		If e.Column = 0 Then
			Return
		End If

		Dim intRow As Integer = e.Row
		' Only a row whose tag is still 0 is marked. A row that already has a tag keeps it, and
		' subUpdateData reads 1, 2 and 3 as update, insert and delete.
		Dim intData As Integer = CInt(objSpList.funcGetRowTag(e.Row))
		If intData <> 0 Then
			Return
		End If

		objSpList.subSetRowChange(e.Row)
	End Sub

	Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click
		Dim intRow As Integer

		objLog.logControl(cmdNew, "追加")

		objSpList.subAddRow()

		With spList.ActiveSheet
			intRow = .RowCount - 1
		End With
	End Sub

	Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
		Dim intRow As Integer

		objLog.logControl(cmdDelete, "削除")

		If spList.ActiveSheet.RowCount = 0 Then
			Return
		End If

		' The active row is used, and it is shown 1-based in the prompt.
		intRow = spList.ActiveSheet.ActiveRowIndex
		If objForm.funcQuestionBox((intRow + 1) & "行を本当に削除しますか？") = vbCancel Then
			Return
		End If

		objSpList.subSetRowDelete(intRow)
	End Sub

	Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
		objLog.logControl(cmdSave, "保存")

		' A negative result means no duplicate key. Otherwise it is the 0-based row, shown
		' 1-based.
		Dim intRow As Integer = objSpList.funcNewKeyCheck()
		If intRow >= 0 Then
			objForm.funcErrorBox((intRow + 1) & "行目のキーが重複しています")
			Return
		End If

		Dim data As ArrayList = objSpList.funcGetChangeRowData()
		If data.Count = 0 Then
			objForm.funcMsgBox("修正データはありません")
		End If

		Dim rowData As RALNONO.Common.SpreadParts.clsSpreadControl.clsChangedata

		' Every changed row is validated before anything is written, so one bad row stops the
		' whole save.
		For Each rowData In data
			If funcCheckRow(rowData.row) = False Then
				Return
			End If
		Next

		' Resets the shared sequence and timestamp, so the log rows and dates of one save share
		' the same Now text and are numbered from 1.
		intUpSeq = 0
		strUpdateNow = CStr(Now)

		For Each rowData In data
			subUpdateData(rowData)
		Next

		' After writing, the grid is reloaded from the database.
		objSpList.subRemoveRow(-1)
		subQuery()
	End Sub

	''' <summary>
	''' Checks the trimmed text of columns 0 to 2 in order and reports only the first empty cell,
	''' prefixed with the 1-based row number.
	''' </summary>
	Private Function funcCheckRow(ByVal row As Integer) As Boolean
		Dim msg As String
		Dim strData As String

		With spList.ActiveSheet
			msg = (row + 1) & "行目："

			strData = Trim(.Cells(row, 0).Text)
			If strData.Length = 0 Then
				objForm.funcErrorBox(msg & "成分コードが未入力です")
				Return False
			End If

			strData = Trim(.Cells(row, 1).Text)
			If strData.Length = 0 Then
				objForm.funcErrorBox(msg & "成分記号が未入力です")
				Return False
			End If

			strData = Trim(.Cells(row, 2).Text)
			If strData.Length = 0 Then
				objForm.funcErrorBox(msg & "成分名が未入力です")
				Return False
			End If
		End With

		Return True
	End Function

  ''' <summary>
  ''' strCode holds the integer code, strName the symbol column and strJName the name column.
  ''' </summary>
  Private Structure TBL_PARAM_DATA
    Dim strCode As Integer
    Dim strName As String
    Dim strJName As String
  End Structure

	Private Sub subUpdateData(ByVal c As RALNONO.Common.SpreadParts.clsSpreadControl.clsChangedata)
		Dim tblData As TBL_PARAM_DATA

        tblData.strCode = CInt(c.Values(0))
        tblData.strName = c.Values(1)
        tblData.strJName = c.Values(2)

        ' The tag value picks the action: 3 deletes, 2 inserts, 1 updates.
        Select Case c.tagValue
            Case 3
                subDelete(tblData)
            Case 2
                subInsert(tblData)
            Case 1
                subUpdate(tblData)
        End Select

        ' A log row is written for each changed row, whatever its tag.
        subUpdateLog(c.tagValue, tblData)
    End Sub

    ''' <summary>
    ''' intClass is the tag value, and the remark column gets the symbol. Single quotes are doubled,
    ''' so O'X is stored as O''X.
    ''' </summary>
    Private Sub subUpdateLog(ByVal intClass As Integer, ByVal tblData As TBL_PARAM_DATA)
		intUpSeq = intUpSeq + 1

		Dim sql As String

		sql = "INSERT INTO [Tマスタ更新ログ](処理日時,テーブル名,処理連番,更新内容,担当者,備考)"
		' The sequence and tag values go in unquoted as numbers.
		sql = sql & " VALUES('{0}', '{1}', {2}, {3}, '{4}', '{5}')"
		sql = String.Format(sql, strUpdateNow, "M化学成分", intUpSeq, intClass, Replace(strWorker, "'", "''"), Replace(tblData.strName, "'", "''"))

		objDb.executeSqlCommand(sql)
    End Sub

    Private Sub subDelete(ByVal tblParam As TBL_PARAM_DATA)
        ' Deletes by code, and writes the SQL to the log before running it.
        Dim strSQL As String = "DELETE FROM [M化学成分] WHERE [化学成分コード]={0}"
        strSQL = String.Format(strSQL, tblParam.strCode)

        objSystem.log.LogOut(strSQL)
        objSystem.db.executeSqlCommand(strSQL)
    End Sub

    Private Sub subInsert(ByVal tblParam As TBL_PARAM_DATA)
        Dim tblData As DataTable
        Dim rowData As DataRow
        ' Querying by a code that does not exist yet returns an empty table that still has the
        ' table's columns, so NewRow gets the right schema before updateRecordset writes it.
        Dim strSQL As String = "SELECT * FROM [M化学成分] WHERE [化学成分コード]={0}"
		strSQL = String.Format(strSQL, tblParam.strCode)

		tblData = objDb.getRecordset(strSQL)
		rowData = tblData.NewRow

		tblData.Rows.Add(rowData)

		rowData("化学成分コード") = tblParam.strCode
		rowData("化学成分記号") = tblParam.strName
		rowData("化学成分名") = tblParam.strJName
		' A new row gets the same timestamp for both its registration date and its update date.
		rowData("登録日付") = strUpdateNow
		rowData("更新日付") = strUpdateNow

		objDb.updateRecordset(tblData)
	End Sub

	Private Sub subUpdate(ByVal tblParam As TBL_PARAM_DATA)
		Dim tblData As DataTable
		Dim rowData As DataRow
		Dim strSQL As String = "SELECT * FROM [M化学成分] WHERE [化学成分コード]={0}"
		strSQL = String.Format(strSQL, tblParam.strCode)

		tblData = objDb.getRecordset(strSQL)
		' With no matching row nothing is changed, but subUpdateData still writes the log row.
		If tblData.Rows.Count = 0 Then
			' 修正対象データはない
			Return
		End If

		rowData = tblData.Rows(0)

		rowData("化学成分記号") = tblParam.strName
		rowData("化学成分名") = tblParam.strJName
		rowData("更新日付") = strUpdateNow

		objDb.updateRecordset(tblData)
	End Sub
  	''' <summary>
  	''' Shared by cmdSave, subUpdateLog, subInsert and subUpdate, and reset at the start of each
  	''' save.
  	''' </summary>
  	Private intUpSeq As Integer = 0
	Private strUpdateNow As String = ""

End Class
