' Loads or starts the 補正 calculation for one lot, solves for extra material weights that bring the
' blend's chemical components to the product targets, and recomputes totals and averages. The
' constructor builds the lot's analysis and takes its product and component list from it. It then
' loads the saved 補正 row and its material rows, or, when none exists, copies the blend result and
' current stocks. funcHoseiCalc turns stocks, in-use materials and targets into a linear program,
' rounds the solution into each material, then calls subCalcSumWeight and subCalcAverage. The
' stock fields on the materials are shared state that subZaikoUpdate sets and subZaikoReverse
' resets.
Option Strict Off
Option Explicit On

Imports RALNONO.Common.Sys
Imports RALNONO.Common.Str
Imports RALNONO.Common.Seizou

Imports RALNONO.Common.Str.clsConv
Imports RALNONO.Common.Printer
Imports RALNONO.Common.Print

Public Class clsHoseiCalc
    Public objSystem As RALNONO.Common.Sys.clsSystem
    Private objDb As RALNONO.Common.Sys.clsDb
    ''' <summary>
    ''' Component list taken from the analysis; its order fixes which 化学成分N column and which index
    ''' in every component array stands for which component.
    ''' </summary>
    Public objKagakuSeibun As clsKagakuSeibun

    'ロット番号
    Public strLotno As String = ""
    Public strProductCode As String = ""
    Public strWorker As String = ""
    Public strMemo As String = ""
    ''' <summary>
    ''' Loaded from the saved row, or set to 20% of the product weight when the lot has no saved row
    ''' yet.
    ''' </summary>
    Public dblMaxHoseiWeight As Double
    Public strConfDate As String = ""
    Public strCreateDate As String = ""

    '配合計
    Public dblHaigoWeight As Double
    Public dblHaigoReal As Double
    Public dblHaigoFee As Double
    Public strHaigoDate As String = ""
    '補正計
    Public dblHoseiWeight As Double
    Public dblHoseiReal As Double
    Public dblHoseiFee As Double
    Public strHoseiDate As String = ""
    '合計
    Public dblTotalWeight As Double
    Public dblTotalReal As Double
    Public dblTotalFee As Double

    Public intZaiko As Integer = 0

    Public objBunseki As clsBunseki
    Public objProduct As clsProduct
    ''' <summary>
    ''' Position i here is material i in funcHoseiCalc, whose coefficients sit in column i+1.
    ''' </summary>
    Public objGenryoArray As New ArrayList 'array of clsGenryo
    ''' <summary>
    ''' Component results in component order; subCalcAverage replaces the list, and index 0 then
    ''' holds the remainder to 100.
    ''' </summary>
    Public objSeibunArray As New ArrayList 'array of clsSeibun
    ''' <summary>
    ''' objKagakuSeibun must be assigned before subGetHoseiData runs, since both loading paths read
    ''' its length and order.
    ''' </summary>
    Public Sub New(ByVal _objSystem As RALNONO.Common.Sys.clsSystem, ByVal _strLotno As String)
        objSystem = _objSystem
        objDb = objSystem.db
        strLotno = _strLotno
        objBunseki = New clsBunseki(objSystem, strLotno)
        objProduct = objBunseki.objProduct
        objKagakuSeibun = objBunseki.objKagakuSeibun
        Call subGetHoseiData()
    End Sub
    Private Sub subGetHoseiData()
        ' Doubling single quotes keeps the lot number inside the SQL literal.
        Dim strSql As String = "SELECT * FROM T補正計算 WHERE ロット番号='" & Replace(strLotno, "'", "''") & "'"
        Dim objTable As System.Data.DataTable = objDb.getRecordset(strSql)
        ' With no table, every total stays at its default and both arrays stay empty.
        If objTable Is Nothing Then
            Exit Sub
        End If
        ' A lot without a saved row starts from the blend result instead.
        If objTable.Rows.Count = 0 Then
            '補正計算していない場合
            Call subHaigoData()
            Exit Sub
        End If
        Dim objRow As System.Data.DataRow = objTable.Rows(0)
        Me.strProductCode = objDb.Nz(objRow("製品コード"), "")
        Me.dblHaigoWeight = objDb.Nz(objRow("配合重量"), 0)
        Me.dblHaigoReal = objDb.Nz(objRow("配合実重量"), 0)
        Me.dblHaigoFee = objDb.Nz(objRow("配合原料費"), 0)
        Me.strHaigoDate = objDb.Nz(objRow("配合計算日時"), 0)
        Me.dblHoseiWeight = objDb.Nz(objRow("補正重量"), 0)
        Me.dblHoseiReal = objDb.Nz(objRow("補正実重量"), 0)
        Me.dblHoseiFee = objDb.Nz(objRow("補正原料費"), 0)
        Me.strHoseiDate = objDb.Nz(objRow("補正計算日時"), 0)
        Me.dblTotalWeight = objDb.Nz(objRow("合計重量"), 0)
        Me.dblTotalReal = objDb.Nz(objRow("合計実重量"), 0)
        Me.dblTotalFee = objDb.Nz(objRow("合計原料費"), 0)
        Me.dblMaxHoseiWeight = objDb.Nz(objRow("最大補正重量"), 0)
        Me.strWorker = objDb.Nz(objRow("配合者"), "")
        Me.strMemo = objDb.Nz(objRow("備考"), "")
        Me.strCreateDate = objDb.Nz(objRow("登録日時"), "")
        Me.intZaiko = objDb.Nz(objRow("在庫更新済"), 0)

        Dim str化学記号 As String
        Dim dbl As Double
        ' Columns are numbered from 1 while component indexes start at 0, so column 化学成分N maps to
        ' getName(N-1).
        For intSeq As Integer = 1 To objKagakuSeibun.len
            str化学記号 = objKagakuSeibun.getName(intSeq - 1)
            dbl = objDb.Nz(objRow("化学成分" & CStr(intSeq)), 0)
            ' Formatting to two decimals and converting back under Option Strict Off rounds the
            ' value, e.g. 4.567 becomes 4.57.
            dbl = dbl.ToString("0.00")
            Call addSeibun(str化学記号, dbl)

        Next

        '原料データ
        strSql = "SELECT ロット番号,行番号 FROM T補正計算詳細 " & _
            "WHERE ロット番号='" & Replace(strLotno, "'", "''") & "' ORDER BY 行番号"
        objTable = objDb.getRecordset(strSql)
        If objTable Is Nothing Then
            Exit Sub
        End If
        If objTable.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim intRow As Integer
        ' Rows arrive in 行番号 order, so objGenryoArray keeps line order; each clsGenryo is built
        ' from the lot and its row number.
        For Each objRow2 As System.Data.DataRow In objTable.Rows
            intRow = objDb.Nz(objRow2("行番号"), 0)
            Dim objGenryo As New clsGenryo(objSystem, 1, objKagakuSeibun, Me.strLotno, intRow)
            objGenryoArray.Add(objGenryo)
        Next
    End Sub
    ''' <summary>
    ''' Copies the blend totals from clsHaigoCalc, gives every material its current stock from M材料,
    ''' leaves the 補正 totals at 0 and sets the maximum 補正 weight.
    ''' </summary>
    Private Sub subHaigoData()
        Dim objHaigoCalc As New clsHaigoCalc(objSystem, objKagakuSeibun, strLotno)
        Me.strProductCode = objHaigoCalc.strProductCode
        Me.dblHaigoWeight = objHaigoCalc.dblHaigoWeight
        Me.dblHaigoReal = objHaigoCalc.dblRealWeight
        Me.dblHaigoFee = objHaigoCalc.dblGenryoFee
        Me.strHaigoDate = objHaigoCalc.strCalcDate

        For Each objGenryo As clsGenryo In objHaigoCalc.objGenryoArray
            Dim strWhere As String = "材料コード='" & Replace(objGenryo.strGenryoCode, "'", "''") & "'"
            Dim strZaiko As String = objDb.DLookup("在庫量", "M材料", strWhere)
            Dim intZaiko As Double = 0
            ' An empty lookup result counts as zero stock; any other text is converted implicitly.
            If strZaiko.Length > 0 Then
                intZaiko = strZaiko
            End If

            ' intZaikoWeightOrg keeps the starting stock so subZaikoReverse can restore
            ' intZaikoWeight and subZaikoUpdate can subtract from it.
            objGenryo.intZaikoWeightOrg = intZaiko
            objGenryo.intZaikoWeight = objGenryo.intZaikoWeightOrg
            objGenryo.intUsedWeight = 0
            Me.objGenryoArray.Add(objGenryo)
        Next

        Dim intProductWeight As Integer = objProduct.intProductWeight
        ' Product weight × 0.1 × 2 is 20%, so a product weight of 1000 gives 200.
        Me.dblMaxHoseiWeight = intProductWeight * 0.1 * 2
        ' The 補正 values are still 0 here, so the totals equal the blend values.
        Call Me.subCalcTotal()

    End Sub
    Public Sub addSeibun(ByVal strName As String, ByVal dblValue As Double)
        Dim obj As New clsSeibun
        obj.strSeibun = strName
        obj.dblValue = dblValue
        Me.objSeibunArray.Add(obj)
    End Sub
    ''' <summary>
    ''' Each total is blend plus 補正; rerun this after changing either side.
    ''' </summary>
    Public Sub subCalcTotal()
        Me.dblTotalReal = Me.dblHaigoReal + Me.dblHoseiReal
        Me.dblTotalWeight = Me.dblHaigoWeight + Me.dblHoseiWeight
        Me.dblTotalFee = Me.dblHaigoFee + Me.dblHoseiFee
    End Sub
    ''' <summary>
    ''' Sets each stock to the original stock less the pending use, however often it runs; subZaikoReverse undoes it.
    ''' </summary>
    Public Sub subZaikoUpdate()
        ' Materials are matched by code against every Q在庫更新 row; a material with no matching row
        ' keeps its previous used and stock values.
        If Me.objGenryoArray.Count = 0 Then Exit Sub

        Dim objDb As RALNONO.Common.Sys.clsDb = Me.objSystem.db
        Dim strSql As String = "SELECT * FROM Q在庫更新"
        Dim objTable As System.Data.DataTable = objDb.getRecordset(strSql)
        If objTable Is Nothing Then Exit Sub
        If objTable.Rows.Count = 0 Then Exit Sub

        For Each objRow As System.Data.DataRow In objTable.Rows
            Dim strGenryoCode As String = objDb.Nz(objRow("材料コード"), "")
            Dim intHaigoSu As Double = objDb.Nz(objRow("配合数"), 0)
            For Each objGenryo As clsGenryo In Me.objGenryoArray
                If objGenryo.strGenryoCode = strGenryoCode Then
                    ' Int drops the fraction, e.g. 12.8 becomes 12, before it is subtracted from
                    ' the original stock.
                    objGenryo.intUsedWeight = Int(intHaigoSu)
                    objGenryo.intZaikoWeight = objGenryo.intZaikoWeightOrg - objGenryo.intUsedWeight
                End If
            Next
        Next

    End Sub
    Public Sub subZaikoReverse()
        If Me.objGenryoArray.Count = 0 Then Exit Sub

        For Each objGenryo As clsGenryo In Me.objGenryoArray
            objGenryo.intUsedWeight = 0
            objGenryo.intZaikoWeight = objGenryo.intZaikoWeightOrg
        Next
    End Sub
    ''' <summary>
    ''' Zeroes the 補正 on every material and in the totals; subCalcSumWeight then leaves the totals
    ''' equal to the blend values.
    ''' </summary>
    Public Sub subHoseiClear()
        Me.dblHoseiWeight = 0
        Me.dblHoseiReal = 0
        Me.dblHoseiFee = 0
        Me.strHoseiDate = ""
        For Each objGenryo As clsGenryo In Me.objGenryoArray
            objGenryo.dblHoseiWeight = 0
            objGenryo.dblHoseiReal = 0
            objGenryo.dblHoseiFee = 0
        Next
        Call subCalcSumWeight()
    End Sub
    Public Sub subCalcSumWeight()
        Dim intLen As Integer = Me.objGenryoArray.Count
        Me.dblHoseiWeight = 0
        Me.dblHoseiReal = 0
        Me.dblHoseiFee = 0

        Dim objGenryo As clsGenryo
        For j As Integer = 0 To intLen - 1
            objGenryo = CType(objGenryoArray(j), clsGenryo)
            ' Only materials with a positive 補正 weight count, so a zero or negative entry adds
            ' nothing to real weight or fee.
            If objGenryo.dblHoseiWeight > 0 Then
                Me.dblHoseiWeight += objGenryo.dblHoseiWeight
                Me.dblHoseiReal += objGenryo.dblHoseiReal
                Me.dblHoseiFee += objGenryo.dblHoseiFee
            End If
        Next
        Call Me.subCalcTotal()
    End Sub
    Public Sub subCalcAverage()
        Me.objSeibunArray = New ArrayList

        Dim dblSeibunSum As Double = 0
        For intSeq As Integer = 0 To objKagakuSeibun.len - 1
            Dim objSeibun As New clsSeibun
            objSeibun.strSeibun = objKagakuSeibun.getName(intSeq)
            objSeibun.dblValue = 0

            ' Index 0 is filled at the end as the remainder, so it is skipped here.
            If intSeq = 0 Then
                Me.objSeibunArray.Add(objSeibun)
                Continue For
            End If
            Dim dblTotalSeibun As Double = 0
            For Each objGenryo As clsGenryo In Me.objGenryoArray
                Dim dblReal As Double = objGenryo.dblHoseiReal
                ' Each material contributes its component percentage times its 補正 real weight.
                If dblReal > 0 Then
                    Dim objGenryoSeibun As clsGenryo.clsSeibun = objGenryo.objSeibunArray(intSeq)
                    dblTotalSeibun += objGenryoSeibun.dblValue * dblReal
                End If
            Next
            ' The analysed blend adds its measured value times the blend real weight, and dividing
            ' by the total real weight gives the mix, e.g. (4.00×1000 + 20.00×67) / 1067 ≈ 5.00; a
            ' total real weight of 0 makes the Double division give NaN or Infinity rather than an
            ' error.
            Dim objBunsekiSeibun As clsBunseki.clsSeibun = objBunseki.objBunsekiArray(intSeq)
            dblTotalSeibun += objBunsekiSeibun.dblValue * Me.dblHaigoReal
            dblTotalSeibun /= Me.dblTotalReal
            objSeibun.dblValue = dblTotalSeibun.ToString("0.00")

            dblSeibunSum += objSeibun.dblValue

            Me.objSeibunArray.Add(objSeibun)
        Next
        ' The first component takes what the others leave of 100, e.g. others summing to 7.25 give
        ' 92.75.
        Dim objSeibun0 As clsSeibun = Me.objSeibunArray(0)
        objSeibun0.dblValue = 100 - dblSeibunSum

    End Sub
    ''' <summary>
    ''' Returns False when the solver returns a nonzero code, leaving the materials untouched; on
    ''' success it writes rounded weights into each material and refreshes totals and averages.
    ''' </summary>
    Public Function funcHoseiCalc() As Boolean
        Dim intLen As Integer = Me.objGenryoArray.Count
        Dim C() As Double
        ' Index 0 of C is unused; C(i+1) is the objective coefficient of material i, here 1 for
        ' each.
        ReDim C(intLen)
        Dim A(,) As Double
        ' Column 0 holds each row's right-hand side and column i+1 the coefficient of material i;
        ' each material takes up to two rows and each spec with a target takes one, all within
        ' 3n+21 rows.
        ReDim A(intLen * 3 + 20, intLen)
        Dim b() As Char
        ' Holds each row's relation as '<', '>' or '='.
        ReDim b(intLen * 3 + 20)
        Dim X() As Double
        ' Receives one weight per material from the solver.
        ReDim X(intLen - 1)
        Dim rc As Integer = 0
        For i As Integer = 0 To intLen - 1
            Dim objGenryo As clsGenryo = Me.objGenryoArray(i)
            C(i + 1) = 1   '目的関数
        Next

        Dim I1 As Integer = -1
        For i As Integer = 0 To intLen - 1
            Dim objGenryo As clsGenryo = Me.objGenryoArray(i)
            I1 += 1
            ' Each material is bounded by its current stock, so after subZaikoUpdate the bound is
            ' the stock left.
            A(I1, 0) = objGenryo.intZaikoWeight
            A(I1, i + 1) = 1
            b(I1) = "<"
            ' A material in use gets a '>' 1 row when it has no 補正 yet, or an '=' row fixing it at
            ' its present 補正 weight.
            If objGenryo.intUse <> 0 Then
                If objGenryo.dblHoseiWeight = 0 Then
                    I1 += 1
                    A(I1, 0) = 1
                    A(I1, i + 1) = 1
                    b(I1) = ">"
                Else
                    I1 += 1
                    A(I1, 0) = objGenryo.dblHoseiWeight
                    A(I1, i + 1) = 1
                    b(I1) = "="
                End If
            End If
        Next

        Dim k As Integer = 0
        ' Spec k, analysis value k and each material's component k are taken by the same position,
        ' so all three lists must share the component order.
        For Each objSpec As clsProduct.clsSpecValue In Me.objProduct.objSpecArray
            If objSpec.dblTarget > 0 Then
                I1 += 1
                Dim objBunsekiSeibun As clsBunseki.clsSeibun = Me.objBunseki.objBunsekiArray(k)
                ' Setting (analysis×blend real + Σ component_i×real_i) / (blend real + Σ real_i)
                ' equal to the target, with real_i = x_i×yield_i/100, rearranges to Σ (component_i
                ' − target)×yield_i/100×x_i = (target − analysis)×blend real; e.g. target 5.00,
                ' analysis 4.00 and blend real 1000 give 1000, and a 20.00 material at 90% yield
                ' gets 13.5, so x ≈ 74.07.
                A(I1, 0) = (objSpec.dblTarget - objBunsekiSeibun.dblValue) * Me.dblHaigoReal
                b(I1) = "="
                For i As Integer = 0 To intLen - 1
                    Dim objGenryo As clsGenryo = Me.objGenryoArray(i)
                    Dim objGenryoSeibun As clsGenryo.clsSeibun = objGenryo.objSeibunArray(k)
                    A(I1, i + 1) = (objGenryoSeibun.dblValue - objSpec.dblTarget) * objGenryo.dblBudomari * 0.01
                Next
            End If
            k += 1
        Next

        '計算
        Dim objCalcLP As New CalcLPCs.CalcLP
        Dim nc As Integer = 0
        ' m is the index of the last constraint row, one less than the row count.
        Dim m As Integer = I1
        Dim mxtot As Integer = Me.objGenryoArray.Count
        Dim AX(,) As Double  'A.CLONE
        ' The rows used, 0 to I1, are copied into arrays sized exactly to them.
        ReDim AX(I1, intLen)
        Dim BX() As Char  'b.CLONE
        ReDim BX(I1)
        For L As Integer = 0 To I1
            For j As Integer = 0 To intLen
                AX(L, j) = A(L, j)
            Next
            BX(L) = b(L)
        Next
        rc = objCalcLP.funcCalcLP(nc, mxtot, m, C, AX, BX, X)

        ' Prints the return code and each material's unrounded result.
        Debug.Print("============ < CalcLP >================")
        Debug.Print("rc:" & rc)
        For i As Integer = 0 To intLen - 1
            Dim objGenryo As clsGenryo = Me.objGenryoArray(i)
            Debug.Print(objGenryo.strGenryoName & ":" & X(i))

        Next
        If rc <> 0 Then
            Return False
        End If

        '補正重量、原料費を求める
        For i As Integer = 0 To intLen - 1
            ' Adding 0.5 before Int rounds to the nearest whole, e.g. 74.07 becomes 74; the real
            ' weight 74×90% = 66.6 rounds to 67, and the fee is weight times unit price.
            Dim dblHosei As Double = Int(X(i) + 0.5)
            Dim objGenryo As clsGenryo = Me.objGenryoArray(i)
            ' A zero or negative result clears the material's 補正.
            If dblHosei > 0 Then
                Dim dblReal As Double = Int(dblHosei * objGenryo.dblBudomari * 0.01 + 0.5)
                objGenryo.dblHoseiWeight = dblHosei
                objGenryo.dblHoseiReal = dblReal
                objGenryo.dblHoseiFee = dblHosei * objGenryo.dblTanka
            Else
                objGenryo.dblHoseiWeight = 0
                objGenryo.dblHoseiReal = 0
                objGenryo.dblHoseiFee = 0
            End If
        Next
        '各計算を行う。
        Call Me.subCalcSumWeight()
        ' subCalcSumWeight must have run first, because this divides by the dblTotalReal it
        ' updates.
        Call Me.subCalcAverage()
        Return True

    End Function
    Public Class clsSeibun
        Public strSeibun As String
        Public dblValue As Double
    End Class

End Class
