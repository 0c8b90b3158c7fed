Imports System.Windows.Forms
Imports FarPoint.Win.Spread
Imports RALNONO.Common.Sys
Imports HaigoCalcMente

' The maintenance part (004) on a new database with two components (Cu, Sn): product composition and product registration.
Public Class MenteTests
    Inherits SystemTestBase

    ''' <summary>
    ''' Sets up two components, Cu (code 1) and Sn (code 2), product P1 weighing 500 with component
    ''' 1 at 10, and a composition linking P1 to material A1. The tests then drive the
    ''' product-composition list (clsGenryoKousei) and two screens on top of that data. The
    ''' composition list gathers adds and deletes and writes them only on subUpdate. Each screen is
    ''' opened with Show, and DoEvents lets its Load fill the grids before the test reads or edits
    ''' cells. The database is then read back, together with Tマスタ更新ログ, whose 更新内容 in these
    ''' assertions is 1 for a change, 2 for an addition and 3 for a deletion.
    ''' </summary>
    Public Sub New()
        MyBase.New("Mente")
        sys.db.executeSqlCommand("INSERT INTO M化学成分(化学成分コード,化学成分記号) VALUES(1,'Cu'),(2,'Sn')")
        sys.db.executeSqlCommand("INSERT INTO M配合構成(製品コード,材料コード) VALUES('P1','A1')")
        sys.db.executeSqlCommand("INSERT INTO M製品(製品コード,製品名,生産重量,化学成分1) VALUES('P1','旧',500,10)")
    End Sub

    ' Each row's fields joined by ",", NULL as "".
    Private Function Rows(sql As String) As String()
        ' Fields come in the SELECT's column order, so each expected string must follow that
        ' order.
        Return sys.db.getRecordset(sql).Rows.Cast(Of DataRow).Select(Function(r) String.Join(",", r.ItemArray.Select(Function(v) sys.db.Nz(v, "").ToString()))).ToArray()
    End Function

    <Fact>
    Public Sub KouseiAddRefusesMaterialAlreadyThere()
        Dim k As New clsGenryoKousei(sys, "山田", "P1")
        ' Adding a code already in the composition returns False and leaves flgDarty unset, so
        ' nothing waits to be saved.
        Assert.False(k.funcAdd("A1"))
        Assert.False(k.flgDarty)
        Assert.True(k.funcAdd("A0"))
        ' arrayGenryo is kept in code order: A0, added after A1, is listed first.
        Assert.Equal({"A0", "A1"}, k.arrayGenryo.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub KouseiUpdateInsertsAndDeletesRowsWithLog()
        Dim k As New clsGenryoKousei(sys, "山田", "P1")
        k.funcAdd("A2")
        k.funcDelete("A1")
        ' A single subUpdate writes both pending changes: the addition of A2 as 処理連番 1 and the
        ' deletion of A1 as 2, each with 備考 "product:material".
        k.subUpdate()
        Assert.Equal({"A2"}, Rows("SELECT 材料コード FROM M配合構成 WHERE 製品コード='P1'"))
        Assert.Equal({"M配合構成,1,2,山田,P1:A2", "M配合構成,2,3,山田,P1:A1"}, Rows("SELECT テーブル名,処理連番,更新内容,担当者,備考 FROM Tマスタ更新ログ ORDER BY 処理連番"))
    End Sub

    ' A composition code no longer in M材料 (A0, first in code order) is passed over: the screen still lists A1.
    <Fact>
    Public Sub KouseiScreenListsMaterialsAfterAnUnknownCode()
        sys.db.executeSqlCommand("INSERT INTO M材料(材料コード,材料名) VALUES('A1','青銅')")
        ' A0 gets a composition row but no M材料 row; A1 has both.
        sys.db.executeSqlCommand("INSERT INTO M配合構成(製品コード,材料コード) VALUES('P1','A0')")
        Dim frm As New frmSeihinKouseiMast(sys, "山田", "P1")
        frm.Show() : Application.DoEvents()
        Dim list = DirectCast(frm.Controls.Find("spList", True)(0), FpSpread).ActiveSheet
        Assert.Equal({"A1", "青銅"}, {list.Cells(0, 0).Text, list.Cells(0, 1).Text})
        Assert.Equal(1, list.RowCount)
        DirectCast(frm.Controls.Find("cmdClose", True)(0), Button).PerformClick()
    End Sub

    ' Opens the registration screen, lets fill set its cells, then presses 保存.
    Private Sub Regist(code As String, fill As Action(Of SheetView, SheetView))
        ' An empty code opens the screen for a new product; an existing code loads that product.
        Dim frm As New frmSeihinMastRegist(sys, "山田", code)
        frm.Show() : Application.DoEvents()
        ' Finds the named grid anywhere in the form's control tree, including inside containers.
        Dim sheet = Function(name As String) DirectCast(frm.Controls.Find(name, True)(0), FpSpread).ActiveSheet
        fill(sheet("spSeihin"), sheet("spList"))
        DirectCast(frm.Controls.Find("cmdSave", True)(0), Button).PerformClick()
        ' The form hides itself after a successful save, so a save refused with a message box
        ' would leave it visible and fail here.
        Assert.False(frm.Visible)
    End Sub

    <Fact>
    Public Sub RegistSavesNewProductWithLog()
        Regist("", Sub(s, l)
                       ' Row 0 of spSeihin holds code, name and weight. spList has one row per
                       ' component in code order, so row 1 is Sn; its columns 1, 2 and 3 land in
                       ' 化学成分2, 規格値2最大 and 規格値2最小.
                       s.Cells(0, 0).Value = "0101" : s.Cells(0, 1).Value = "製品A" : s.Cells(0, 2).Value = 1000
                       l.Cells(1, 1).Value = 12.5 : l.Cells(1, 2).Value = 13 : l.Cells(1, 3).Value = 12
                   End Sub)
        ' Cu's row was left untouched, so 化学成分1 is stored as NULL and reads back as "".
        Assert.Equal({"製品A,1000,,12.5,13,12"}, Rows("SELECT 製品名,生産重量,化学成分1,化学成分2,規格値2最大,規格値2最小 FROM M製品 WHERE 製品コード='0101'"))
        Assert.Equal({"M製品,2,山田,0101"}, Rows("SELECT テーブル名,更新内容,担当者,備考 FROM Tマスタ更新ログ"))
    End Sub

    <Fact>
    Public Sub RegistShowsAndUpdatesProductWithLog()
        Regist("P1", Sub(s, l)
                         ' CDbl compares the stored 10 as a number, whatever display format the
                         ' cell uses.
                         Assert.Equal({"P1", "旧", "Cu", "10"}, {s.Cells(0, 0).Text, s.Cells(0, 1).Text, l.Cells(0, 0).Text, CStr(CDbl(l.Cells(0, 1).Value))})
                         s.Cells(0, 1).Value = "新" : l.Cells(0, 1).Value = 11 : l.Cells(0, 3).Value = 9
                     End Sub)
        ' Weight 500 is kept from the loaded row; column 3 of row 0 went to 規格値1最小.
        Assert.Equal({"新,500,11,9"}, Rows("SELECT 製品名,生産重量,化学成分1,規格値1最小 FROM M製品"))
        ' An update of an existing product is logged with 更新内容 1.
        Assert.Equal({"M製品,1,P1"}, Rows("SELECT テーブル名,更新内容,備考 FROM Tマスタ更新ログ"))
    End Sub
End Class
