' Loads, for one lot number, the product code from T配合計算 and the first analysis row from Tロット分析結果.
' The numbered chemical-component columns of that row become name/value pairs, ordered like the
' component master. The constructor sets objSystem, the log and the db before calling both
' loaders, because each loader queries through objDb. When a lookup finds nothing, the matching
' fields keep their defaults: objProduct stays Nothing, strWorker and strCreate stay "", and
' objBunsekiArray stays empty.
Imports RALNONO.Common.Sys

Public Class clsBunseki
    Private objSystem As New clsSystem
    Private objLog As clsLog
    Private objDb As clsDb

    Private strLot As String

    Public strWorker As String = ""                            ' 分析作業者
    Public strCreate As String = ""                            ' 分析結果登録日時
    Public objKagakuSeibun As clsKagakuSeibun                  ' 化学成分
    Public objProduct As clsProduct                            ' 製品
    Public objBunsekiArray As New ArrayList                    ' 分析結果

    Public Sub New(ByVal _objSystem As clsSystem, ByVal _strLot As String)
        objSystem = _objSystem
        objLog = objSystem.log
        objDb = objSystem.db
        strLot = _strLot

        objKagakuSeibun = New clsKagakuSeibun(objSystem)

        ' Both loaders depend on strLot and objKagakuSeibun, so these calls must come after those
        ' fields are assigned.
        subGetProduct()
        subGetBunseki()
    End Sub

    Private Sub subGetProduct()

        ' Quotes in the lot number are doubled so it stays inside the SQL literal. For example,
        ' A'1 becomes 'A''1'.
        Dim strProduct As String = objDb.DLookup("製品コード", "T配合計算", "ロット番号='" & Replace(strLot, "'", "''") & "'")
        If strProduct.Length = 0 Then
            Exit Sub
        End If

        objProduct = New clsProduct(objSystem, objKagakuSeibun, strProduct)

    End Sub

    ' 分析結果取得
    Private Sub subGetBunseki()

        Dim strSQL As String
        Dim recset As DataTable
        Dim row As DataRow

        strSQL = "SELECT * FROM Tロット分析結果 " & _
                 "WHERE ロット番号='" & Replace(strLot, "'", "''") & "'"
        recset = objDb.getRecordset(strSQL)
        If recset Is Nothing Then
            Exit Sub
        End If
        If recset.Rows.Count = 0 Then
            Exit Sub
        End If

        ' Only the first matching row is read, even if the lot has more than one analysis row.
        row = recset.Rows(0)

        strWorker = objDb.Nz(row("配合者"), "")
        strCreate = objDb.Nz(row("登録日時"), "")

        ' Column 化学成分i pairs with master name i - 1, so entry k of objBunsekiArray matches master
        ' entry k.
        For i As Integer = 1 To objKagakuSeibun.len
            Dim strName As String = objKagakuSeibun.getName(i - 1)
            Dim dblValue As Double = objDb.Nz(row("化学成分" & i), 0)
            ' Formatting and converting back rounds the value to two decimals. For example, 1.236
            ' becomes "1.24" and then 1.24.
            dblValue = dblValue.ToString("0.00")

            Dim objSeibun As New clsBunseki.clsSeibun
            objSeibun.strSeibun = strName
            objSeibun.dblValue = dblValue

            objBunsekiArray.Add(objSeibun)
        Next

    End Sub

    Public Class clsSeibun
        Public strSeibun As String                    ' 化学成分名
        Public dblValue As Double                     ' 重量
    End Class

End Class
