Imports FarPoint.Win.Spread
Imports RALNONO.Common.SpreadParts
Imports T = RALNONO.Common.SpreadParts.clsSpreadControl.Tag

' clsSpreadControl on the grid stand-in: code (read-only key), name, kind (combo A=Apple, B=Banana), quantity.
Public Class SpreadControlTests
    ''' <summary>
    ''' Builds a four-column grid (read-only code, name, a combo box of kind, quantity) with rows K1
    ''' and K2 loaded. The combo's list is a header line followed by tab-separated code and display
    ''' pairs. Optional titles2 give an upper header title per column. The tests follow how
    ''' clsSpreadControl tags rows as added, edited or deleted and reports them for saving. They
    ''' also cover checking added rows' keys against all others, row data as tab-joined text, and
    ''' merging two header rows into spans.
    ''' </summary>
    Private Shared Function MakeGrid(ParamArray titles2 As String()) As clsSpreadControl
        Dim ctl As New clsSpreadControl
        Dim kind As New clsSpreadColumn(clsSpreadColumn.cellType.typeComboBox, "区分", At(titles2, 2), False, 6, 0)
        kind.subSetCombPropaty(New ArrayList From {"区分", "A" & vbTab & "Apple", "B" & vbTab & "Banana"})
        ctl.subSetColumn(New clsSpreadColumn(clsSpreadColumn.cellType.typeText, "コード", At(titles2, 0), True, 6, 0))
        ctl.subSetColumn(New clsSpreadColumn(clsSpreadColumn.cellType.typeText, "名称", At(titles2, 1), False, 10, 0))
        ctl.subSetColumn(kind)
        ctl.subSetColumn(New clsSpreadColumn(clsSpreadColumn.cellType.typeNumber, "数量", At(titles2, 3), False, 6, 2))
        ctl.subSetPropaty(5, 0)
        ctl.subMakeSpread(New FpSpread())
        ctl.subSetRowData(0, "K1" & vbTab & "one" & vbTab & "A" & vbTab & "1")
        ctl.subSetRowData(1, "K2" & vbTab & "two" & vbTab & "B" & vbTab & "2")
        Return ctl
    End Function
    ''' <summary>
    ''' Missing upper titles become "", so MakeGrid() with no arguments gives every column an empty
    ''' upper title.
    ''' </summary>
    Private Shared Function At(a As String(), i As Integer) As String
        Return If(i < a.Length, a(i), "")
    End Function

    <Fact>
    Public Sub NewKeyCheck_FindsDuplicateKeyOfAddedRow()
        Dim ctl = MakeGrid()
        ctl.subAddRow()
        ctl.ocxSpread.Cells(2, 0).Text = "K3"
        ' -1 means no added row repeats another row's key.
        Assert.Equal(-1, ctl.funcNewKeyCheck())
        ctl.ocxSpread.Cells(2, 0).Text = "K1"
        ' The clash is reported by the added row's index (2), not by the loaded row it matches
        ' (0).
        Assert.Equal(2, ctl.funcNewKeyCheck())
    End Sub

    <Fact>
    Public Sub ChangeRowData_ReportsEditedDeletedAndAddedRowsWithItemData()
        Dim ctl = MakeGrid()
        ctl.ocxSpread.Cells(0, 1).Text = "uno"
        ctl.subSetRowChange(0)
        ctl.subSetRowDelete(1)
        ctl.subAddRow()
        ' The kind field is left blank here and set afterwards through its display text.
        ctl.subChangeRowData(2, "K9" & vbTab & "nine" & vbTab & vbTab & "5")
        ctl.ocxSpread.Cells(2, 2).Text = "Banana"
        ' Each entry prints as "tag:<tag> Row:<index> Data:<comma-joined fields>". The combo field
        ' is reported by code, so the text "Banana" in row 2 comes out as B.
        Dim rows = ctl.funcGetChangeRowData().Cast(Of Object).Select(Function(r) r.ToString())
        Assert.Equal({"tag:Edit Row:0 Data:K1,uno,A,1", "tag:Delete Row:1 Data:K2,two,B,2", "tag:Add Row:2 Data:K9,nine,B,5"}, rows)
    End Sub

    <Fact>
    Public Sub RowDelete_RemovesAddedRowButTagsLoadedRow()
        Dim ctl = MakeGrid()
        ctl.subAddRow()
        ' Deleting the added row 2 removes it, while deleting loaded row 0 keeps it, tags it
        ' delete and locks its cells. The row count therefore goes back to 2.
        ctl.subSetRowDelete(2)
        ctl.subSetRowDelete(0)
        Assert.Equal(2, ctl.ocxSpread.RowCount)
        Assert.Equal(T.delete, CType(ctl.funcGetRowTag(0), T))
        Assert.True(ctl.ocxSpread.Cells(0, 1).Locked)
    End Sub

    <Fact>
    Public Sub RowData_RoundTripsWithBlanks()
        Dim ctl = MakeGrid()
        ' A blank field between tabs stays "". The combo takes the code B and shows its display
        ' text Banana.
        ctl.subSetRowData(2, "K3" & vbTab & vbTab & "B" & vbTab & "7")
        ' Take(4) compares only the four column fields of the returned row data.
        Assert.Equal({"K3", "", "B", "7"}, ctl.funcGetRowData(2).Take(4))
        Assert.Equal("Banana", ctl.ocxSpread.Cells(2, 2).Text)
    End Sub

    ' Upper titles "A", "A", "B", "": columns 0-1 share "A", 2 has "B", 3 spans both header rows.
    <Fact>
    Public Sub GetSpan_GivesTheHeaderSpansOfTwoHeaderRows()
        Dim ctl = MakeGrid("A", "A", "B", "")
        ' Each entry is {row, column, row span, column span}. The first entry, at column -1, is no
        ' ColumnHeader cell, so the loop below skips it.
        Dim spans = ctl.funcGetSpan().Cast(Of Integer()).ToList()
        ' Worked through: upper titles A and A merge columns 0 and 1 in header row 0 (1 by 2). B
        ' covers column 2 alone (1 by 1). Column 3's empty upper title lets its lower title span
        ' both header rows from row 0 (2 by 1).
        Assert.Equal({New Integer() {0, -1, 2, 1}, New Integer() {0, 0, 1, 2}, New Integer() {0, 2, 1, 1}, New Integer() {0, 3, 2, 1}}, spans)
        For Each s In spans.Skip(1)
            Dim cell = ctl.ocxSpread.ColumnHeader.Cells(s(0), s(1))
            Assert.Equal({s(2), s(3)}, {cell.RowSpan, cell.ColumnSpan})
        Next
        ' The merged upper cell shows A, and the lower title 数量 appears in row 0 because of its
        ' two-row span.
        Assert.Equal({"A", "コード", "数量"}, {ctl.ocxSpread.ColumnHeader.Cells(0, 0).Text, ctl.ocxSpread.ColumnHeader.Cells(1, 0).Text, ctl.ocxSpread.ColumnHeader.Cells(0, 3).Text})
    End Sub
End Class
