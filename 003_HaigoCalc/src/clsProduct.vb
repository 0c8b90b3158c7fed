' Loads one product's master record and its specification limits from the database, and builds the
' list of materials that make it up. The three-argument constructor reads the product row at once,
' and the two-argument one leaves every field empty. Each spec entry takes its name from
' objKagakuSeibun and its target, upper and lower values from numbered columns. funcGetHaigo
' queries the composition table separately and creates one material object per row, passing on the
' same shared objects.
Imports RALNONO.Classes
Imports RALNONO.Common.Sys
Public Class clsProduct
    Dim objSystem As clsSystem
    Public strProductCode As String
    Public strProductName As String
    Public intProductWeight As Integer
    Class clsSpecValue
        Public strName As String
        Public dblUpper As Double
        Public dblTarget As Double
        Public dblLower As Double
    End Class

    Public objSpecArray As New ArrayList
    Private objKagakuSeibun As clsKagakuSeibun

    Sub New(ByVal _objSystem As clsSystem, ByVal _objKagakuSeibun As clsKagakuSeibun)
        objSystem = _objSystem
        objKagakuSeibun = _objKagakuSeibun
    End Sub
    Sub New(ByVal _objSystem As clsSystem, ByVal _objKagakuSeibun As clsKagakuSeibun, ByVal _strProductCode As String)
        objSystem = _objSystem
        objKagakuSeibun = _objKagakuSeibun
        strProductCode = _strProductCode
        Call subGetSeihin()
    End Sub

    Private Sub subGetSeihin()
        Dim db As clsDb = objSystem.db
        Dim strSql As String = "SELECT * FROM M製品 WHERE 製品コード='" & Replace(strProductCode, "'", "''") & "'"
        Dim dtb As DataTable = db.getRecordset(strSql)
        ' If the query fails or finds no product, the name, weight and spec list stay at their
        ' defaults.
        If dtb Is Nothing Then Exit Sub
        If dtb.Rows.Count = 0 Then Exit Sub
        Dim row As DataRow = dtb.Rows(0)
        strProductName = db.Nz(row("製品名"), "")
        intProductWeight = db.Nz(row("生産重量"), 0)
        ' Columns are numbered from 1 but getName takes i - 1, so with len 3 the columns 1 to 3
        ' pair with names 0 to 2.
        For i As Integer = 1 To objKagakuSeibun.len
            Dim strName As String = objKagakuSeibun.getName(i - 1)
            Dim dblTarget As Double = db.Nz(row("化学成分" & i), 0)
            Dim dblUpper As Double = db.Nz(row("規格値" & i & "最大"), 0)
            Dim dblLower As Double = db.Nz(row("規格値" & i & "最小"), 0)

            ' Formatting and converting back rounds to two places, for example 1.236 becomes
            ' "1.24" and then 1.24.
            dblTarget = dblTarget.ToString("0.00")
            dblUpper = dblUpper.ToString("0.00")
            dblLower = dblLower.ToString("0.00")
            Call addSpec(strName, dblUpper, dblLower, dblTarget)
        Next
    End Sub

    Public Function funcGetHaigo() As ArrayList
        Dim ary As New ArrayList
        Dim db As clsDb = objSystem.db
        Dim strSql As String = "SELECT * FROM M配合構成 WHERE 製品コード='" & Replace(strProductCode, "'", "''") & "' ORDER BY 材料コード"
        Dim dtb As DataTable = db.getRecordset(strSql)
        ' An empty list, never Nothing, is returned when there is no composition.
        If dtb Is Nothing Then Return ary
        If dtb.Rows.Count = 0 Then Return ary

        For Each row As DataRow In dtb.Rows
            Dim strGenryoCode As String = row("材料コード")
            Dim objGenryo As New clsGenryo(objSystem, objKagakuSeibun, strGenryoCode)
            ary.Add(objGenryo)
        Next

        Return ary
    End Function

    Public Sub addSpec(ByVal strName As String, ByVal dblUpper As Double, ByVal dblLower As Double, ByVal dblTarget As Double)
        Dim spc As New clsSpecValue
        With spc
            .strName = strName
            .dblUpper = dblUpper
            .dblLower = dblLower
            .dblTarget = dblTarget
        End With
        ' Entries are appended, so specs added later follow the loaded ones in component order.
        objSpecArray.Add(spc)
    End Sub

End Class
