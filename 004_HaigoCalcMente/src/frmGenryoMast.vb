' Maintains the material master table [M材料] through an editable spread grid whose columns are
' code, name, stock, unit price and yield, followed by one column per chemical component taken
' from clsKagakuSeibun. Load builds the columns and fills them from the table. Added, edited and
' deleted rows are tracked through row tags in objSpList. Save validates every changed row first,
' then applies each change as an insert, update or delete and writes one row per change to
' [Tマスタ更新ログ] before reloading the grid. In demo mode the editing buttons and the grid cells are
' locked.
Imports RALNONO.Common
Imports RALNONO.Common.Sys
Imports RALNONO.Common.SpreadParts

Public Class frmGenryoMast

    Private objSystem As clsSystem
    Private objLog As clsLog
    Private objDb As clsDb
    Private objForm As clsForm

    Private strWorker As String

    Private objKagakuSeibun As clsKagakuSeibun

    ''' <summary>
    ''' Set only by the Close button; FormClosing cancels any close while it is False.
    ''' </summary>
    Private flgClose As Boolean
    ''' <summary>
    ''' Taken from the system demo flag; when True it disables New, Save and Delete and locks every
    ''' grid cell.
    ''' </summary>
    Private flgReadOnly As Boolean


    Private objSpList As clsSpreadControl
    Private Const CONST_MAX_LIST As Integer = 1000

    ''' <summary>
    ''' Sequence number for log rows; reset to 0 at each save and incremented once per logged
    ''' change.
    ''' </summary>
    Private intUpSeq As Integer = 0
    ''' <summary>
    ''' Timestamp shared by one save, used for the log's 処理日時 and the row date columns, so all
    ''' changes in one save carry the same time.
    ''' </summary>
    Private strUpdateNow As String = ""

    Public Sub New(ByVal _objSystem As clsSystem, ByVal _strWorker As String)

        InitializeComponent()
        Me.objSystem = _objSystem
        Me.objLog = Me.objSystem.log
        Me.objDb = Me.objSystem.db
        Me.strWorker = _strWorker
        Me.objKagakuSeibun = New clsKagakuSeibun(Me.objSystem)

        flgReadOnly = Me.objSystem.flgDemo
    End Sub

    Private Sub frmGenryoMast_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Closing by any other route, such as the window's close box, is cancelled; the log line
        ' below is still written in that case.
        If Not Me.flgClose Then
            e.Cancel = True
        End If

        Me.objLog.logControl(Me, "フォームを閉じました")

    End Sub

    Private Sub frmGenryoMast_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Me.objLog.logControl(Me, "フォームを開きました")

        Me.objForm = New clsForm(1, Me.objSystem, Me)
        Me.objForm.subResizeForm(Me.Panel2)

        ' Columns must exist before rows are filled, and subInitControl must run after the fill
        ' because subSpLock does nothing while the grid has no rows.
        Call Me.subInitSpList()
        Call Me.subSpListData("")

        Call Me.subInitControl()

    End Sub

    Private Sub subInitControl()
        If flgReadOnly Then
            Me.cmdNew.Enabled = False
            Me.cmdSave.Enabled = False
            Me.cmdDelete.Enabled = False
        Else
            Me.cmdNew.Enabled = True
            Me.cmdSave.Enabled = True
            Me.cmdDelete.Enabled = True
        End If

        Call subSpLock(flgReadOnly)
    End Sub

    Private Sub subSpLock(ByVal flgLock As Boolean)

        ' With no rows there is nothing to lock. intFrom holds the last row index and intTo the
        ' last column index.
        If Me.spList.ActiveSheet.RowCount = 0 Then Exit Sub

        Dim intFrom As Integer = Me.spList.ActiveSheet.RowCount - 1
        Dim intTo As Integer = Me.spList.ActiveSheet.ColumnCount - 1
        For intCol As Integer = 0 To intTo
            spList.ActiveSheet.Cells(0, intCol, intFrom, intCol).Locked = flgLock
        Next

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        ' Only unsaved grid edits trigger the prompt; answering Cancel keeps the form open.
        If Me.objSpList.isChanged Then
            If Me.objForm.funcQuestionBox("修正データを破棄されますか？") = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If

        Me.flgClose = True

        Me.Close()

    End Sub

    Private Sub subInitSpList()

        Me.objSpList = New clsSpreadControl

        With Me.objSpList

            Dim objCol As clsSpreadColumn

            objCol = New clsSpreadColumn(1, "ｺｰﾄﾞ", "原料", True, 6, 1)
            .subSetColumn(objCol)

            objCol = New clsSpreadColumn(1, "名称", "原料", False, 18, 0)
            .subSetColumn(objCol)

            objCol = New clsSpreadColumn(0, "在庫量" & vbCrLf & "(Kg)", "", False, 12, 2)
            .subSetColumn(objCol)

            objCol = New clsSpreadColumn(10, "単価", "", False, 8, 2)
            .subSetColumn(objCol)

            objCol = New clsSpreadColumn(0, "歩留" & vbCrLf & "(%)", "", False, 6, 2)
            .subSetColumn(objCol)

            ' Component ii becomes grid column 5 + ii, and database column 化学成分(ii+1), so the
            ' order must match subSpListData and subInsert/subUpdate.
            For ii As Integer = 0 To Me.objKagakuSeibun.len - 1
                Dim strName As String = Me.objKagakuSeibun.getName(ii)
                ' A component with an empty name still gets a non-empty header text of one space.
                If strName.Length = 0 Then
                    strName = " "
                End If
                objCol = New clsSpreadColumn(0, strName, "成分値 (%)", False, 6, 2)
                objCol.subSetNumberPorpaty(2, 0, 99999)
                .subSetColumn(objCol)
            Next

            .subSetPropaty(25, CONST_MAX_LIST, 10, False)

            .subMakeSpread(spList)
            .subSetSpread(Me)

            .subSetFrozenColumn(2)
            .subSetSelectction(0)

            .subSetAutoSort(True)

        End With

    End Sub

    Private Sub subQuery()

        Me.objForm.subSetMousePointer(1)
        Call Me.subSpListData("")
        Me.objForm.subSetMousePointer(0)

        ' The sort is cleared after reloading so rows appear in the query's code order again.
        Me.objSpList.subSortClear()

    End Sub

    Private Sub subSpListData(ByVal strWhere As String)

        Dim strSQL As String = "SELECT * FROM [M材料] "
        ' Every caller in this form passes an empty string, so the whole table is loaded.
        If strWhere.Length > 0 Then
            strSQL &= " WHERE " & strWhere
        End If
        strSQL &= " ORDER BY 材料コード"

        Dim objData As DataTable = Me.objDb.getRecordset(strSQL)
        ' A failed query leaves the grid empty rather than raising an error.
        If objData Is Nothing Then
            Me.objSpList.subSetRows(0)
            Exit Sub
        End If

        spList.SuspendLayout()
        Dim intRow As Integer = 0

        For Each objRow As DataRow In objData.Rows
            ' Builds one tab-separated row whose field order matches the grid columns; Nz turns
            ' database nulls into empty cells.
            Dim strData As String = ""
            strData &= Me.objDb.Nz(objRow("材料コード"), "") & vbTab
            strData &= Me.objDb.Nz(objRow("材料名"), "") & vbTab
            strData &= Me.objDb.Nz(objRow("在庫量"), "") & vbTab
            strData &= Me.objDb.Nz(objRow("材料単価"), "") & vbTab
            strData &= Me.objDb.Nz(objRow("歩留"), "") & vbTab

            For ii As Integer = 1 To Me.objKagakuSeibun.len
                Dim strName As String = "化学成分" & ii.ToString
                strData &= Me.objDb.Nz(objRow(strName), "") & vbTab
            Next

            Me.objSpList.subSetRowData(intRow, strData)
            intRow += 1
        Next

        ' With no records the grid is explicitly cleared to zero rows.
        If intRow = 0 Then
            Me.objSpList.subSetRows(0)
        End If

        ' Resets every row tag to normal so freshly loaded rows are not reported as changes on
        ' Save.
        Me.objSpList.subCleatTag(clsSpreadControl.Tag.normal)
        spList.ResumeLayout()

    End Sub

    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click

        Dim strFile As String = Me.objSystem.funcGetExcelFile()

        Me.objForm.subSetMousePointer(1)
        Call Me.objSpList.subSaveExcel(strFile)
        Me.objForm.subSetMousePointer(0)

    End Sub

    Private Sub spList_Change(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles spList.Change

        ' Edits in the code column neither flag the row nor trigger the component total.
        If e.Column = 0 Then Exit Sub

        Dim intRow As Integer = e.Row
        Dim intType As Integer = CInt(Me.objSpList.funcGetRowTag(e.Row))
        ' Only rows still tagged 0 (normal) are flagged as changed, so rows already tagged as new
        ' or deleted keep their tag.
        If intType = 0 Then
            Me.objSpList.subSetRowChange(e.Row)
        End If

        ' Edits to code, name, stock, price or yield stop here; only component columns recompute
        ' the remainder.
        If e.Column < 5 Then Exit Sub

        Dim dbComp As Single = 0
        With spList.ActiveSheet
            ' Column 5, the first component, holds the remainder of 100% after the other
            ' components. For example, if columns 6 onward sum to 30, column 5 becomes 70.
            For intCol As Integer = 6 To .ColumnCount - 1
                dbComp += .Cells(intRow, intCol).Value
            Next

            ' The warning does not stop the update, so a total of 120 writes -20 into column 5.
            If dbComp > 100 Then
                Me.objForm.funcErrorBox("合計が100%を超えました")
            End If

            .Cells(intRow, 5).Value = 100.0 - dbComp
        End With


    End Sub

    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        Me.objLog.logControl(Me.cmdNew, "追加")

        Dim intRow As Integer

        Me.objSpList.subAddRow()
        With Me.spList.ActiveSheet
            intRow = .RowCount - 1

        End With

    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click

        Me.objLog.logControl(Me.cmdDelete, "削除")

        ' ActiveRowIndex is zero-based; the prompt shows it one-based.
        If Me.spList.ActiveSheet.RowCount = 0 Then Exit Sub

        Dim intRow As Integer = Me.spList.ActiveSheet.ActiveRowIndex
        If Me.objForm.funcQuestionBox((intRow + 1).ToString & "行を本当に削除しますか？") = MsgBoxResult.Cancel Then
            Exit Sub
        End If

        ' The row is handed to objSpList for deletion; a change with tag 3 is removed from [M材料]
        ' by subDelete on Save.
        Me.objSpList.subSetRowDelete(intRow)

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Me.objLog.logControl(Me.cmdSave, "保存")

        ' A result of 0 or more is the zero-based index of a row whose key duplicates another row,
        ' and it aborts the save.
        Dim intRow As Integer = Me.objSpList.funcNewKeyCheck
        If intRow >= 0 Then
            Me.objForm.funcErrorBox((intRow + 1).ToString & "行目のキーが重複しています")
            Exit Sub
        End If

        Dim lstData As ArrayList = Me.objSpList.funcGetChangeRowData

        ' With no changes the message is shown but the method continues; both loops then do
        ' nothing and the grid is reloaded.
        If lstData.Count = 0 Then
            Me.objForm.funcMsgBox("修正データはありません")
        End If

        ' All changed rows are validated before any is written, so one invalid row leaves the
        ' database untouched.
        For Each objData As clsSpreadControl.clsChangedata In lstData
            If Me.funcCheckRow(objData.row) = False Then
                Exit Sub
            End If
        Next

        Me.intUpSeq = 0

        ' Now is stored as a string in the current culture's date format and reused as text in SQL
        ' and in DataRow columns.
        Me.strUpdateNow = Now

        For Each objData As clsSpreadControl.clsChangedata In lstData
            Me.subUpdateData(objData)
        Next

        ' Pending rows are dropped and the grid is reloaded, which also resets every tag to
        ' normal.
        Call Me.objSpList.subRemoveRow(-1)
        Call Me.subQuery()

    End Sub

    Private Function funcCheckRow(ByVal row As Integer) As Boolean

        With Me.spList.ActiveSheet
            Dim strMsg As String = (row + 1).ToString & "行目："
            Dim strTxt As String

            ' Code and name must be non-blank after trimming; the first failing check shows its
            ' message and ends validation.
            strTxt = Trim(.Cells(row, 0).Text)
            If strTxt.Length = 0 Then
                Me.objForm.funcErrorBox(strMsg & "原料コードが未入力です")
                Return False
            End If

            strTxt = Trim(.Cells(row, 1).Text)
            If strTxt.Length = 0 Then
                Me.objForm.funcErrorBox(strMsg & "原料名称が未入力です")
                Return False
            End If

        End With

        Return True

    End Function

    Private Sub subUpdateData(ByVal c As clsSpreadControl.clsChangedata)

        ' Tag 3 deletes, tag 2 inserts and tag 1 updates; any other tag writes nothing to [M材料].
        Select Case c.tagValue
            Case 3
                Call Me.subDelete(c.Values)

            Case 2
                Call Me.subInsert(c.Values)

            Case 1
                Call Me.subUpdate(c.Values)
        End Select

        ' A log row is written for every change, whatever its tag, with the tag value stored as
        ' 更新内容.
        Call Me.subUpdateLog(c.tagValue, c.Values)

    End Sub

    Private Sub subUpdateLog(ByVal intClass As Integer, ByVal strValue() As String)

        ' Log rows in one save are numbered 1, 2, 3 in processing order, all sharing strUpdateNow.
        Me.intUpSeq += 1

        Dim strSQL As String = "INSERT INTO [Tマスタ更新ログ](処理日時,テーブル名,処理連番,更新内容,担当者,備考)"
        strSQL &= " VALUES('{0}', '{1}', {2}, {3}, '{4}', '{5}')"

        ' Single quotes in the worker name and the material code are doubled before being placed
        ' in the literal; the code goes into 備考.
        strSQL = String.Format(strSQL, _
                                Me.strUpdateNow, "M材料", Me.intUpSeq, intClass, _
                                Replace(Me.strWorker, "'", "''"), Replace(strValue(0), "'", "''"))

        Me.objDb.executeSqlCommand(strSQL)

    End Sub

    Private Sub subDelete(ByVal strValue() As String)

        Dim strSQL As String = "DELETE FROM [M材料] WHERE [材料コード]='{0}'"

        strSQL = String.Format(strSQL, Replace(strValue(0), "'", "''"))
        ' The DELETE statement is written to the log before it runs.
        Me.objSystem.log.LogOut(strSQL)
        Me.objSystem.db.executeSqlCommand(strSQL)

    End Sub

    Private Sub subInsert(ByVal strValue() As String)

        ' The select returns a table with the [M材料] schema, to which the new row is added and then
        ' saved through updateRecordset.
        Dim strSQL As String = "SELECT * FROM [M材料] WHERE [材料コード]='{0}'"
        strSQL = String.Format(strSQL, Replace(strValue(0), "'", "''"))
        Dim objData As DataTable = Me.objDb.getRecordset(strSQL)
        Dim objRow As DataRow = objData.NewRow
        objData.Rows.Add(objRow)

        objRow("材料コード") = strValue(0)
        objRow("材料名") = strValue(1)

        ' Empty stock, price and yield are stored as 0, while empty component values below are
        ' stored as DBNull.
        If strValue(2).Length > 0 Then
            objRow("在庫量") = strValue(2)
        Else
            objRow("在庫量") = 0
        End If

        If strValue(3).Length > 0 Then
            objRow("材料単価") = strValue(3)
        Else
            objRow("材料単価") = 0
        End If

        If strValue(4).Length > 0 Then
            objRow("歩留") = strValue(4)
        Else
            objRow("歩留") = 0
        End If

        Dim ii As Integer = 0
        ' Value index 5 maps to 化学成分1, index 6 to 化学成分2, and so on, one component per remaining
        ' grid column.
        For intCol As Integer = 5 To strValue.Length - 1
            ii += 1
            Dim strName As String = "化学成分" & ii.ToString
            If strValue(intCol).Length > 0 Then
                objRow(strName) = strValue(intCol)
            Else
                objRow(strName) = DBNull.Value
            End If
        Next


        ' A new row gets the same time for creation and update dates.
        objRow("登録日付") = Me.strUpdateNow
        objRow("更新日付") = Me.strUpdateNow

        Me.objDb.updateRecordset(objData)

    End Sub

    Private Sub subUpdate(ByVal strValue() As String)

        Dim strSQL As String = "SELECT * FROM [M材料] WHERE [材料コード]='{0}'"
        strSQL = String.Format(strSQL, Replace(strValue(0), "'", "''"))

        Dim objData As DataTable = Me.objDb.getRecordset(strSQL)

        ' If the code no longer exists in the table, the update is skipped silently, but
        ' subUpdateData still logs it.
        If objData.Rows.Count = 0 Then Exit Sub

        Dim objRow As DataRow = objData.Rows(0)

        objRow("材料名") = strValue(1)

        If strValue(2).Length > 0 Then
            objRow("在庫量") = strValue(2)
        Else
            objRow("在庫量") = 0
        End If

        If strValue(3).Length > 0 Then
            objRow("材料単価") = strValue(3)
        Else
            objRow("材料単価") = 0
        End If

        If strValue(4).Length > 0 Then
            objRow("歩留") = strValue(4)
        Else
            objRow("歩留") = 0
        End If

        Dim ii As Integer = 0
        For intCol As Integer = 5 To strValue.Length - 1
            ii += 1
            Dim strName As String = "化学成分" & ii.ToString
            If strValue(intCol).Length > 0 Then
                objRow(strName) = strValue(intCol)
            Else
                objRow(strName) = DBNull.Value
            End If
        Next

        ' Only the update date changes; the creation date keeps its stored value.
        objRow("更新日付") = Me.strUpdateNow

        Me.objDb.updateRecordset(objData)

    End Sub

End Class
