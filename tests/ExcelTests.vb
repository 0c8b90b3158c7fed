Imports FarPoint.Win.Spread
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports RALNONO.Common.SpreadParts

' clsSpreadToExcel through the Excel stand-in; the saved workbook is read back with NPOI.
Public Class ExcelTests
    ''' <summary>
    ''' Builds a grid of four columns (a read-only text key, a name, a check box and a number) with
    ''' two loaded rows, exports it through clsSpreadToExcel and checks the saved .XLS by reading it
    ''' back with NPOI. One test uses the single call subExportExcel. The other runs the sheet
    ''' sequence: subExportSheetExcel, then subExportSheetExcelNewSheet before each further sheet,
    ''' then subExportSheetExcelEnd. The file is opened only after that final call. Each sheet is
    ''' flattened to one pipe-joined string per row, so one assertion covers header, cell text and
    ''' check marks.
    ''' </summary>
    Private Shared Function MakeGrid() As clsSpreadControl
        Dim ctl As New clsSpreadControl
        ctl.subSetColumn(New clsSpreadColumn(clsSpreadColumn.cellType.typeText, "コード", "", True, 6, 0))
        ctl.subSetColumn(New clsSpreadColumn(clsSpreadColumn.cellType.typeText, "名称", "", False, 10, 0))
        ctl.subSetColumn(New clsSpreadColumn(clsSpreadColumn.cellType.typeCheckBox, "使用", "", False, 4, 1))
        ctl.subSetColumn(New clsSpreadColumn(clsSpreadColumn.cellType.typeNumber, "数量", "", False, 6, 2))
        ctl.subSetPropaty(5, 0)
        ctl.subMakeSpread(New FpSpread())
        ctl.subSetRowData(0, "K1" & vbTab & "塩" & vbTab & "True" & vbTab & "3")
        ctl.subSetRowData(1, "K2" & vbTab & "砂糖" & vbTab & "False" & vbTab & "20")
        Return ctl
    End Function

    ''' <summary>
    ''' Reads rows 0 to LastRowNum, five cells each: the "#" numbering column plus the four grid
    ''' columns. A missing row or cell becomes "", so an unchecked box shows as an empty slot, as in
    ''' "2|K2|砂糖||20".
    ''' </summary>
    Private Shared Function Rows(sheet As ISheet) As String()
        Return Enumerable.Range(0, sheet.LastRowNum + 1).Select(
            Function(r) String.Join("|", Enumerable.Range(0, 5).Select(Function(c) If(sheet.GetRow(r)?.GetCell(c)?.ToString(), "")))).ToArray()
    End Function

    Private Shared Function Saved(name As String) As HSSFWorkbook
        ' HSSFWorkbook reads the whole stream in its constructor, so the workbook stays usable
        ' after Using closes the file.
        Using fs = File.OpenRead(name)
            Return New HSSFWorkbook(fs)
        End Using
    End Function

    <Fact>
    Public Sub ExportExcel_WritesHeaderAndEveryRowWithCheckMarks()
        Dim xls = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".XLS")
        Dim exp As New clsSpreadToExcel(xls)
        exp.subExportExcel(MakeGrid())
        Dim sheet = Saved(xls).GetSheetAt(0)
        ' A single export writes a checked box as "v" and an unchecked one as nothing.
        Assert.Equal({"#|コード|名称|使用|数量", "1|K1|塩|v|3", "2|K2|砂糖||20"}, Rows(sheet))
        ' The quantity 3 lands as a string cell, not a numeric one.
        Assert.Equal(CellType.String, sheet.GetRow(1).GetCell(4).CellType)
    End Sub

    <Fact>
    Public Sub ExportSheets_LandInOneWorkbookAndAnInvalidNameKeepsTheDefault()
        Dim xls = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".XLS")
        Dim exp As New clsSpreadToExcel(xls)
        exp.subExportSheetExcel(MakeGrid().ocxSpread, "一覧")
        exp.subExportSheetExcelNewSheet()
        Dim second = MakeGrid()
        ' Cutting the second grid to one row makes the second sheet distinguishable from the
        ' first.
        second.ocxSpread.RowCount = 1
        ' "/" may not appear in an Excel sheet name, so this sheet keeps the default name asserted
        ' below.
        exp.subExportSheetExcel(second.ocxSpread, "在庫/2")
        exp.subExportSheetExcelEnd()
        Dim book = Saved(xls)
        Assert.Equal({"一覧", "Sheet4"}, {book.GetSheetName(0), book.GetSheetName(1)})
        ' Through the sheet path, check boxes come out as TRUE and FALSE rather than the "v" of
        ' subExportExcel.
        Assert.Equal({"#|コード|名称|使用|数量", "1|K1|塩|TRUE|3", "2|K2|砂糖|FALSE|20"}, Rows(book.GetSheetAt(0)))
        Assert.Equal({"#|コード|名称|使用|数量", "1|K1|塩|TRUE|3"}, Rows(book.GetSheetAt(1)))
    End Sub
End Class
