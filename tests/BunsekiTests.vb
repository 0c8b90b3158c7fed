Imports System.Windows.Forms
Imports FarPoint.Win.Spread
Imports RALNONO.Common.Sys
Imports HaigoCalc

' 003's analysis screen (frmBunseki) on a new database: components Cu, Sn; lot L1 of product P1 (Sn target 3, 2.5..3.5).
Public Class BunsekiTests
    Inherits SystemTestBase

    ''' <summary>
    ''' P1 has a spec only for component 2 (Sn), and the T配合計算 row ties lot L1 to P1, so the
    ''' reopened grid shows Sn's limits beside the analysis.
    ''' </summary>
    Public Sub New()
        MyBase.New("Bunseki")
        sys.db.executeSqlCommand("INSERT INTO M化学成分(化学成分コード,化学成分記号) VALUES(1,'Cu'),(2,'Sn')")
        sys.db.executeSqlCommand("INSERT INTO M作業者(作業者名) VALUES('山田')")
        sys.db.executeSqlCommand("INSERT INTO M製品(製品コード,製品名,化学成分2,規格値2最大,規格値2最小) VALUES('P1','青銅',3,3.5,2.5)")
        sys.db.executeSqlCommand("INSERT INTO T配合計算(ロット番号,製品コード,登録日時) VALUES('L1','P1','2026/12/14 9:05:00')")
    End Sub

    ' Opens the screen for L1 as frmHaigoList does, lets fill set worker and grid, then presses 保存.
    Private Function Save(fill As Action(Of ComboBox, SheetView)) As Form
        Dim frm As New frmBunseki(sys, "L1")
        frm.Show() : Application.DoEvents()
        ' Find(...)(0) expects each named control to exist; fill receives the worker combo and the
        ' component sheet.
        fill(DirectCast(frm.Controls.Find("txtWorker", True)(0), ComboBox), DirectCast(frm.Controls.Find("spList", True)(0), FpSpread).ActiveSheet)
        ' PerformClick runs cmdSave_Click synchronously, and a successful save closes the form, so
        ' callers test Visible.
        DirectCast(frm.Controls.Find("cmdSave", True)(0), Button).PerformClick()
        Return frm
    End Function

    Private Function Values() As Double()
        ' Reads back through a fresh clsBunseki rather than the form, in component order.
        Return New clsBunseki(sys, "L1").objBunsekiArray.Cast(Of clsBunseki.clsSeibun).Select(Function(s) s.dblValue).ToArray()
    End Function

    <Fact>
    Public Sub SaveIsReadBackAndReopenShowsItBesideSpecAndResaveReplaces()
        Assert.False(Save(Sub(w, s)
                              w.Text = "山田" : s.Cells(0, 1).Value = 1.5 : s.Cells(1, 1).Value = 2.75
                          End Sub).Visible)
        Dim b As New clsBunseki(sys, "L1")
        Assert.Equal("山田", b.strWorker)
        Assert.Equal(Today, CDate(b.strCreate).Date)
        Assert.Equal({1.5, 2.75}, Values())
        ' The list query's 分析登録日時 must equal the 登録日時 just saved.
        Assert.Equal(CDate(b.strCreate), CDate(sys.db.DLookup("分析登録日時", "Q配合計算一覧画面", "ロット番号='L1'")))

        Save(Sub(w, s)
                 Assert.Equal("山田", w.Text)
                 ' Cu has no spec, so its target and limits are blank; zeros are shown as blanks.
                 Assert.Equal({"Cu", "1.50", "", "", ""}, Enumerable.Range(0, 5).Select(Function(c) s.Cells(0, c).Text))
                 Assert.Equal({"Sn", "2.75", "3.00", "2.50", "3.50"}, Enumerable.Range(0, 5).Select(Function(c) s.Cells(1, c).Text))
                 ' The cleared Cu cell is left out of the INSERT and reads back as 0, and DELETE
                 ' before INSERT keeps a single row for L1.
                 s.Cells(0, 1).Value = Nothing : s.Cells(1, 1).Value = 3.1
             End Sub)
        Assert.Equal({0, 3.1}, Values())
        Assert.Equal("1", sys.db.DLookup("COUNT(*)", "Tロット分析結果", "1=1"))
    End Sub

    <Fact>
    Public Sub SaveWithoutWorkerIsRefusedWithMessage()
        ' Closes the message box from inside its modal loop, keeping its text.
        Dim shown As String = Nothing
        ' The tick fires inside the message box's modal loop and closes every open form except
        ' frmBunseki, recording its title.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                   If Not TypeOf f Is frmBunseki Then shown = f.Text : f.Close()
                               Next
                           End Sub
        t.Start()
        Dim frm = Save(Sub(w, s) s.Cells(1, 1).Value = 2.75)
        t.Stop()
        Assert.True(frm.Visible)
        Assert.Equal("分析値登録", shown)
        ' A refused save must write no analysis row.
        Assert.Empty(Values())
        frm.Close()
    End Sub
End Class
