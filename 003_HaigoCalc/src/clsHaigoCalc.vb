''' <summary>
''' Holds one blend calculation for a lot: header values, the list of clsGenryo materials and the
''' averaged chemical components of the mix. The lot constructor loads the header and materials from
''' the database, then builds the product from the loaded product code. funcLPCalc turns product
''' weight, stock, fixed weights and product specs into a constraint matrix, runs the LP solver,
''' rounds the answer into each material, then totals weights and averages components.
''' subZaikoUpdate and subZaikoReverse set each material's intZaikoWeight, which funcLPCalc reads as
''' the stock limit, so they must run before it to change the result.
''' </summary>
Public Class clsHaigoCalc
    Public objSystem As RALNONO.Common.Sys.clsSystem
    Public objKagakuSeibun As clsKagakuSeibun

    Public strWorker As String = ""
    Public strMemo As String = ""
    Public strCalcDate As String = ""
    Public strConfDate As String = ""
    Public strCreateDate As String = ""
    Public strLotno As String = ""
    Public strProductCode As String = ""

    Public dblHaigoWeight As Double
    Public dblRealWeight As Double
    Public dblGenryoFee As Double
    Public intZaiko As Integer

    Public objProduct As clsProduct
    Public objGenryoArray As New ArrayList
    Public objSeibunArray As New ArrayList


    ''' <summary>
    ''' Leaves all header fields empty and both lists empty, and builds no product, so objProduct
    ''' stays Nothing and funcLPCalc cannot run until it is set.
    ''' </summary>
    Public Sub New(ByVal _objSystem As RALNONO.Common.Sys.clsSystem, ByVal _objKagakuSeibun As clsKagakuSeibun)
        objSystem = _objSystem
        objKagakuSeibun = _objKagakuSeibun
    End Sub

    Public Sub New(ByVal _objSystem As RALNONO.Common.Sys.clsSystem, ByVal _objKagakuSeibun As clsKagakuSeibun, ByVal _strLotno As String)
        objSystem = _objSystem
        strLotno = _strLotno
        objKagakuSeibun = _objKagakuSeibun

        ' Must run before the product is built, because it is what sets strProductCode; if the lot
        ' is not found the product is created with an empty code.
        subGetHaigo()

        objProduct = New clsProduct(objSystem, objKagakuSeibun, strProductCode)
    End Sub


    Private Sub subGetHaigo()

        With objSystem.db
            Dim strSQL As String
            Dim rsTBL As DataTable
            Dim objRow As DataRow

            '＜配合計算の値を取得＞
            strSQL = "SELECT * FROM T配合計算 WHERE ロット番号='" & Replace(strLotno, "'", "''") & "'"
            rsTBL = .getRecordset(strSQL)

            ' With no matching row, every header field keeps its default and both lists stay
            ' empty.
            If rsTBL Is Nothing Then Return
            If rsTBL.Rows.Count = 0 Then Return

            objRow = rsTBL.Rows(0)

            strProductCode = .Nz(objRow("製品コード"), "")
            dblHaigoWeight = .Nz(objRow("配合重量"), 0)
            dblRealWeight = .Nz(objRow("実配合重量"), 0)
            dblGenryoFee = .Nz(objRow("原料費"), 0)
            strWorker = .Nz(objRow("配合者"), "")
            strMemo = .Nz(objRow("備考"), "")
            strCalcDate = .Nz(objRow("計算日時"), "")
            strConfDate = .Nz(objRow("確定日時"), "")
            strCreateDate = .Nz(objRow("登録日時"), "")
            intZaiko = .Nz(objRow("在庫更新済"), 0)

            ' Columns 化学成分1 to 化学成分N line up with component names 0 to N-1, so column i pairs with
            ' getName(i - 1).
            For i = 1 To objKagakuSeibun.len
                Dim strName As String = objKagakuSeibun.getName(i - 1)
                Dim dblValue As Double = .Nz(objRow("化学成分" & i), 0)
                ' Rounds to two decimals by formatting and converting back, e.g. 1.236 becomes
                ' "1.24" and then 1.24.
                dblValue = dblValue.ToString("0.00")
                addSeibun(strName, dblValue)
            Next

            '＜配合計算詳細＞
            strSQL = "SELECT ロット番号,行番号 FROM T配合計算詳細 WHERE ロット番号='" & Replace(strLotno, "'", "''") & "' ORDER BY 行番号"
            rsTBL = .getRecordset(strSQL)

            If rsTBL Is Nothing Then Return
            If rsTBL.Rows.Count = 0 Then Return

            ' The stored 原料費 is replaced by the sum of the detail rows' fees, but only when detail
            ' rows exist; otherwise the header value stands.
            dblGenryoFee = 0

            For Each objRow In rsTBL.Rows
                Dim rowNo As Integer = .Nz(objRow("行番号"), 0)
                ' Only the row number is read here; each clsGenryo is built from the lot and row
                ' number, in 行番号 order.
                Dim obj As clsGenryo = New clsGenryo(objSystem, 0, objKagakuSeibun, strLotno, rowNo)

                objGenryoArray.Add(obj)

                dblGenryoFee += obj.dblFee
            Next

        End With

    End Sub

    Public Sub addSeibun(ByVal strName As String, ByVal dblValue As Double)

        Dim obj As New clsSeibun

        obj.strSeibun = strName
        obj.dblValue = dblValue

        objSeibunArray.Add(obj)

    End Sub


    Public Class clsSeibun
        Public strSeibun As String
        Public dblValue As Double
    End Class

    Public Function funcLPCalc() As Boolean


        Dim genryo_count As Integer   '原料数
        Dim lp_count As Integer       '問題数
        Dim vC As Char()
        Dim mA1(,) As Double
        Dim mB As Double()
        Dim mX1 As Double()
        Dim nrow As Integer
        Dim ncol As Integer

        Dim i As Integer
        Dim j As Integer
        Dim count As Integer
        Dim rc As Integer   'LPCルーチンからの返り値

        genryo_count = objGenryoArray.Count
        ' Index 0 of mB is unused; unit prices sit at 1..genryo_count to match matrix columns,
        ' where column 0 holds each row's right-hand side.
        ReDim mB(genryo_count)
        ' Sized with room for the weight row, one stock row and one lower or fixed row per
        ' material, plus the spec rows.
        ReDim mA1(genryo_count * 3 + 20, genryo_count)
        ReDim vC(genryo_count * 3 + 20)
        ReDim mX1(genryo_count - 1)

        '＜単価＞ 
        For i = 0 To genryo_count - 1
            Dim obj As clsGenryo = objGenryoArray(i)
            mB(i + 1) = obj.dblTanka
        Next

        '＜行列式作成＞
        '目的変数 
        'A(0,0)に重量,A(0,1)～にでき上がり重量のbudomari(0.0～1.0)を入れる
        nrow = 0
        mA1(nrow, 0) = objProduct.intProductWeight  'でき上がり重量
        vC(nrow) = "="
        For i = 1 To genryo_count
            Dim obj As clsGenryo = objGenryoArray(i - 1)
            ' Yield is stored as a percentage, so 95 becomes 0.95; row 0 requires the total
            ' yielded weight to equal the product weight.
            mA1(nrow, i) = (obj.dblBudomari * 0.01)
        Next

        '制約条件
        For i = 0 To genryo_count - 1
            Dim obj As clsGenryo = objGenryoArray(i)

            '在庫数以下
            nrow += 1
            ' Row "x_i < stock" caps each material at its current intZaikoWeight.
            mA1(nrow, 0) = obj.intZaikoWeight               '在庫重量
            mA1(nrow, i + 1) = 1                       'budomariは100%とする
            vC(nrow) = "<"

            'Use=1は上限と下限を計算する
            '未使用の場合は除外する
            If obj.intUse <> 0 Then
                '下限
                If obj.dblHaigoWeight = 0 Then
                    nrow += 1
                    mA1(nrow, 0) = 1
                    mA1(nrow, i + 1) = 1         'budomariは100%とする
                    vC(nrow) = ">"
                Else
                    nrow += 1
                    mA1(nrow, 0) = obj.dblHaigoWeight       '計算済み重量
                    mA1(nrow, i + 1) = 1                   'budomariは100%とする
                    vC(nrow) = "="
                End If
            End If

        Next

        '化学成分
        i = 0
        ' The counter i indexes both the product spec list and each material's component list, so
        ' both lists must share the same component order.
        For Each objSpecValue As clsProduct.clsSpecValue In objProduct.objSpecArray
            Dim flag As Integer
            flag = 0
            ' A positive target gives an equality row, component share times product weight;
            ' otherwise the lower and upper limits are tried instead.
            If objSpecValue.dblTarget > 0 Then
                flag = 1
                nrow += 1
                mA1(nrow, 0) = objSpecValue.dblTarget * objProduct.intProductWeight
                vC(nrow) = "="
                For k = 0 To genryo_count - 1
                    Dim objGenryo As clsGenryo = objGenryoArray(k)
                    Dim objSeibun As clsGenryo.clsSeibun = objGenryo.objSeibunArray(i)
                    '化学成分*budomari*0.01
                    mA1(nrow, k + 1) = objSeibun.dblValue * objGenryo.dblBudomari * 0.01
                Next
            End If
            If flag = 0 Then
                '下限
                If objSpecValue.dblLower > 0 Then
                    nrow += 1
                    mA1(nrow, 0) = objSpecValue.dblLower * objProduct.intProductWeight
                    vC(nrow) = ">"

                    Dim flag2 As Integer = 0
                    For k = 0 To genryo_count - 1
                        Dim objGenryo As clsGenryo = objGenryoArray(k)
                        Dim objSeibun As clsGenryo.clsSeibun = objGenryo.objSeibunArray(i)
                        If objSeibun.dblValue > 0 Then
                            flag2 = 1
                            mA1(nrow, k + 1) = objSeibun.dblValue * objGenryo.dblBudomari * 0.01
                        End If
                    Next
                    ' If no material contains this component, the row is discarded by stepping
                    ' nrow back, so the next row overwrites it.
                    If flag2 = 0 Then
                        nrow -= 1
                    End If
                End If
                '上限
                If objSpecValue.dblUpper > 0 Then
                    nrow += 1
                    mA1(nrow, 0) = objSpecValue.dblUpper * objProduct.intProductWeight
                    vC(nrow) = "<"

                    Dim flag2 As Integer = 0
                    For k = 0 To genryo_count - 1
                        Dim objGenryo As clsGenryo = objGenryoArray(k)
                        Dim objSeibun As clsGenryo.clsSeibun = objGenryo.objSeibunArray(i)
                        If objSeibun.dblValue > 0 Then
                            flag2 = 1
                            mA1(nrow, k + 1) = objSeibun.dblValue * objGenryo.dblBudomari * 0.01
                        End If
                    Next
                    If flag2 = 0 Then
                        nrow -= 1
                    End If
                End If
            End If

            i += 1

        Next


        Dim obj_LP As New CalcLPCs.CalcLP

        count = 0
        rc = 0
        lp_count = nrow
        genryo_count = objGenryoArray.Count

        '行列をコピー
        Dim mA(lp_count, genryo_count) As Double
        Dim vCC(lp_count) As Char        '制約条件の向き              
        For nrow = 0 To lp_count
            '行列をコピー
            For ncol = 0 To genryo_count
                mA(nrow, ncol) = mA1(nrow, ncol)
            Next
            vCC(nrow) = vC(nrow)
        Next

        ' The solver writes one weight per material into mX1, in objGenryoArray order; any nonzero
        ' rc is treated as failure below.
        rc = obj_LP.funcCalcLP(count, genryo_count, lp_count, mB, mA, vCC, mX1)

        '============ <デバッグ用>===============

        System.Diagnostics.Debug.Print("============ < CalcLP >================")
        System.Diagnostics.Debug.Print("rc:" & rc)
        For j = 0 To genryo_count - 1
            Dim obj As clsGenryo = objGenryoArray(j)
            System.Diagnostics.Debug.Print(obj.strGenryoName & ":" & mX1(j))
        Next

        ' On failure, material weights and totals from any earlier run are left unchanged.
        If rc <> 0 Then
            Return False
        End If

        For i = 0 To genryo_count - 1
            Dim a1 As Double

            '小数四捨五入
            a1 = Int(mX1(i) + 0.5)

            ' Materials that round to 0 have their weight and fee cleared.
            Dim obj As clsGenryo = objGenryoArray(i)
            If a1 > 0 Then
                '実配合重量
                Dim b1 As Double
                ' Real weight is the rounded weight after yield, e.g. 40 at 95 percent gives
                ' Int(38.5) = 38.
                b1 = Int(a1 * obj.dblBudomari * 0.01 + 0.5)

                obj.dblHaigoWeight = a1
                obj.dblRealWeight = b1
                ' The fee is charged on the weight put in, not the weight after yield.
                obj.dblFee = a1 * obj.dblTanka
            Else
                obj.dblHaigoWeight = 0
                obj.dblRealWeight = 0
                obj.dblFee = 0

            End If
        Next


        ' Must come before subCalcAverage, which divides by the dblRealWeight total set here.
        subCalcSumWeight()
        subCalcAverage()

        Return True
    End Function

    Public Sub subCalcSumWeight()

        Dim genryo_count As Integer = objGenryoArray.Count

        dblHaigoWeight = 0
        dblRealWeight = 0
        dblGenryoFee = 0

        '原料別の重量と原料費を合計 
        For j As Integer = 0 To genryo_count - 1
            Dim obj As clsGenryo = objGenryoArray(j)

            ' Only materials with a positive blend weight count toward the three totals.
            If obj.dblHaigoWeight > 0 Then

                dblHaigoWeight += obj.dblHaigoWeight
                dblRealWeight += obj.dblRealWeight
                dblGenryoFee += obj.dblFee

            End If
        Next
    End Sub

    Public Sub subCalcAverage()

        ' The list is rebuilt, so values loaded by subGetHaigo are replaced.
        objSeibunArray = New ArrayList

        Dim dblTotal As Double = 0

        For i As Integer = 0 To (objKagakuSeibun.len - 1)
            Dim obj As New clsSeibun
            obj.strSeibun = objKagakuSeibun.getName(i)
            obj.dblValue = 0

            ' Component 0 is not averaged; it becomes the balance, 100 minus the sum of the
            ' others.
            If i = 0 Then
                objSeibunArray.Add(obj)
            Else
                Dim a1 As Double = 0

                For Each objGenryo As clsGenryo In objGenryoArray
                    If objGenryo.dblRealWeight > 0 Then
                        Dim objSeibun As clsGenryo.clsSeibun = objGenryo.objSeibunArray(i)
                        ' Real-weight average, e.g. real weights 30 and 70 with contents 10 and 20
                        ' give (300 + 1400) / 100 = 17.00.
                        a1 += objSeibun.dblValue * objGenryo.dblRealWeight
                    End If
                Next
                If a1 > 0 Then
                    a1 = a1 / dblRealWeight
                    obj.dblValue = a1.ToString("0.00")
                End If

                dblTotal += obj.dblValue

                objSeibunArray.Add(obj)
            End If
        Next
        Dim objSeibun0 As clsSeibun = objSeibunArray(0)
        objSeibun0.dblValue = 100 - dblTotal

    End Sub


    Public Sub subZaikoUpdate()

        If objGenryoArray.Count = 0 Then Exit Sub

        With objSystem.db

            Dim strSQL As String
            Dim rsTBL As DataTable
            Dim objRow As DataRow

            strSQL = "SELECT * FROM Q在庫更新"
            rsTBL = .getRecordset(strSQL)

            If rsTBL Is Nothing Then Exit Sub
            If rsTBL.Rows.Count = 0 Then Exit Sub

            ' When several query rows share a material code, the last row read sets that
            ' material's used weight.
            For Each objRow In rsTBL.Rows
                Dim strGenryoCode As String = .Nz(objRow("材料コード"), "")
                Dim dblUse As Double = .Nz(objRow("配合数"), 0)

                For Each objGenryo As clsGenryo In objGenryoArray
                    If objGenryo.strGenryoCode = strGenryoCode Then
                        ' Int truncates the pending use, e.g. 12.7 becomes 12.
                        objGenryo.intUsedWeight = Int(dblUse)
                        ' The original stock less the pending use, however often this runs.
                        objGenryo.intZaikoWeight = objGenryo.intZaikoWeightOrg - objGenryo.intUsedWeight
                    End If
                Next

            Next

        End With


    End Sub

    ''' <summary>
    ''' Undoes subZaikoUpdate, so later calculations see the original stock.
    ''' </summary>
    Public Sub subZaikoReverse()

        If objGenryoArray.Count = 0 Then Exit Sub

        For Each objGenryo As clsGenryo In objGenryoArray
            objGenryo.intUsedWeight = 0
            '在庫数を保留して在庫を元に戻す
            objGenryo.intZaikoWeight = objGenryo.intZaikoWeightOrg
        Next

    End Sub


    Public Sub subHaigoClear()
        '（編集時のみ使用）

        dblHaigoWeight = 0
        dblRealWeight = 0
        dblGenryoFee = 0
        strCalcDate = ""

        For Each objGenryo As clsGenryo In objGenryoArray

            objGenryo.dblHaigoWeight = 0
            objGenryo.dblRealWeight = 0
            objGenryo.dblFee = 0

            objGenryo.dblHoseiWeight = 0
            objGenryo.dblHoseiReal = 0
            objGenryo.dblHoseiFee = 0

            objGenryo.dblHaigoWeight = 0


        Next

    End Sub



End Class
