Imports RALNONO.Common.Sys
Imports RALNONO.Common.SpreadParts

''' <summary>
''' Product master editor: a one-row grid holds the M製品 header fields and a second grid holds one
''' row per chemical component with target, max and min; saving checks the input, writes the whole
''' row in one parameterised INSERT or UPDATE, logs it to Tマスタ更新ログ and closes.
''' </summary>
Public Class frmSeihinMastRegist

    Private objSystem As clsSystem
    Private objLog As clsLog
    Private objDb As clsDb
    Private objForm As clsForm

    ''' <summary>
    ''' Used only as 担当者 in the update log row.
    ''' </summary>
    Private strWorker As String
    Private strSeihinCode As String             '空文字＝新規
    ''' <summary>
    ''' Fixed at construction from an empty code; it decides whether the code cell is editable,
    ''' whether a row is loaded, whether duplicates are checked, and INSERT versus UPDATE.
    ''' </summary>
    Private flgNew As Boolean
    Private flgClose As Boolean
    ''' <summary>
    ''' Taken from objSystem.flgDemo; it only disables cmdSave, and the grids stay editable.
    ''' </summary>
    Private flgReadOnly As Boolean              '参照のみ（試用版）
    ''' <summary>
    ''' Set by a Change on either grid and cleared at the end of Load, so only later edits trigger
    ''' the close confirmation.
    ''' </summary>
    Private flgChanged As Boolean

    Private objKagakuSeibun As clsKagakuSeibun
    Private objSpSeihin As clsSpreadControl     '製品（1行）
    Private objSpList As clsSpreadControl       '化学成分ごとの目標値・規格値

    Private Const CONST_MAX_LIST As Integer = 20

    ''' <summary>
    ''' _strCode "" opens an empty product for adding; otherwise the M製品 row with that code is
    ''' edited and its code cannot be changed.
    ''' </summary>
    Public Sub New(ByVal _objSystem As clsSystem, ByVal _strWorker As String, ByVal _strCode As String)

        InitializeComponent()
        objSystem = _objSystem
        objLog = objSystem.log
        objDb = objSystem.db
        strWorker = _strWorker
        strSeihinCode = _strCode
        flgNew = (strSeihinCode.Length = 0)

        objKagakuSeibun = New clsKagakuSeibun(objSystem)
        flgReadOnly = objSystem.flgDemo
    End Sub

    Private Sub frmSeihinMastRegist_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only cmdClose and a finished save set flgClose.
        If flgClose = False Then
            e.Cancel = True
        End If
        objLog.logControl(Me, "フォームを閉じました")
    End Sub

    Private Sub frmSeihinMastRegist_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        objLog.logControl(Me, "フォームを開きました")
        objForm = New clsForm(1, objSystem, Me)
        objForm.subResizeForm(Panel3)

        ' Both grids are built first because subSpData fills them through objSpSeihin and
        ' objSpList.
        Call subInitSpSeihin()
        Call subInitSpList()
        Call subSpData()

        ' 試用版では保存できない
        cmdSave.Enabled = Not flgReadOnly
        flgChanged = False
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        If flgChanged Then
            If objForm.funcQuestionBox("保存されていませんが、本当に閉じますか？") = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If
        flgClose = True
        Me.Close()
    End Sub

    '
    '   スプレッドの初期処理（製品）
    '
    Private Sub subInitSpSeihin()
        Dim objCol As clsSpreadColumn

        objSpSeihin = New clsSpreadControl
        With objSpSeihin
            ' The code is the key: typed only for a new product.
            objCol = New clsSpreadColumn(clsSpreadColumn.cellType.typeText, "製品ｺｰﾄﾞ", "", Not flgNew, 8, 1)
            ' A numeric charset also makes clsSpreadControl's edit-mode handler turn the IME off
            ' for this cell.
            objCol.colCharset = FarPoint.Win.Spread.CellType.CharacterSet.Numeric
            objCol.colMaxLength = 4
            .subSetColumn(objCol)

            objCol = New clsSpreadColumn(clsSpreadColumn.cellType.typeText, "製品名", "", False, 30, 0)
            objCol.colMaxLength = 64
            .subSetColumn(objCol)

            objCol = New clsSpreadColumn(clsSpreadColumn.cellType.typeNumber, "生産重量", "", False, 10, 2)
            objCol.subSetNumberPorpaty(0, 99, 999999)
            .subSetColumn(objCol)

            objCol = New clsSpreadColumn(clsSpreadColumn.cellType.typeText, "備考", "", False, 40, 0)
            objCol.colMaxLength = 200
            .subSetColumn(objCol)

            ' One row only: no row header and no scroll bars.
            .subSetPropaty(1, 1, 10, False)
            .subMakeSpread(Me.spSeihin)
            .subSetSpread(Me)
        End With
    End Sub

    '
    '   スプレッドの初期処理（化学成分）
    '
    Private Sub subInitSpList()
        Dim objCol As clsSpreadColumn

        objSpList = New clsSpreadControl
        With objSpList
            ' The name column is read-only; row k follows clsKagakuSeibun's order k, which
            ' subSpData and cmdSave both rely on.
            objCol = New clsSpreadColumn(clsSpreadColumn.cellType.typeText, "化学成分", "", True, 10, 1)
            .subSetColumn(objCol)

            objCol = New clsSpreadColumn(clsSpreadColumn.cellType.typeNumber, "目標値 (%)", "", False, 12, 2)
            objCol.subSetNumberPorpaty(2, 0, 99999)
            .subSetColumn(objCol)

            ' Column 2 is the maximum and column 3 the minimum, so this order must match the 最大/最小
            ' mapping in subSpData and cmdSave.
            objCol = New clsSpreadColumn(clsSpreadColumn.cellType.typeNumber, "最大 (%)", "規格値", False, 12, 2)
            objCol.subSetNumberPorpaty(2, 0, 99999)
            .subSetColumn(objCol)

            objCol = New clsSpreadColumn(clsSpreadColumn.cellType.typeNumber, "最小 (%)", "規格値", False, 12, 2)
            objCol.subSetNumberPorpaty(2, 0, 99999)
            .subSetColumn(objCol)

            .subSetPropaty(25, CONST_MAX_LIST, 10, False)
            .subMakeSpread(Me.spList)
            .subSetSpread(Me)
        End With
    End Sub

    '
    '   データ表示：成分 k（0 から）は 化学成分{k+1}, 規格値{k+1}最大, 規格値{k+1}最小
    '
    Private Sub subSpData()
        ' This stays Nothing for a new product or when no row matches the code; the component rows
        ' then show names only.
        Dim objRow As DataRow = Nothing
        Dim strWk As String
        Dim i As Integer

        If Not flgNew Then
            Dim objTbl As DataTable = objDb.getRecordset("SELECT * FROM [M製品] WHERE [製品コード]=?", strSeihinCode)
            If objTbl IsNot Nothing AndAlso objTbl.Rows.Count > 0 Then
                objRow = objTbl.Rows(0)
                strWk = objDb.Nz(objRow("製品コード"), "") & vbTab
                strWk &= objDb.Nz(objRow("製品名"), "") & vbTab
                strWk &= objDb.Nz(objRow("生産重量"), "") & vbTab
                strWk &= objDb.Nz(objRow("備考"), "")
                objSpSeihin.subSetRowData(0, strWk)
            End If
        End If

        ' With no components the grid is emptied, and the loop below is skipped.
        If objKagakuSeibun.len = 0 Then
            objSpList.subSetRows(0)
            Exit Sub
        End If

        ' For example, k = 1 reads 化学成分2, 規格値2最大 and 規格値2最小 into columns 1, 2 and 3 of row 1.
        For i = 0 To objKagakuSeibun.len - 1
            strWk = objKagakuSeibun.getName(i)
            If objRow IsNot Nothing Then
                strWk &= vbTab & objDb.Nz(objRow("化学成分" & (i + 1)), "")
                strWk &= vbTab & objDb.Nz(objRow("規格値" & (i + 1) & "最大"), "")
                strWk &= vbTab & objDb.Nz(objRow("規格値" & (i + 1) & "最小"), "")
            End If
            objSpList.subSetRowData(i, strWk)
        Next
    End Sub

    Private Sub spSeihin_Change(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles spSeihin.Change
        flgChanged = True
    End Sub

    Private Sub spList_Change(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles spList.Change
        flgChanged = True
    End Sub

    '
    '   保存
    '
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        objLog.logControl(cmdSave, "保存")

        ' In edit mode this cell holds the loaded code; if no row was found it is blank and the
        ' save stops with the missing-code message.
        Dim strCode As String = Trim(spSeihin.ActiveSheet.Cells(0, 0).Text)
        Dim strName As String = Trim(spSeihin.ActiveSheet.Cells(0, 1).Text)

        If strCode.Length = 0 Then
            objForm.funcErrorBox("製品コードが未入力です")
            Exit Sub
        End If
        If strName.Length = 0 Then
            objForm.funcErrorBox("製品名が未入力です")
            Exit Sub
        End If
        ' A duplicate check is needed only for a new code, since an existing code cannot be
        ' edited.
        If flgNew Then
            Dim objTbl As DataTable = objDb.getRecordset("SELECT [製品コード] FROM [M製品] WHERE [製品コード]=?", strCode)
            If objTbl IsNot Nothing AndAlso objTbl.Rows.Count > 0 Then
                objForm.funcErrorBox("製品コード[" & strCode & "]は既に登録されています")
                Exit Sub
            End If
        End If

        ' Column names and values in the same order; blank numbers are stored as NULL.
        Dim lstCol As New List(Of String)
        Dim lstVal As New List(Of Object)
        lstCol.Add("製品名") : lstVal.Add(strName)
        lstCol.Add("生産重量") : lstVal.Add(funcGetNumber(spSeihin, 0, 2))
        ' 備考 is stored as the cell text, so a blank note is saved as "" rather than NULL.
        lstCol.Add("備考") : lstVal.Add(spSeihin.ActiveSheet.Cells(0, 3).Text)
        For i As Integer = 0 To objKagakuSeibun.len - 1
            lstCol.Add("化学成分" & (i + 1)) : lstVal.Add(funcGetNumber(spList, i, 1))
            lstCol.Add("規格値" & (i + 1) & "最大") : lstVal.Add(funcGetNumber(spList, i, 2))
            lstCol.Add("規格値" & (i + 1) & "最小") : lstVal.Add(funcGetNumber(spList, i, 3))
        Next

        Dim strSQL As String
        Dim intClass As Integer
        If flgNew Then
            ' The code goes first in both lists so that the columns and values stay paired.
            lstCol.Insert(0, "製品コード") : lstVal.Insert(0, strCode)
            ' Space(n) gives n spaces, each becomes ",?", and Mid from 2 drops the leading comma;
            ' with two components there are 3 + 6 + 1 = 10 columns, giving ten ? marks.
            strSQL = "INSERT INTO [M製品]([" & String.Join("],[", lstCol) & "]) VALUES(" & Mid(Replace(Space(lstCol.Count), " ", ",?"), 2) & ")"
            intClass = clsSpreadControl.Tag.add
        Else
            ' The code is appended last to fill the WHERE placeholder, as in "SET
            ' [製品名]=?,...,[規格値2最小]=? WHERE [製品コード]=?".
            lstVal.Add(strCode)
            strSQL = "UPDATE [M製品] SET [" & String.Join("]=?,[", lstCol) & "]=? WHERE [製品コード]=?"
            intClass = clsSpreadControl.Tag.edit
        End If

        ' On failure flgClose stays False and the form remains open with the user's edits.
        If objDb.executeSqlCommand(strSQL, lstVal.ToArray()) = False Then
            objForm.funcErrorBox("保存できませんでした")
            Exit Sub
        End If

        '   更新ログ
        strSQL = "INSERT INTO [Tマスタ更新ログ](処理日時,テーブル名,処理連番,更新内容,担当者,備考) VALUES(?,?,?,?,?,?)"
        ' 処理連番 is always 1, 更新内容 is the add or edit tag and 備考 is the product code; the return
        ' value is not checked, so the form closes either way.
        objDb.executeSqlCommand(strSQL, CStr(Now()), "M製品", 1, intClass, strWorker, strCode)

        flgClose = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns DBNull for a blank cell, or for a row past the sheet's RowCount, so the column is
    ''' stored as NULL; otherwise it returns the cell's Value as a Double.
    ''' </summary>
    Private Function funcGetNumber(ByVal sp As FarPoint.Win.Spread.FpSpread, ByVal row As Integer, ByVal col As Integer) As Object
        If row >= sp.ActiveSheet.RowCount OrElse sp.ActiveSheet.Cells(row, col).Text.Length = 0 Then
            Return DBNull.Value
        End If
        Return CDbl(sp.ActiveSheet.Cells(row, col).Value)
    End Function

End Class
