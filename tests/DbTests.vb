Imports System.Globalization
Imports System.Threading
Imports RALNONO.Common.Sys

' A new database file made from the shipped schema (Schema.sql, copied beside the tests) with the sqlite3
' CLI, as the README's start command makes it; clsDb opens it through the Jet stand-in, logging into dir.
Public Module TestDb
    Public Function NewDb(dir As String) As clsDb
        Dim file = Path.Combine(dir, "HaigoCalc.db")
        Dim schema = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Schema.sql")
        Using p = Process.Start(New ProcessStartInfo("sqlite3", """" & file & """ "".read " & schema & """") With {.UseShellExecute = False})
            p.WaitForExit()
        End Using
        Return New clsDb(New clsLog(dir, "Db"), file)
    End Function
End Module

' A clsSystem on a new database in its own temp folder, logging there under logName, for the tests that drive 003 and 004.
Public MustInherit Class SystemTestBase
    Implements IDisposable
    Protected ReadOnly dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Protected ReadOnly sys As New clsSystem(False)

    Protected Sub New(logName As String)
        Directory.CreateDirectory(dir)
        sys.db = NewDb(dir)
        sys.log = New clsLog(dir, logName)
    End Sub
    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        sys.db.disConnectDatabase()
        Directory.Delete(dir, True)
    End Sub
End Class

' clsDb as the program calls it, in ja-JP: dates are written as that culture's text ("2026/12/14 9:05:00").
Public Class DbTests
    Implements IDisposable
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly culture As CultureInfo = Thread.CurrentThread.CurrentCulture
    Private ReadOnly db As clsDb

    Public Sub New()
        Directory.CreateDirectory(dir)
        Thread.CurrentThread.CurrentCulture = New CultureInfo("ja-JP")
        db = NewDb(dir)
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        db.disConnectDatabase()
        Thread.CurrentThread.CurrentCulture = culture
        Directory.Delete(dir, True)
    End Sub

    ' As frmHaigoCalc.subSave: the header row through the adapter, dates as strings, "" before any calculation.
    Private Sub SaveBlend(lot As String, created As String, calc As String)
        Dim dt = db.getRecordset("SELECT * FROM T配合計算 WHERE ロット番号='" & lot & "'")
        Dim r = dt.NewRow()
        r("ロット番号") = lot : r("製品コード") = "P1" : r("計算日時") = calc
        r("登録日時") = created : r("更新日付") = created : r("在庫更新済") = 0
        dt.Rows.Add(r)
        Assert.True(db.updateRecordset(dt))
    End Sub

    ' As frmKagakuSeibun: insert and change through getRecordset/updateRecordset, delete by SQL.
    <Fact>
    Public Sub MasterRowInsertChangeDelete()
        Dim stamp = CStr(New DateTime(2026, 12, 14, 9, 5, 0))
        Dim dt = db.getRecordset("SELECT * FROM [M化学成分] WHERE [化学成分コード]=5")
        Dim r = dt.NewRow()
        dt.Rows.Add(r)
        r("化学成分コード") = 5 : r("化学成分記号") = "Si" : r("化学成分名") = "ケイ素"
        r("登録日付") = stamp : r("更新日付") = stamp
        Assert.True(db.updateRecordset(dt))

        dt = db.getRecordset("SELECT * FROM [M化学成分] WHERE [化学成分コード]=5")
        dt.Rows(0)("化学成分記号") = "SiO2" : dt.Rows(0)("更新日付") = CStr(New DateTime(2026, 12, 15, 21, 5, 0))
        Assert.True(db.updateRecordset(dt))

        r = db.getRecordset("SELECT * FROM [M化学成分]").Rows(0)
        Assert.Equal({"5", "SiO2", "2026/12/14 9:05:00", "2026/12/15 21:05:00"},
                     {CStr(r("化学成分コード")), CStr(r("化学成分記号")), CStr(r("登録日付")), CStr(r("更新日付"))})
        Assert.True(db.executeSqlCommand("DELETE FROM [M化学成分] WHERE [化学成分コード]=5"))
        Assert.Equal("0", db.DLookup("COUNT(*)", "M化学成分", "1=1"))
    End Sub

    ' frmHaigoList's whole-day search (#date# literals, TOP) finds 9:05 and 21:05, not the next midnight.
    <Fact>
    Public Sub DatesReadBackAndWholeDaySearchFindsMorningAndEvening()
        SaveBlend("L1", "2026/12/14 9:05:00", "")
        SaveBlend("L2", "2026/12/14 21:05:00", "2026/12/14 21:00:00")
        SaveBlend("L3", "2026/12/15 0:00:00", "")
        Dim day = "2026/12/14"
        Dim dt = db.getRecordset("SELECT TOP 500 * FROM [Q配合計算一覧画面] WHERE [登録日時]>=#" & day & " 0:0:0# AND [登録日時]<=#" & day & " 23:59:59#")
        Assert.Equal({"L2", "L1"}, dt.Rows.Cast(Of DataRow).Select(Function(x) CStr(x("ロット番号"))))
        Assert.Equal("2026/12/14 09:05", Format(CDate(CStr(dt.Rows(1)("登録日時"))), "yyyy/MM/dd HH:mm"))
        Assert.Equal(1, db.getRecordset("SELECT TOP 1 * FROM [Q配合計算一覧画面]").Rows.Count)

        Dim h = db.getRecordset("SELECT * FROM T配合計算 WHERE ロット番号='L1'").Rows(0)
        Assert.Equal("", db.Nz(h("計算日時"), ""))
        Assert.Equal("2026/12/14 21:00:00", db.DLookup("計算日時", "T配合計算", "ロット番号='L2'"))
    End Sub

    ' As frmZaikoList: a date put into the SQL text by String.Format, and the history row by column order.
    <Fact>
    Public Sub DateTextInSqlReadsBack()
        Dim stamp = New DateTime(2026, 12, 14, 21, 5, 0)
        Assert.True(db.executeSqlCommand(String.Format("INSERT INTO T在庫更新履歴 VALUES ('{0}', '{1}', {2}, {3}, {4}, {5}, '{6}')", stamp, "M1", 100, 20, 5, 115, "山田")))
        Assert.Equal(CStr(stamp), db.DLookup("更新日付", "T在庫更新履歴", "更新日付>=#2026/12/14 21:00:00# AND 更新後在庫量=115"))
    End Sub

    <Fact>
    Public Sub DLookupEmptyForNoRowAndCombDataHeaderThenRows()
        Assert.Equal("", db.DLookup("製品コード", "T配合計算", "ロット番号='none'"))
        db.executeSqlCommand("INSERT INTO M製品(製品コード,製品名) VALUES('P1','製品1')")
        db.executeSqlCommand("INSERT INTO M製品(製品コード) VALUES('P2')")
        Dim lst = db.funcGetCombData("SELECT [製品コード] AS [ｺｰﾄﾞ], [製品名] AS [名称] FROM [M製品] ORDER BY [製品コード]")
        Assert.Equal({"ｺｰﾄﾞ" & vbTab & "名称", "P1" & vbTab & "製品1", "P2" & vbTab}, lst.Cast(Of String)())
    End Sub

    ' As frmSeihinMastRegist: values go by position to the ? placeholders, quotes and NULL included.
    <Fact>
    Public Sub ParametersPassValuesByPosition()
        Assert.True(db.executeSqlCommand("INSERT INTO [M製品]([製品コード],[製品名],[生産重量],[備考]) VALUES(?,?,?,?)", "P'1", "製品", 1000, DBNull.Value))
        Assert.True(db.executeSqlCommand("INSERT INTO [Tマスタ更新ログ](処理日時,テーブル名,処理連番,更新内容,担当者,備考) VALUES(?,?,?,?,?,?)",
                                         CStr(New DateTime(2026, 12, 14, 9, 5, 0)), "M製品", 1, 2, "山田", "P'1"))
        Dim r = db.getRecordset("SELECT * FROM [M製品] WHERE [製品コード]=?", "P'1").Rows(0)
        Assert.Equal(1000.0, r("生産重量"))
        Assert.IsType(Of DBNull)(r("備考"))
        Assert.Equal("1", db.DLookup("COUNT(*)", "Tマスタ更新ログ", "処理日時=#2026/12/14 9:05:00#"))
    End Sub

    ' Q在庫更新 sums the lines of blends whose use is not yet in stock; the list's check box takes a lot out.
    <Fact>
    Public Sub ViewsJoinMaterialsAndStockViewSkipsReflectedLots()
        db.executeSqlCommand("INSERT INTO M材料(材料コード,材料名,在庫量) VALUES('M1','銅',500)")
        SaveBlend("L1", "2026/12/14 9:05:00", "")
        SaveBlend("L2", "2026/12/14 9:06:00", "")
        db.executeSqlCommand("INSERT INTO T配合計算詳細(ロット番号,行番号,材料コード,配合数) VALUES('L1',1,'M1',100),('L2',1,'M1',50)")
        Assert.Equal("150", db.DLookup("配合数", "Q在庫更新", "材料コード='M1'"))
        db.executeSqlCommand("UPDATE T配合計算 SET 在庫反映=-1 WHERE ロット番号='L1'")
        Assert.Equal("50", db.DLookup("配合数", "Q在庫更新", "材料コード='M1'"))
        Assert.Equal("銅", db.DLookup("材料名", "Q配合計算詳細", "ロット番号='L2' AND 行番号=1"))
        Assert.Equal("500", db.DLookup("在庫量", "Q原料ロット", "[ロット番号]='L1'"))
    End Sub

    <Fact>
    Public Sub FailuresReturnFalseOrNothingAndAreLogged()
        Assert.False(db.executeSqlCommand("DELETE FROM Tなし"))
        Assert.Null(db.getRecordset("SELECT * FROM Tなし"))
        Assert.False(New clsDb(New clsLog(dir, "Db"), Path.Combine(dir, "none.db")).connectDatabase())
        Dim errors = File.ReadAllLines(dir & "\Db.Log").Where(Function(l) l.StartsWith("*")).ToArray()
        Assert.Equal(3, errors.Length)
    End Sub
End Class
