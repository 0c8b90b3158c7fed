' Represents one material and its per-component values. It is loaded either from a saved blending
' or correction detail row, keyed by lot number and row number, or from the material master M材料,
' keyed by material code. Both load paths fill objSeibunArray through addSeibun, one entry per
' master component in master order. The first constructor's flag picks the detail query, and the
' second constructor reads the master. If no row is found, every field except the key fields
' passed in keeps its default value.
Imports RALNONO.Common.Sys

Public Class clsGenryo
    Private objSystem As clsSystem

    Public strGenryoCode As String                    ' 材料コード
    Public strGenryoName As String                    ' 材料名
    ''' <summary>
    ''' The detail path fills this from 保存時在庫数 and intZaikoWeightOrg from 在庫重量. The master path
    ''' copies one value into both.
    ''' </summary>
    Public intZaikoWeight As Integer                  ' 在庫重量
    Public intZaikoWeightOrg As Integer               ' 在庫重量
    Public intUsedWeight As Integer                   ' 使用重量
    Public dblBudomari As Double                      ' 歩留まり
    Public dblTanka As Double                         ' 単価
    Public dblHaigoWeight As Double                   ' 配合重量
    Public dblRealWeight As Double                    ' 実際配合重量
    Public dblFee As Double                           ' 金額
    Public dblHoseiWeight As Double                   ' 配合重量(補正)
    Public dblHoseiReal As Double                     ' 配合重量(補正済み)
    Public dblHoseiFee As Double                      ' 金額(補正済み)
    ''' <summary>
    ''' This is 1 only when the detail row has a non-empty 配合記号. Otherwise it stays 0, including for
    ''' materials loaded from the master.
    ''' </summary>
    Public intUse As Integer                          ' 使用フラグ
    Public strLotno As String                         ' ロット番号
    Public intSeq As Integer                          ' 行番号

    Public objSeibunArray As New ArrayList                  ' 化学成分配列
    Private objKagakuSeibun As clsKagakuSeibun              ' 成分マスタ

    Public Class clsSeibun
        Public strSeibun As String                    ' 化学成分名
        Public dblValue As Double                     ' 重量
    End Class

    '----------------------------------------------------------------
    '   Description :   コンストラクタ
    '----------------------------------------------------------------
    Public Sub New(ByVal _objSystem As clsSystem, _
                   ByVal flgHosei As Integer, _
                   ByVal _objKagakuSeibun As clsKagakuSeibun, _
                   ByVal _strLotno As String, _
                   ByVal _intSeq As Integer)

        objSystem = _objSystem
        objKagakuSeibun = _objKagakuSeibun
        strLotno = _strLotno
        intSeq = _intSeq

        ' A flag of 0 reads Q配合計算詳細. Any other value reads Q補正計算詳細 and also loads the correction
        ' columns.
        If flgHosei = 0 Then
            subGetHaigo()
        Else
            subGetHosei()
        End If

    End Sub

    '----------------------------------------------------------------
    '   Description :   コンストラクタ
    '----------------------------------------------------------------
    Public Sub New(ByVal _objSystem As clsSystem, _
                   ByVal _objKagakuSeibun As clsKagakuSeibun, _
                   ByVal _strGenryoCode As String)

        objSystem = _objSystem
        objKagakuSeibun = _objKagakuSeibun
        strGenryoCode = _strGenryoCode

        subGetGenryo()

    End Sub

    '----------------------------------------------------------------
    '   Description :   配合計算の材料の取得
    '----------------------------------------------------------------
    Private Sub subGetHaigo()
        subGetHaigoDetal(0, "Q配合計算詳細")
    End Sub

    '----------------------------------------------------------------
    '   Description :   補正計算の材料の取得
    '----------------------------------------------------------------
    Private Sub subGetHosei()
        subGetHaigoDetal(1, "Q補正計算詳細")
    End Sub

    '----------------------------------------------------------------
    '   Description :   配合計算／補正の材料の取得
    '----------------------------------------------------------------
    Private Sub subGetHaigoDetal(ByVal flgHosei As Integer, _
                                 ByVal strTName As String)

        Dim objDb As clsDb = objSystem.db

        Dim strSQL As String
        Dim recset As DataTable
        Dim row As DataRow

        ' strTName is inserted as written, so only the two fixed query names reach it. The lot
        ' number has its quotes doubled, and intSeq goes in as a number.
        strSQL = "SELECT * FROM " & strTName & " " & _
                 "WHERE ロット番号='" & Replace(strLotno, "'", "''") & "' AND " & _
                 "行番号=" & intSeq
        recset = objDb.getRecordset(strSQL)
        If recset Is Nothing Then
            Exit Sub
        End If
        If recset.Rows.Count = 0 Then
            Exit Sub
        End If

        ' Only the first row is used for the lot and row number pair.
        row = recset.Rows(0)

        strGenryoCode = objDb.Nz(row("材料コード"), "")
        strGenryoName = objDb.Nz(row("材料名"), "")
        intZaikoWeight = objDb.Nz(row("保存時在庫数"), 0)
        intZaikoWeightOrg = objDb.Nz(row("在庫重量"), 0)
        intUsedWeight = objDb.Nz(row("使用重量"), 0)
        dblTanka = objDb.Nz(row("単価"), 0)
        ' Rounds the unit price to one decimal through a string round trip. For example, 12.34
        ' becomes 12.3.
        dblTanka = dblTanka.ToString("0.0")
        dblBudomari = objDb.Nz(row("歩留"), 0)
        ' Rounds the yield to one decimal in the same way, so 95.25 becomes "95.3" and then 95.3.
        dblBudomari = dblBudomari.ToString("0.0")
        dblHaigoWeight = objDb.Nz(row("配合数"), 0)
        dblRealWeight = objDb.Nz(row("実際数"), 0)
        ' The fee uses the already rounded price. For example, a price of 12.3 with a blend
        ' quantity of 50 gives 615.
        dblFee = dblTanka * dblHaigoWeight

        ' On the plain blending path the correction quantity, correction actual value and
        ' correction fee all stay 0. This is because Q配合計算詳細 is not asked for those columns.
        If flgHosei <> 0 Then
            dblHoseiWeight = objDb.Nz(row("補正配合数"), 0)
            dblHoseiReal = objDb.Nz(row("補正実際数"), 0)
            ' The correction fee also uses the rounded price. For example, 12.3 × 40 gives 492.
            dblHoseiFee = dblTanka * dblHoseiWeight
        End If

        Dim strUse As String = objDb.Nz(row("配合記号"), "")
        If strUse.Length > 0 Then
            intUse = 1
        End If

        ' Columns 化学成分i are numbered from 1 and master names from 0, so column i pairs with name
        ' i - 1 and each material's list lines up by position with the master.
        For i As Integer = 1 To objKagakuSeibun.len
            Dim strName As String = objKagakuSeibun.getName(i - 1)
            Dim dblValue As Double = objDb.Nz(row("化学成分" & i), 0)
            dblValue = dblValue.ToString("0.00")

            addSeibun(strName, dblValue)
        Next

    End Sub

    '----------------------------------------------------------------
    '   Description :   材料の取得
    '----------------------------------------------------------------
    Private Sub subGetGenryo()

        Dim objDb As clsDb = objSystem.db

        Dim strSQL As String
        Dim recset As DataTable
        Dim row As DataRow

        strSQL = "SELECT * FROM M材料 WHERE 材料コード='" & Replace(strGenryoCode, "'", "''") & "'"
        recset = objDb.getRecordset(strSQL)
        If recset Is Nothing Then
            Exit Sub
        End If
        If recset.Rows.Count = 0 Then
            Exit Sub
        End If

        row = recset.Rows(0)

        strGenryoName = objDb.Nz(row("材料名"), "")
        intZaikoWeight = objDb.Nz(row("在庫量"), 0)
        ' A material taken fresh from the master has no saved usage. Its original stock therefore
        ' equals its current stock, and its used weight starts at 0.
        intZaikoWeightOrg = intZaikoWeight
        intUsedWeight = 0
        dblTanka = objDb.Nz(row("材料単価"), 0)
        ' Uses the same one-decimal rounding as the detail path, so both sources give equally
        ' rounded prices and fees.
        dblTanka = dblTanka.ToString("0.0")
        dblBudomari = objDb.Nz(row("歩留"), 0)
        dblBudomari = dblBudomari.ToString("0.0")

        For i As Integer = 1 To objKagakuSeibun.len
            Dim strName As String = objKagakuSeibun.getName(i - 1)
            Dim dblValue As Double = objDb.Nz(row("化学成分" & i), 0)
            ' Each component value is rounded to two decimals before storing. For example, 0.125
            ' becomes 0.13 under the default formatting.
            dblValue = dblValue.ToString("0.00")

            addSeibun(strName, dblValue)
        Next

    End Sub

    '----------------------------------------------------------------
    '   Description :   成分の追加
    '----------------------------------------------------------------
    Public Sub addSeibun(ByVal strName As String, _
                         ByVal dblValue As Double)

        ' Entries are appended without any check, so calling addSeibun again with a name already
        ' in the list adds a second entry with that name.
        Dim objSeibun As New clsSeibun
        objSeibun.strSeibun = strName
        objSeibun.dblValue = dblValue

        objSeibunArray.Add(objSeibun)

    End Sub

End Class
