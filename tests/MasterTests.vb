Imports System.Reflection
Imports System.Windows.Forms
Imports FarPoint.Win.Spread
Imports RALNONO.Common.Sys
Imports HaigoCalcMente

' 004's worker master (frmWorkerMast) on a new database with workers 佐藤 and 山田, opened by 山田 and driven
' through its buttons and its grid (typed keys), as the maintenance menu opens it.
Public Class MasterTests
    Inherits SystemTestBase
    Private ReadOnly frm As frmWorkerMast
    Private ReadOnly sheet As SheetView
    Private boxes As Integer

    Public Sub New()
        MyBase.New("Master")
        sys.db.executeSqlCommand("INSERT INTO M作業者(作業者名,備考) VALUES('佐藤',''),('山田','')")
        frm = New frmWorkerMast(sys, "山田")
        frm.Show() : Application.DoEvents()
        sheet = DirectCast(frm.Controls.Find("spList", True)(0), FpSpread).ActiveSheet
    End Sub
    Public Overrides Sub Dispose()
        frm.Dispose()
        MyBase.Dispose()
    End Sub

    Private Function Rows(sql As String) As String()
        Return sys.db.getRecordset(sql).Rows.Cast(Of DataRow).Select(Function(r) String.Join(",", r.ItemArray.Select(Function(v) sys.db.Nz(v, "").ToString()))).ToArray()
    End Function

    ' Presses a button; each message box it opens is counted and answered OK.
    Private Sub Press(name As String)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x IsNot frm).ToArray()
                                   boxes += 1
                                   f.AcceptButton.PerformClick()
                               Next
                           End Sub
        t.Start()
        DirectCast(frm.Controls.Find(name, True)(0), Button).PerformClick()
        t.Stop()
    End Sub

    ' Types text into a cell as the user does: its first key opens the cell editor, Enter commits it. Mono's SendKeys
    ' reaches no window under Xvfb, so the keys go to the controls' own key handlers.
    Private Sub Type(row As Integer, col As Integer, text As String)
        Dim sp = DirectCast(frm.Controls.Find("spList", True)(0), FpSpread)
        Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
        sheet.SetActiveCell(row, col)
        GetType(Control).GetMethod("OnKeyPress", flags).Invoke(sp, {New KeyPressEventArgs(text(0))})
        Dim editor = sp.Controls.OfType(Of TextBox).Single()
        editor.Text = text
        GetType(Control).GetMethod("OnKeyDown", flags).Invoke(editor, {New KeyEventArgs(Keys.Enter)})
    End Sub

    <Fact>
    Public Sub SaveWritesAddedEditedAndDeletedRowsWithLog()
        Type(0, 1, "chief")
        sheet.SetActiveCell(1, 0)
        Press("cmdDelete")
        Press("cmdNew")
        Type(2, 0, "Suzuki")
        Press("cmdSave")
        Assert.Equal({"Suzuki,", "佐藤,chief"}, Rows("SELECT 作業者名,備考 FROM M作業者 ORDER BY 作業者名"))
        Assert.Equal({"1,1,山田,佐藤", "2,3,山田,山田", "3,2,山田,Suzuki"}, Rows("SELECT 処理連番,更新内容,担当者,備考 FROM Tマスタ更新ログ ORDER BY 処理連番"))
        Assert.Equal({"Suzuki", "佐藤"}, Enumerable.Range(0, sheet.RowCount).Select(Function(r) sheet.Cells(r, 0).Text))
    End Sub

    <Fact>
    Public Sub SaveRefusesAddedDuplicateNameAndWritesNothing()
        Press("cmdNew")
        sheet.Cells(2, 0).Value = "佐藤"
        Press("cmdSave")
        Assert.Equal(1, boxes)
        Assert.Equal(3, sheet.RowCount)
        Assert.Empty(Rows("SELECT * FROM Tマスタ更新ログ"))
    End Sub
End Class
