' Shows the product master table in a FarPoint Spread grid and lets the user export it to Excel,
' delete a product, or open child forms to add or edit a product or its composition. Load creates
' the form helper, defines the grid columns through objSpList and then fills the grid from the
' database. Each child form hides this form, and its Closed event runs subFormClosed, which shows
' this form again, reloads the list and restores the remembered cell. A delete removes the product
' row and its composition rows, then writes a row to the master update log.
Imports RALNONO.Common.Sys
Imports RALNONO.Common.SpreadParts
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports FarPoint.Win.Spread.CellType

Public Class frmSeihinMast

#Region "メンバー変数の宣言"
    Private objSystem As clsSystem
    Private objLog As clsLog
    Private objDb As clsDb
    Private objForm As clsForm
    Private strWorker As String
    ''' <summary>
    ''' Set only by cmdClose_Click; while it is False, FormClosing cancels every close, so the
    ''' window's own close box does not close the form.
    ''' </summary>
    Private flgClose As Boolean
    ''' <summary>
    ''' Copied from the system's demo flag; when True, subInitControl disables the new and delete
    ''' buttons, while the update, composition and Excel buttons stay enabled.
    ''' </summary>
    Private flgReadOnly As Boolean
#End Region

    Private objSpList As clsSpreadControl
    ''' <summary>
    ''' Passed to subSetPropaty as the row count of the grid.
    ''' </summary>
    Private Const CONST_MAX_LIST As Integer = 9999

    ''' <summary>
    ''' The active cell is saved before a child form opens and is restored after the reload; a row
    ''' of -1 means there is no cell to restore.
    ''' </summary>
    Private intActiveRow As Integer = 0
    Private intActiveCol As Integer = 0

    '''''初期化、終了（フォーム）
    Public Sub New(ByVal _objSystem As clsSystem, ByVal _strWorker As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        objSystem = _objSystem
        objLog = objSystem.log
        objDb = objSystem.db

        strWorker = _strWorker

        flgReadOnly = objSystem.flgDemo
    End Sub

    Private Sub frmKagakuSeibun_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The log line is written even when the close is cancelled.
        If flgClose = False Then e.Cancel = True
        objLog.logControl(Me, "フォームを閉じました")
    End Sub

    Private Sub frmKagakuSeibun_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        objLog.logControl(Me, "フォームを開きました")

        ' コントロールのデフォルト値を設定する
        objForm = New clsForm(1, objSystem, Me)

        ' スプレッドの初期化
        subInitSpList()

        '一覧表示
        subSpListData("")

        ' Runs after the grid is built and filled, and only sets which buttons are enabled.
        subInitControl()
    End Sub
    Private Sub subInitControl()
        If (flgReadOnly = True) Then
            cmdNew.Enabled = False
            cmdDelete.Enabled = False
        Else
            cmdNew.Enabled = True
            cmdDelete.Enabled = True
        End If
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        flgClose = True
        Me.Close()
    End Sub

    Private Sub subInitSpList()
        Dim f As New Font("MS ゴシック", 9.0F)
        Dim objColumn As clsSpreadColumn

        objSpList = New clsSpreadControl
        With objSpList
            '列情報を設定する
            objColumn = New clsSpreadColumn(clsSpreadColumn.cellType.typeText, "製品ｺｰﾄﾞ", "", True, 10, 1)
            objColumn.colCharset = FarPoint.Win.Spread.CellType.CharacterSet.Numeric
            objColumn.colFont = f
            objColumn.colMaxLength = 4
            .subSetColumn(objColumn)

            objColumn = New clsSpreadColumn(clsSpreadColumn.cellType.typeText, "製品名", "", True, 30, 0)
            objColumn.colFont = f
            objColumn.colMaxLength = 64
            .subSetColumn(objColumn)

            ' Accepts values from 99 to 999999 and is filled from the 生産重量 field.
            objColumn = New clsSpreadColumn(clsSpreadColumn.cellType.typeNumber, "製品重量", "", True, 10, 2)
            objColumn.colFont = f
            objColumn.colMaxValue = 999999
            objColumn.colMinValue = 99
            .subSetColumn(objColumn)

            objColumn = New clsSpreadColumn(clsSpreadColumn.cellType.typeText, "備考", "", True, 49, 0)
            objColumn.colFont = f
            objColumn.colMaxLength = 200
            .subSetColumn(objColumn)

            '行数、行の高さ、列見出しの幅を設定する
            .subSetPropaty(25, CONST_MAX_LIST, 10, False)

            'スプレッドを作成する
            .subMakeSpread(Me.spList)

            'スプレッドにデータを設定する
            .subSetSpread(Me)
        End With
    End Sub

    '一覧表示
    Private Sub subQuery()
        ' The filter is always empty, so a refresh always reloads every product.
        Dim strWhere As String = ""

        objForm.subSetMousePointer(1)
        subSpListData(strWhere)
        objForm.subSetMousePointer(0)
    End Sub

    '一覧表示
    Private Sub subSpListData(ByVal strWhere As String)
        Dim dt As DataTable
        Dim itmCode As String

        ' With an empty strWhere the query is the plain SELECT followed by ORDER BY [製品コード]; a
        ' non-empty strWhere is inserted as is after WHERE.
        itmCode = "SELECT [製品コード],[製品名],[生産重量],[備考] FROM [M製品]"
        If (strWhere.Length > 0) Then
            itmCode = itmCode & " WHERE " & strWhere
        End If
        itmCode = itmCode & " ORDER BY [製品コード]"

        '一覧データを取得
        dt = objDb.getRecordset(itmCode)

        'データがあるかどうかを確認
        If (dt Is Nothing) Then
            ' If getRecordset returns Nothing, the grid is emptied, and the exit happens before
            ' SuspendLayout is called.
            objSpList.subSetRows(0)
            Exit Sub
        End If

        '一覧にデータを表示する
        Dim intI As Integer
        Dim dr As DataRow
        Dim strBuf As String
        spList.SuspendLayout()
        intI = 0
        ' Each row becomes four tab-separated values in grid column order, with null fields turned
        ' into empty text, and the row Tag keeps the product code.
        For Each dr In dt.Rows
            strBuf = ""
            strBuf &= dr("製品コード") & vbTab
            strBuf &= objDb.Nz(dr("製品名"), "") & vbTab
            strBuf &= objDb.Nz(dr("生産重量"), "") & vbTab
            strBuf &= objDb.Nz(dr("備考"), "")
            objSpList.subSetRowData(intI, strBuf)
            spList.ActiveSheet.Rows(intI).Tag = dr("製品コード")
            intI += 1
        Next

        'データが無い場合
        If (intI = 0) Then
            ' If the query returned no rows, the grid is cut to zero rows.
            objSpList.subSetRows(0)
        End If
        spList.ResumeLayout()
    End Sub

#Region "コントロールイベント"
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Dim strFileName As String

        '保存するファイル名を取得する
        strFileName = objSystem.funcGetExcelFile()

        'EXCELに保存する
        objForm.subSetMousePointer(1)
        ' The grid contents are written to the file name chosen through objSystem.
        objSpList.subSaveExcel(strFileName)
        objForm.subSetMousePointer(0)
    End Sub
    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        objLog.logControl(cmdNew, "追加")

        ' With no active cell the row is set to -1, so subFormClosed skips restoring the cell.
        If (spList.ActiveSheet.ActiveCell Is Nothing) Then
            intActiveRow = -1
        Else
            intActiveRow = spList.ActiveSheet.ActiveCell.Row.Index
            intActiveCol = spList.ActiveSheet.ActiveCell.Column.Index
        End If

        ' An empty code tells the registration form to create a new product.
        Dim frm As New frmSeihinMastRegist(objSystem, strWorker, "")
        AddHandler frm.Closed, AddressOf subFormClosed
        frm.Show()
        Me.Hide()
    End Sub
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        objLog.logControl(cmdDelete, "削除")

        ' An empty grid has no row to delete.
        If (spList.ActiveSheet.RowCount = 0) Then
            Exit Sub
        End If

        Dim intRow As Integer
        Dim strBuf As String
        intRow = spList.ActiveSheet.ActiveRowIndex
        ' For code 0012 with name X, the prompt reads "[0012] X を本当に削除しますか？", and choosing Cancel
        ' stops the delete.
        strBuf = "[" & spList.ActiveSheet.Cells(intRow, 0).Text & "] " & spList.ActiveSheet.Cells(intRow, 1).Text
        If (objForm.funcQuestionBox(strBuf & "を本当に削除しますか？") = MsgBoxResult.Cancel) Then
            Exit Sub
        End If

        ' Single quotes in the code are doubled to keep the SQL literal intact; the product row is
        ' deleted first, then its composition rows with the same code.
        strBuf = "DELETE FROM [M製品] WHERE [製品コード]='" & Replace(spList.ActiveSheet.Cells(intRow, 0).Text, "'", "''") & "'"
        objDb.executeSqlCommand(strBuf)

        strBuf = "DELETE FROM [M配合構成] WHERE [製品コード]='" & Replace(spList.ActiveSheet.Cells(intRow, 0).Text, "'", "''") & "'"
        objDb.executeSqlCommand(strBuf)

        ' The log entry uses the delete tag and the code of the deleted row, and the list is then
        ' reloaded.
        subUpdateLog(clsSpreadControl.Tag.delete, spList.ActiveSheet.Cells(intRow, 0).Text)

        subQuery()
    End Sub
    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        objLog.logControl(cmdUpdate, "修正")

        If (spList.ActiveSheet.RowCount = 0) Then
            Exit Sub
        End If

        intActiveRow = spList.ActiveSheet.ActiveCell.Row.Index
        intActiveCol = spList.ActiveSheet.ActiveCell.Column.Index

        Dim intRow As Integer
        Dim strCode As String
        intRow = spList.ActiveSheet.ActiveRowIndex
        strCode = spList.ActiveSheet.Cells(intRow, 0).Text

        ' Passing the selected code opens the registration form on that existing product.
        Dim frm As New frmSeihinMastRegist(objSystem, strWorker, strCode)
        AddHandler frm.Closed, AddressOf subFormClosed
        frm.Show()
        Me.Hide()
    End Sub
    Private Sub cmdKousei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKousei.Click
        objLog.logControl(cmdKousei, "原料構成")

        If (spList.ActiveSheet.RowCount = 0) Then
            Exit Sub
        End If

        intActiveRow = spList.ActiveSheet.ActiveCell.Row.Index
        intActiveCol = spList.ActiveSheet.ActiveCell.Column.Index

        Dim intRow As Integer
        Dim strCode As String
        intRow = spList.ActiveSheet.ActiveRowIndex
        strCode = spList.ActiveSheet.Cells(intRow, 0).Text

        ' Opens the composition editor for the selected product.
        Dim frm As New frmSeihinKouseiMast(objSystem, strWorker, strCode)
        AddHandler frm.Closed, AddressOf subFormClosed
        frm.Show()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Shared by all three child forms. The list is reloaded before SetActiveCell, because the
    ''' reload rewrites the rows.
    ''' </summary>
    Private Sub subFormClosed(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Show()
        subQuery()

        If (intActiveRow < 0) Then
            Exit Sub
        End If
        spList.ActiveSheet.SetActiveCell(intActiveRow, intActiveCol)

    End Sub

    ''' <summary>
    ''' Writes one update log row with table name M製品, sequence number fixed at 1, intClass as the
    ''' update type, and the worker and code with quotes doubled; the timestamp is the text
    ''' String.Format makes from Now.
    ''' </summary>
    Private Sub subUpdateLog(ByVal intClass As Integer, ByVal strCode As String)
        Dim strBuf As String

        strBuf = "INSERT INTO [Tマスタ更新ログ](処理日時,テーブル名,処理連番,更新内容,担当者,備考)"
        strBuf &= " VALUES('{0}', '{1}', {2}, {3}, '{4}', '{5}')"
        strBuf = String.Format(strBuf, Now(), "M製品", 1, intClass, Replace(strWorker, "'", "''"), Replace(strCode, "'", "''"))
        objDb.executeSqlCommand(strBuf)
    End Sub
#End Region

End Class
