''' <summary>
''' Shows every row of the M製品 table in a grid and returns the chosen product code through
''' strSelectSeihinCode, which stays empty when the form is closed without a selection. Loading
''' builds the columns first: code, name and weight, then one column per chemical component from
''' clsKagakuSeibun, with a blank name replaced by a space. Each row is then filled from one
''' tab-separated string whose fields must follow that same column order, with component fields read
''' from 化学成分1 to 化学成分N. Null values become empty text, and each row's Tag keeps its product code
''' for Select to read.
''' </summary>
Public Class frmSeihinList

#Region "定数"
    Private Const CONST_MAX_LIST As Integer = 999
#End Region

#Region "内部変数"
    '-----------------------------------------------------
    '   内部変数
    Private objSystem As RALNONO.Common.Sys.clsSystem
    Private objLog As RALNONO.Common.Sys.clsLog
    Private objDb As RALNONO.Common.Sys.clsDb
    Private objForm As RALNONO.Common.Sys.clsForm
    Private objKagakuSeibun As clsKagakuSeibun
    Private objSpList As RALNONO.Common.SpreadParts.clsSpreadControl
#End Region

#Region "プロパティー"
    Public strSelectSeihinCode As String = ""
#End Region

#Region "フォームイベント"
    Public Sub New(ByVal _objSystem As RALNONO.Common.Sys.clsSystem)

        '　初期処理
        InitializeComponent()
        Me.objSystem = _objSystem
        Me.objLog = objSystem.log
        Me.objDb = objSystem.db
        Me.objKagakuSeibun = New clsKagakuSeibun(objSystem)
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    Private Sub frmSeihinList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        objForm = New RALNONO.Common.Sys.clsForm(objSystem, Me)
        objForm.subResizeForm(spList)
        Call subInitForm()
    End Sub
#End Region

#Region "フォーム処理"
    Private Sub subInitForm()
        Call subInitSpList()
        Call subSpListData()

    End Sub
#End Region

#Region "spList"
    Private Sub subInitSpList()
        objSpList = New RALNONO.Common.SpreadParts.clsSpreadControl

        With objSpList

            '-----------------------------------------------
            '   UI部品
            '-----------------------------------------------

            Dim col As RALNONO.Common.SpreadParts.clsSpreadColumn
            col = New RALNONO.Common.SpreadParts.clsSpreadColumn(1, "ｺｰﾄﾞ", "製品", True, 6, 1)
            .subSetColumn(col)

            col = New RALNONO.Common.SpreadParts.clsSpreadColumn(1, "名称", "製品", True, 15, 0)
            .subSetColumn(col)

            col = New RALNONO.Common.SpreadParts.clsSpreadColumn(0, "重量(Kg)", "製品", True, 8, 2)
            .subSetColumn(col)
            For intCnt As Integer = 0 To objKagakuSeibun.len - 1
                Dim strName As String = objKagakuSeibun.getName(intCnt)
                If strName.Length = 0 Then
                    strName = " "
                End If
                col = New RALNONO.Common.SpreadParts.clsSpreadColumn(0, strName, "規格目標値（%）", True, 6, 2)
                col.subSetNumberPorpaty(2, 0, 99999)
                .subSetColumn(col)
            Next

            .subSetPropaty(25, CONST_MAX_LIST, 10, False)
            .subMakeSpread(spList)
            .subSetSpread(Me)
            .subSetSelectction(0)
            .subSetAutoSort(True)
        End With
    End Sub
    Private Sub subSpListData()
        Dim strSQL As String
        Dim dtList As DataTable

        strSQL = "SELECT * FROM [M製品] ORDER BY 製品コード"

        dtList = objDb.getRecordset(strSQL)
        If dtList Is Nothing Then
            objSpList.subSetRows(0)
        Else
            spList.SuspendLayout()
            Dim intCnt As Integer = 0
            For Each objRow As DataRow In dtList.Rows
                Dim strData As String = ""

                strData &= objDb.Nz(objRow("製品コード"), "") & vbTab
                strData &= objDb.Nz(objRow("製品名"), "") & vbTab
                strData &= objDb.Nz(objRow("生産重量"), "") & vbTab

                For i As Integer = 1 To objKagakuSeibun.len
                    Dim strCol As String = "化学成分" & i.ToString
                    strData &= objDb.Nz(objRow(strCol), "") & vbTab

                Next

                objSpList.subSetRowData(intCnt, strData)
                spList.ActiveSheet.Rows(intCnt).Tag = objDb.Nz(objRow("製品コード"), "")
                intCnt += 1
            Next

            If intCnt = 0 Then
                objSpList.subSetRows(0)
            End If
            spList.ResumeLayout()
        End If
    End Sub
#End Region

    Private Sub cmdSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelect.Click
        With spList.ActiveSheet
            If .RowCount = 0 Then Exit Sub

            Dim intRow As Integer
            intRow = .ActiveRow.Index
            strSelectSeihinCode = .Rows(intRow).Tag
            Me.Close()
        End With

    End Sub
End Class
