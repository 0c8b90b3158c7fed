' Shows one product's header row and the raw materials that make it up, and lets the user open a
' material picker, delete a material, save or close. The constructor loads the chemical component
' list and the composition object (objGenryoKousei) for the given product code. Load builds both
' grids with one column per component before filling them from the database. The composition
' object holds the material codes and the unsaved-changes flag. It is handed to the picker dialog,
' and the material grid is rebuilt from its codes after that dialog closes and after each delete.
Imports RALNONO.Common.Sys
Imports FarPoint.Win.Spread

Public Class frmSeihinKouseiMast
    Dim objSystem As clsSystem
    Dim objLog As clsLog
    Dim objDb As clsDb
    Dim objForm As clsForm

    Dim strWorker As String
    Dim strSeibinCode As String
    ''' <summary>
    ''' While False, FormClosing cancels the close. Only the Close and Save buttons set it, so the
    ''' title-bar button cannot close the form.
    ''' </summary>
    Dim flgClose As Boolean
    Dim flgReadOnly As Boolean

    Dim objSpSeihin As RALNONO.Common.SpreadParts.clsSpreadControl
    Dim objSpList As RALNONO.Common.SpreadParts.clsSpreadControl

    Dim objKagakuSeibun As clsKagakuSeibun
    Dim objGenryoKousei As clsGenryoKousei

    Const CONST_MAX_LIST As Integer = 20
    Dim intUpSeq As Integer = 0

    Public Sub New(ByVal _objSystem As clsSystem, ByVal _strWorker As String, ByVal _strSeibinCode As String)
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        objSystem = _objSystem
        objLog = objSystem.log
        objDb = objSystem.db
        strWorker = _strWorker
        strSeibinCode = _strSeibinCode

        objKagakuSeibun = New clsKagakuSeibun(objSystem)
        objGenryoKousei = New clsGenryoKousei(objSystem, strWorker, strSeibinCode)
        ' Read-only mode follows the system demo flag; subInitControl applies it on Load by
        ' disabling Save and Delete.
        flgReadOnly = objSystem.flgDemo

    End Sub

    ''' <summary>
    ''' The log line is written even when the close is cancelled.
    ''' </summary>
    Private Sub frmSeihinMastRegist_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If flgClose = False Then
            e.Cancel = True
        End If
        objLog.logControl(Me, "フォームを閉じました")
    End Sub

    ''' <summary>
    ''' The init routines must run before the data routines, because the data routines write rows
    ''' into objSpSeihin and objSpList, which the init routines create.
    ''' </summary>
    Private Sub frmKagakuSeibun_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        objLog.logControl(Me, "フォームを開きました")
        objForm = New clsForm(1, objSystem, Me)
        objForm.subResizeForm(Panel3)

        Call subInitSpSeihin()
        Call subInitSpList()


        Call subSpSeihinData()
        Call subSpListData()

        Call subInitControl()

    End Sub

    Private Sub subInitControl()
        If flgReadOnly Then
            cmdSave.Enabled = False
            cmdDelete.Enabled = False
        Else
            cmdSave.Enabled = True
            cmdDelete.Enabled = True
        End If

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' The confirmation is only asked when the composition has unsaved changes; otherwise the
        ' form closes at once.
        If objGenryoKousei.flgDarty = True Then
            If objForm.funcQuestionBox("保存されていませんが、本当に閉じますか？") = vbCancel Then
                'キャンセル
                Exit Sub
            End If
        End If

        flgClose = True
        Me.Close()
    End Sub

    Private Sub subInitSpSeihin()

        Dim objFont As Font
        objFont = New Font("MS ゴシック", 9)

        objSpSeihin = New RALNONO.Common.SpreadParts.clsSpreadControl

        Dim objCol As RALNONO.Common.SpreadParts.clsSpreadColumn
        With objSpSeihin
            ' There are three fixed columns, then one per component, in the same order
            ' subSpSeihinData writes its tab-separated fields. With 5 components that makes 8
            ' columns and 8 fields.
            objCol = New RALNONO.Common.SpreadParts.clsSpreadColumn(1, "製品ｺｰﾄﾞ", "", True, 8, 1)
            .subSetColumn(objCol)
            objCol = New RALNONO.Common.SpreadParts.clsSpreadColumn(1, "製品名", "", True, 22, 0)
            .subSetColumn(objCol)
            objCol = New RALNONO.Common.SpreadParts.clsSpreadColumn(0, "製品重量", "", True, 8, 2)
            .subSetColumn(objCol)

            Dim i As Integer
            Dim strKagaku As String

            For i = 0 To objKagakuSeibun.len - 1
                strKagaku = objKagakuSeibun.getName(i)
                ' An empty component name becomes a single space, so the column header text is
                ' never empty.
                If strKagaku.Length = 0 Then
                    strKagaku = " "
                End If
                objCol = New RALNONO.Common.SpreadParts.clsSpreadColumn(0, strKagaku, "目標値 (%)", True, 6, 2)
                objCol.subSetNumberPorpaty(2, 0, 99999)
                .subSetColumn(objCol)
            Next

            .subSetPropaty(25, CONST_MAX_LIST, 10, False)
            .subMakeSpread(Me.spSeihin)
            .subSetSpread(Me)

        End With
        objFont.Dispose()
    End Sub

    Private Sub subInitSpList()

        Dim objFont As Font
        objFont = New Font("MS ゴシック", 9)

        objSpList = New RALNONO.Common.SpreadParts.clsSpreadControl

        Dim objCol As RALNONO.Common.SpreadParts.clsSpreadColumn
        With objSpList
            ' There are four fixed columns (code, name, unit price, yield), then one per
            ' component, matching the field order built in subSpListData.
            objCol = New RALNONO.Common.SpreadParts.clsSpreadColumn(1, "原料" & vbCrLf & "ｺｰﾄﾞ", "", True, 6, 1)
            .subSetColumn(objCol)
            objCol = New RALNONO.Common.SpreadParts.clsSpreadColumn(1, "原料名", "", True, 18, 0)
            .subSetColumn(objCol)
            objCol = New RALNONO.Common.SpreadParts.clsSpreadColumn(10, "単価", "", True, 8, 2)
            .subSetColumn(objCol)
            objCol = New RALNONO.Common.SpreadParts.clsSpreadColumn(0, "歩留" & vbCrLf & "(%)", "", True, 6, 2)
            .subSetColumn(objCol)

            Dim i As Integer
            Dim strKagaku As String

            For i = 0 To objKagakuSeibun.len - 1
                strKagaku = objKagakuSeibun.getName(i)
                If strKagaku.Length = 0 Then
                    strKagaku = " "
                End If
                objCol = New RALNONO.Common.SpreadParts.clsSpreadColumn(0, strKagaku, "成分値 (%)", True, 6, 2)
                objCol.subSetNumberPorpaty(2, 0, 99999)
                .subSetColumn(objCol)
            Next

            .subSetPropaty(25, CONST_MAX_LIST, 10, False)
            .subMakeSpread(Me.spList)
            .subSetSpread(Me)

        End With
        objFont.Dispose()
    End Sub

    Private Sub subSpSeihinData()
        Dim strSQL As String

        ' Single quotes in the code are doubled so the value stays inside the SQL string literal.
        strSQL = "SELECT * FROM [M製品] WHERE [製品コード]='" & Replace(strSeibinCode, "'", "''") & "'"

        Dim objTbl As DataTable
        objTbl = objDb.getRecordset(strSQL)
        ' A failed query or an unknown product leaves the header grid unfilled.
        If objTbl Is Nothing Then
            Exit Sub
        End If

        If objTbl.Rows.Count = 0 Then
            'データなし
            Exit Sub
        End If

        Dim objRow As DataRow
        objRow = objTbl.Rows(0)

        Dim strWk As String
        strWk = ""
        strWk = strWk & objDb.Nz(objRow("製品コード"), "") & vbTab
        strWk = strWk & objDb.Nz(objRow("製品名"), "") & vbTab
        strWk = strWk & objDb.Nz(objRow("生産重量"), "")
        Dim i As Integer
        ' Database columns are numbered 化学成分1 to 化学成分N, while grid columns use the 0-based index
        ' from getName. The component at index i therefore maps to 化学成分(i+1).
        For i = 1 To objKagakuSeibun.len
            strWk = strWk & vbTab & objDb.Nz(objRow("化学成分" & i), "")
        Next
        ' Only row 0 is used; the tab-separated fields fill the columns left to right.
        objSpSeihin.subSetRowData(0, strWk)

    End Sub

    Private Sub subSpListData()
        Dim intCnt As Integer
        intCnt = 0
        ' With no material codes, the row count is set to 0, which clears any earlier list.
        If objGenryoKousei.arrayGenryo.Count = 0 Then
            'データなし
            objSpList.subSetRows(0)
            Exit Sub
        End If
        Dim strGenryo As String
        Dim strSQL As String
        ' Each code is queried separately, in list order. intCnt counts only the materials that
        ' were found, so rows stay contiguous. For codes A, B, C with B missing, A goes to row 0,
        ' C to row 1, and the row count becomes 2.
        For Each strGenryo In objGenryoKousei.arrayGenryo
            strSQL = "SELECT * FROM M材料 WHERE 材料コード='" & Replace(strGenryo, "'", "''") & "'"

            Dim objTbl As DataTable
            objTbl = objDb.getRecordset(strSQL)
            ' A failed query or an unknown material code is skipped, so materials
            ' after it are still written.
            If objTbl Is Nothing Then
                Continue For
            End If

            If objTbl.Rows.Count = 0 Then
                'データなし
                Continue For
            End If

            Dim intWk As Integer
            intWk = 0
            Dim objRow As DataRow
            objRow = objTbl.Rows(0)

            Dim strWk As String
            Dim strKagaku As String
            strWk = ""
            strWk = strWk & objDb.Nz(objRow("材料コード"), "") & vbTab
            strWk = strWk & objDb.Nz(objRow("材料名"), "") & vbTab
            strWk = strWk & objDb.Nz(objRow("材料単価"), "") & vbTab
            strWk = strWk & objDb.Nz(objRow("歩留"), "") & vbTab
            Dim intKagaku As Integer
            For intKagaku = 1 To objKagakuSeibun.len
                strKagaku = "化学成分" & intKagaku.ToString
                strWk = strWk & objDb.Nz(objRow(strKagaku), "") & vbTab
            Next
            objSpList.subSetRowData(intCnt, strWk)
            intCnt = intCnt + 1
        Next
        ' The row count is set after filling, so rows left over from a longer earlier list are
        ' dropped.
        objSpList.subSetRows(intCnt)

    End Sub

    ''' <summary>
    ''' This reloads only the material grid; the product header row is not read again.
    ''' </summary>
    Public Sub subReDisplayList()
        subSpListData()
    End Sub

    Private Sub cmdGenryo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGenryo.Click
        Dim objWnd As frmGenryoList
        objWnd = New frmGenryoList(objSystem, objGenryoKousei, Me)
        ' The Closed handler rebuilds the material grid, so it shows whatever the dialog changed
        ' in objGenryoKousei.
        AddHandler objWnd.Closed, AddressOf subFormClosed
        objWnd.ShowDialog()
        objWnd.Dispose()

    End Sub

    Private Sub subFormClosed(ByVal sender As Object, ByVal e As EventArgs)

        subReDisplayList()

    End Sub


    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' With no rows there is no active material to delete.
        If spList.ActiveSheet.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim intRow As Integer
        Dim strMsg As String
        Dim strGenryo As String
        ' The active row's column 0 holds the material code. That code is passed to funcDelete,
        ' and the grid is then rebuilt from the composition object rather than by removing the row
        ' directly.
        intRow = spList.ActiveSheet.ActiveRow.Index
        strMsg = "[" & spList.ActiveSheet.Cells(intRow, 0).Text & "] " & spList.ActiveSheet.Cells(intRow, 1).Text

        If objForm.funcQuestionBox(strMsg & " を本当に削除しますか？") = vbCancel Then
            Exit Sub
        End If
        strGenryo = spList.ActiveSheet.Cells(intRow, 0).Text
        objGenryoKousei.funcDelete(strGenryo)
        Call Me.subReDisplayList()

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Save writes the composition and closes without asking. Setting flgClose lets FormClosing
        ' allow the close.
        objGenryoKousei.subUpdate()
        flgClose = True
        Me.Close()

    End Sub
End Class
