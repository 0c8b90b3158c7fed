' min 5x1 + 3x2 + x3 with x1+x2+x3 = 100, x1 <= cap (stock), x2 >= 10, 0.5x1 + 0.1x2 + 0.2x3 >= 25.
' By hand: x2 stays at 10 and x3 fills, until the component row forces x1: 0.3x1 + 19 >= 25 gives
' x = (20, 10, 70), cost 200 (duals -5/3, 0, 10/3, 40/3 prove it). With cap 5 the component can
' reach only 2.5 + 1 + 17 = 20.5, so there is no feasible blend.
Public Class LPTests
    Private Shared Function Cost() As Double()
        Return {0, 5, 3, 1}
    End Function
    Private Shared Function Rows(cap As Double) As Double(,)
        Return {{100, 1, 1, 1}, {cap, 1, 0, 0}, {10, 0, 1, 0}, {25, 0.5, 0.1, 0.2}}
    End Function
    Private Shared Function Types() As Char()
        Return {"="c, "<"c, ">"c, ">"c}
    End Function
    Private Shared Sub AssertBlend(x As Double(), ParamArray expected As Double())
        For i = 0 To expected.Length - 1
            Assert.Equal(expected(i), x(i), 6)
        Next
    End Sub

    ' Called like clsHaigoCalc: flag 0 (min), material count, last row index, cost(0) unused.
    <Fact>
    Public Sub CalcLP_FindsCheapestBlend()
        Dim x(2) As Double
        Assert.Equal(0, New CalcLPCs.CalcLP().funcCalcLP(0, 3, 3, Cost(), Rows(60), Types(), x))
        AssertBlend(x, 20, 10, 70)
    End Sub

    <Fact>
    Public Sub CalcLP_InfeasibleReturnsMinusOne()
        Dim x As Double() = {9, 9, 9}
        Assert.Equal(-1, New CalcLPCs.CalcLP().funcCalcLP(0, 3, 3, Cost(), Rows(5), Types(), x))
        AssertBlend(x, 0, 0, 0)
    End Sub

    ' One instance serves a maximum (x1 at its cap, then the dearer x2) and then a minimum; the same
    ' arrays, with x2 >= 10 written as -x2 <= -10, serve twice.
    <Fact>
    Public Sub CalcLP_SolvesAgainWithSameInstanceAndArrays()
        Dim lp As New CalcLPCs.CalcLP(), x(2) As Double, r = Rows(60), t = Types()
        Assert.Equal(0, lp.funcCalcLP(1, 3, 3, Cost(), Rows(60), Types(), x))
        AssertBlend(x, 60, 40, 0)
        Assert.Equal(0, lp.funcCalcLP(0, 3, 3, Cost(), Rows(60), Types(), x))
        AssertBlend(x, 20, 10, 70)
        r(2, 0) = -10 : r(2, 2) = -1 : t(2) = "<"c
        For i = 1 To 2
            Assert.Equal(0, New CalcLPCs.CalcLP().funcCalcLP(0, 3, 3, Cost(), r, t, x))
            AssertBlend(x, 20, 10, 70)
        Next
    End Sub

    <Fact>
    Public Sub LpCalc_FindsCheapestBlend()
        Dim x(2) As Double
        Assert.Equal(0, New LPCalcCs.LPCalc().funcLpCalc(0, 3, 3, Cost(), Rows(60), Types(), x))
        AssertBlend(x, 20, 10, 70)
    End Sub

    ' One instance and one cost array serve again: a maximum (x1 at its cap, then the dearer x2) twice,
    ' then a minimum on the same instance.
    <Fact>
    Public Sub LpCalc_SolvesAgainWithSameInstanceAndCost()
        Dim lp As New LPCalcCs.LPCalc(), c = Cost(), x(2) As Double
        Assert.Equal(0, lp.funcLpCalc(1, 3, 3, c, Rows(60), Types(), x))
        AssertBlend(x, 60, 40, 0)
        Assert.Equal(0, New LPCalcCs.LPCalc().funcLpCalc(1, 3, 3, c, Rows(60), Types(), x))
        AssertBlend(x, 60, 40, 0)
        Assert.Equal(0, lp.funcLpCalc(0, 3, 3, Cost(), Rows(60), Types(), x))
        AssertBlend(x, 20, 10, 70)
    End Sub

    ' LPCalc reports failure (infeasible or unbounded) as 1, not -1.
    <Fact>
    Public Sub LpCalc_InfeasibleReturnsOne()
        Dim x(2) As Double
        Assert.Equal(1, New LPCalcCs.LPCalc().funcLpCalc(0, 3, 3, Cost(), Rows(5), Types(), x))
    End Sub
End Class
