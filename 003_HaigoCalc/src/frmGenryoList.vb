''' <summary>
''' Lists every row of the M材料 table, ordered by 材料コード, in a grid and lets the user pick one. The
''' constructor takes the shared system object and builds the component list. On Load the form is
''' sized around spList, the grid columns are defined from that component list, and then the rows
''' are filled. Each row's Tag holds its material code. The select button copies the active row's
''' Tag into strSelectGenryoCode and closes the form, so a caller reads that field after the form
''' closes; it stays empty if cmdClose is used instead.
''' </summary>
Public Class frmGenryoList

    Const CONST_MAX_LIST As Integer = 999

    Dim objSystem As New RALNONO.Common.Sys.clsSystem
    Dim objLog As RALNONO.Common.Sys.clsLog
    Dim objDb As RALNONO.Common.Sys.clsDb
    Dim objForm As RALNONO.Common.Sys.clsForm
    Private objKagakuSeibun As clsKagakuSeibun

    Dim objSpList As RALNONO.Common.SpreadParts.clsSpreadControl
    Public strSelectGenryoCode As String = ""

    Public Sub New(ByVal _objSystem As RALNONO.Common.Sys.clsSystem)
        ' この呼び出しは、デザイナで必要です。
        Me.InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        ' パラメータを保持
        objSystem = _objSystem
        ' The log and database objects come from the shared system object; objDb runs the query
        ' and the Nz null replacement.
        objLog = objSystem.log
        objDb = objSystem.db

        ' 成分配列の初期設定
        objKagakuSeibun = New clsKagakuSeibun(objSystem)

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()

    End Sub

    Private Sub frmGenryoList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '初期設定
        objForm = New RALNONO.Common.Sys.clsForm(objSystem, Me)
        objForm.subResizeForm(spList)

        '初期処理
        subInitForm()

    End Sub

    Private Sub subInitForm()
        '画面初期設定
        subInitSpList()

        'データを一覧にセット
        subSpListData()

    End Sub

    Private Sub subInitSpList()
        objSpList = New RALNONO.Common.SpreadParts.clsSpreadControl
        With objSpList
            ' スプレッドの項目の設定
            Dim objSprCol As RALNONO.Common.SpreadParts.clsSpreadColumn
            Dim i As Integer
            Dim kagakuName As String
            ' ヘッダー
            objSprCol = New RALNONO.Common.SpreadParts.clsSpreadColumn(1, "ｺｰﾄﾞ", "原料", True, 6, 1)
            .subSetColumn(objSprCol)

            objSprCol = New RALNONO.Common.SpreadParts.clsSpreadColumn(1, "名称", "原料", True, 15, 0)
            .subSetColumn(objSprCol)

            objSprCol = New RALNONO.Common.SpreadParts.clsSpreadColumn(10, "単価", "", True, 8, 2)
            .subSetColumn(objSprCol)

            objSprCol = New RALNONO.Common.SpreadParts.clsSpreadColumn(0, "在庫量" & vbCrLf & "(Kg)", "", True, 8, 2)
            .subSetColumn(objSprCol)

            ' 成分欄設定
            For i = 0 To objKagakuSeibun.len - 1
                kagakuName = objKagakuSeibun.getName(i)
                If kagakuName.Length = 0 Then
                    kagakuName = " "
                End If
                objSprCol = New RALNONO.Common.SpreadParts.clsSpreadColumn(RALNONO.Common.SpreadParts.clsSpreadColumn.cellType.typeNumber, kagakuName, "成分値 (%)", True, 6, 2)
                objSprCol.subSetNumberPorpaty(2, 0, 99999)
                .subSetColumn(objSprCol)

            Next

            '操作環境設定
            .subSetPropaty(25, CONST_MAX_LIST, 10, False)

            ' スプレッド作成
            .subMakeSpread(spList)
            .subSetSpread(Me)

            ' データ選択設定(先頭データ選択状態
            .subSetSelectction(0)

            'ソート編集可能
            .subSetAutoSort(True)

        End With

    End Sub

    Private Sub subSpListData()
        Dim strSQL As String
        Dim rs As DataTable

        Dim aryData As String
        Dim Column As String

        ' A Nothing result and a table with no rows both end with the grid set to zero rows.
        strSQL = "SELECT * FROM [M材料] ORDER BY 材料コード"
        rs = objDb.getRecordset(strSQL)
        If rs Is Nothing Then
            'データなし処理
            objSpList.subSetRows(0)
            Exit Sub

        End If

        spList.SuspendLayout()

        ' カウンタ
        Dim index As Integer = 0

        For Each row As DataRow In rs.Rows

            ' 追加データの設定
            aryData = ""
            aryData &= objDb.Nz(row("材料コード"), "") & vbTab
            aryData &= objDb.Nz(row("材料名"), "") & vbTab
            aryData &= objDb.Nz(row("材料単価"), "") & vbTab
            aryData &= objDb.Nz(row("在庫量"), "") & vbTab

            ' 成分の設定
            For i As Integer = 1 To objKagakuSeibun.len
                Column = "化学成分" & i.ToString
                aryData &= objDb.Nz(row(Column), "") & vbTab
            Next

            ' データ設定
            objSpList.subSetRowData(index, aryData)

            ' The code is also stored in the row Tag, and cmdSelect_Click reads it from there
            ' rather than from a cell.
            spList.ActiveSheet.Rows(index).Tag() = objDb.Nz(row("材料コード"), "")

            index += 1

        Next

        ' Reached when the query returned a table with no rows.
        If index = 0 Then
            objSpList.subSetRows(0)
        End If


        spList.ResumeLayout()

    End Sub

    Private Sub cmdSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelect.Click

        Dim SprdDataList As FarPoint.Win.Spread.SheetView = spList.ActiveSheet

        ' With no rows there is nothing to select, so the form stays open and the selected code
        ' stays unchanged.
        If SprdDataList.RowCount = 0 Then
            Exit Sub
        End If
        ' The selection is the sheet's active row, not necessarily a highlighted range.
        Dim idx As Integer = SprdDataList.ActiveRow.Index

        strSelectGenryoCode = SprdDataList.Rows(idx).Tag()

        Me.Close()

    End Sub
End Class
