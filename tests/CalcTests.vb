Imports System.Windows.Forms
Imports RALNONO.Common.Sys
Imports HaigoCalc

' 003's blend and correction classes on a new database: components Cu (slot 0, the remainder) and Sn;
' materials A1 (Sn 10%, yield 100, 100 yen, stock 1000) and B1 (pure Cu, yield 95, 50 yen, stock 1000);
' product P1 (1000 kg, Sn 4..6%) made of A1 and B1.
Public Class CalcTests
    Inherits SystemTestBase

    Public Sub New()
        MyBase.New("Calc")
        Sql("INSERT INTO M化学成分(化学成分コード,化学成分記号) VALUES(1,'Cu'),(2,'Sn')")
        Sql("INSERT INTO M材料(材料コード,材料名,在庫量,歩留,材料単価,化学成分1,化学成分2) VALUES('A1','青銅',1000,100,100,90,10),('B1','銅',1000,95,50,100,0)")
        Sql("INSERT INTO M製品(製品コード,製品名,生産重量,規格値2最小,規格値2最大) VALUES('P1','製品',1000,4,6)")
        Sql("INSERT INTO M配合構成(製品コード,材料コード) VALUES('P1','A1'),('P1','B1')")
    End Sub

    Private Sub Sql(s As String)
        Assert.True(sys.db.executeSqlCommand(s))
    End Sub

    ' A new blend as frmHaigoCalc builds it: the product picked, its composition as the materials.
    Private Function NewBlend() As clsHaigoCalc
        Dim k As New clsKagakuSeibun(sys)
        Dim h As New clsHaigoCalc(sys, k)
        h.objProduct = New clsProduct(sys, k, "P1")
        h.strProductCode = "P1"
        h.objGenryoArray = h.objProduct.funcGetHaigo()
        h.subHaigoClear()
        Return h
    End Function

    Private Shared Function Genryo(list As ArrayList, i As Integer) As clsGenryo
        Return DirectCast(list(i), clsGenryo)
    End Function

    ' By hand: A + 0.95B = 1000 and 10A >= 4000; B gives a kg for 50/0.95 = 52.6 yen against A's 100, so
    ' A stays at 400 and B = 600/0.95 = 631.6 -> 632 (real 600). Fee 40000 + 31600; Sn 4000/1000 = 4.00.
    <Fact>
    Public Sub LPCalcFindsCheapestBlend()
        Dim h = NewBlend()
        Assert.True(h.funcLPCalc())
        Assert.Equal({400.0, 632.0}, {Genryo(h.objGenryoArray, 0).dblHaigoWeight, Genryo(h.objGenryoArray, 1).dblHaigoWeight})
        Assert.Equal({1032.0, 1000.0, 71600.0}, {h.dblHaigoWeight, h.dblRealWeight, h.dblGenryoFee})
        Assert.Equal({96.0, 4.0}, h.objSeibunArray.Cast(Of clsHaigoCalc.clsSeibun).Select(Function(s) s.dblValue))
    End Sub

    ' 100 + 0.95 * 100 = 195 kg can be made at most.
    <Fact>
    Public Sub LPCalcFailsWhenStockShort()
        Sql("UPDATE M材料 SET 在庫量=100")
        Dim h = NewBlend()
        Assert.False(h.funcLPCalc())
        Assert.Equal(0.0, Genryo(h.objGenryoArray, 0).dblHaigoWeight)
    End Sub

    ' As frmHaigoCalc's weight edit: A 300 (real 300), B 700 (real 665): Sn 3000/965 = 3.11, not 3000/1000.
    <Fact>
    Public Sub AverageWeightsByRealWeight()
        Dim h = NewBlend()
        Dim weights = {300.0, 700.0}
        For i = 0 To 1
            Dim g = Genryo(h.objGenryoArray, i)
            g.dblHaigoWeight = weights(i)
            g.dblRealWeight = Int(weights(i) * g.dblBudomari * 0.01 + 0.5)
        Next
        h.subCalcSumWeight()
        h.subCalcAverage()
        Dim v = h.objSeibunArray.Cast(Of clsHaigoCalc.clsSeibun).Select(Function(s) s.dblValue).ToArray()
        Assert.Equal(3.11, v(1), 6)
        Assert.Equal(96.89, v(0), 6)
    End Sub

    ' Lot L1 (real 1000 kg of P1, now with Sn target 4) analysed at Sn 3. Minimum correction: B1 only
    ' lowers Sn, so A1 alone: (10 - 4) * A = (4 - 3) * 1000 gives A = 166.7 -> 167; Sn (3000 + 1670) / 1167 = 4.00.
    <Fact>
    Public Sub HoseiCalcBringsAnalysedComponentToTarget()
        Sql("UPDATE M製品 SET 化学成分2=4")
        Sql("INSERT INTO T配合計算(ロット番号,製品コード,配合重量,実配合重量,原料費,計算日時,登録日時) VALUES('L1','P1',1032,1000,71600,'2026/12/14 9:05:00','2026/12/14 9:05:00')")
        Sql("INSERT INTO T配合計算詳細(ロット番号,行番号,材料コード,配合数,実際数,単価,歩留,化学成分1,化学成分2) VALUES('L1',1,'A1',400,400,100,100,90,10),('L1',2,'B1',632,600,50,95,100,0)")
        Sql("INSERT INTO Tロット分析結果(ロット番号,配合者,化学成分1,化学成分2) VALUES('L1','山田',97,3)")
        Dim c As New clsHoseiCalc(sys, "L1")
        Assert.True(c.funcHoseiCalc())
        Assert.Equal({167.0, 0.0}, {Genryo(c.objGenryoArray, 0).dblHoseiWeight, Genryo(c.objGenryoArray, 1).dblHoseiWeight})
        Assert.Equal(4.0, c.objSeibunArray.Cast(Of clsHoseiCalc.clsSeibun)()(1).dblValue)
        Assert.Equal(1167.0, c.dblTotalReal)
        ' frmHoseiCalc.subSave writes strProductCode as T補正計算.製品コード.
        Assert.Equal("P1", c.strProductCode)
    End Sub

    ' On the correction screen of lot L1 the worker and memo typed before 計算 stay for saving (the screen
    ' shows eight components).
    <Fact>
    Public Sub HoseiScreenKeepsTypedWorkerAndMemoThroughCalculation()
        Sql("INSERT INTO M化学成分(化学成分コード,化学成分記号) VALUES(3,'Zn'),(4,'Pb'),(5,'Ni'),(6,'Fe'),(7,'P'),(8,'Al')")
        Sql("UPDATE M製品 SET 化学成分2=4")
        Sql("INSERT INTO T配合計算(ロット番号,製品コード,配合重量,実配合重量,原料費,計算日時,配合者) VALUES('L1','P1',1032,1000,71600,'2026/12/14 9:05:00','山田')")
        Sql("INSERT INTO T配合計算詳細(ロット番号,行番号,材料コード,配合数,実際数,単価,歩留,化学成分1,化学成分2) VALUES('L1',1,'A1',400,400,100,100,90,10),('L1',2,'B1',632,600,50,95,100,0)")
        Sql("INSERT INTO Tロット分析結果(ロット番号,配合者,化学成分1,化学成分2) VALUES('L1','山田',97,3)")
        Dim frm As New frmHoseiCalc(sys, "L1")
        frm.Show() : Application.DoEvents()
        Dim box = Function(name As String) frm.Controls.Find(name, True)(0)
        box("txtWorker").Text = "佐藤" : box("txtMemo").Text = "Sn不足"
        DirectCast(box("cmdCalc"), Button).PerformClick()
        Assert.Equal({"167", "佐藤", "Sn不足"}, {box("txtHoseiWeight").Text, box("txtWorker").Text, box("txtMemo").Text})
        frm.Dispose()
    End Sub

    ' Picking the product of a new blend lists its materials and leaves the stock state alone: 在庫更新 is
    ' still the user's to press.
    <Fact>
    Public Sub ProductPickLeavesStockState()
        Sql("INSERT INTO M化学成分(化学成分コード,化学成分記号) VALUES(3,'Zn'),(4,'Pb'),(5,'Ni'),(6,'Fe'),(7,'P'),(8,'Al')")
        Dim frm As New frmHaigoCalc(sys, "")
        frm.Show() : Application.DoEvents()
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f In Application.OpenForms.OfType(Of frmSeihinList)().ToArray()
                                   DirectCast(f.Controls.Find("cmdSelect", True)(0), Button).PerformClick()
                               Next
                           End Sub
        t.Start()
        DirectCast(frm.Controls.Find("cmdSeihin", True)(0), Button).PerformClick()
        t.Stop()
        Dim box = Function(name As String) frm.Controls.Find(name, True)(0).Text
        Assert.Equal({"[P1] 製品", "在庫更新"}, {box("txtProductName"), box("cmdZaiko")})
        frm.Dispose()
    End Sub

    ' Saved lot L1 used 400.6 kg of A1 not yet in stock: the stock shown drops by 400, once however often the
    ' update runs (frmHaigoCalc runs it again for each material added), and reverts; the correction's the same.
    <Fact>
    Public Sub ZaikoUpdateSubtractsUnreflectedUseAndReverseRestores()
        Sql("INSERT INTO T配合計算(ロット番号,製品コード,在庫反映) VALUES('L1','P1',0)")
        Sql("INSERT INTO T配合計算詳細(ロット番号,行番号,材料コード,配合数) VALUES('L1',1,'A1',400.6)")
        Dim h = NewBlend()
        h.subZaikoUpdate()
        h.subZaikoUpdate()
        Assert.Equal({600, 1000}, {Genryo(h.objGenryoArray, 0).intZaikoWeight, Genryo(h.objGenryoArray, 1).intZaikoWeight})
        Assert.Equal(400, Genryo(h.objGenryoArray, 0).intUsedWeight)
        h.subZaikoReverse()
        Assert.Equal({1000, 1000}, {Genryo(h.objGenryoArray, 0).intZaikoWeight, Genryo(h.objGenryoArray, 1).intZaikoWeight})
        Assert.Equal(0, Genryo(h.objGenryoArray, 0).intUsedWeight)
        ' frmHoseiCalc runs its own update again for each material added.
        Dim c As New clsHoseiCalc(sys, "L1")
        c.subZaikoUpdate()
        c.subZaikoUpdate()
        Assert.Equal(600, Genryo(c.objGenryoArray, 0).intZaikoWeight)
    End Sub
End Class
