// Stand-in for Microsoft Excel's automation server (ProgId "Excel.Application"), which clsSpreadToExcel drives through
// late-bound calls. It keeps workbooks, sheets and cells (values, fill colours, alignment, borders, merges, row and
// column sizes, frozen panes) as Excel would and on SaveAs writes them as an Excel 97 workbook (.xls) through NPOI.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;
using NPOI.SS.Util;

namespace Excel
{
    [ProgId("Excel.Application")]
    public class Application
    {
        public bool DisplayAlerts { get; set; } = true;
        public Workbooks Workbooks { get; } = new Workbooks();
        public Window ActiveWindow { get; }
        public Application() { ActiveWindow = new Window(this); }
        public Worksheet ActiveSheet => Workbooks.Active?.ActiveSheet;
        /// <summary>
        /// Drops every workbook unsaved and without asking, where Excel, with DisplayAlerts on,
        /// asks before closing unsaved work and then ends its process.
        /// </summary>
        public void Quit() => Workbooks.Books.Clear();

        // For the grid stand-in's SaveExcel: a workbook of one sheet holding values (strings, taken as typed into Excel,
        // numbers or booleans; row 0 of the array is Excel's row 1), saved to fileName.
        public static void SaveValues(string fileName, string sheetName, object[,] values)
        {
            var book = new Application().Workbooks.Add();
            while (book.WorkSheets.Count > 1) book.WorkSheets[2].Delete();
            var sheet = book.ActiveSheet;
            if (!string.IsNullOrEmpty(sheetName)) sheet.Name = sheetName;
            if (values.Length > 0)
                sheet.Range(sheet.Cells[1, 1], sheet.Cells[values.GetLength(0), values.GetLength(1)]).Value = values;
            book.SaveAs(fileName);
        }
    }

    public class Workbooks
    {
        internal readonly List<Workbook> Books = new List<Workbook>();
        internal Workbook Active => Books.LastOrDefault();
        public Workbook Add()
        {
            var book = new Workbook(this);
            Books.Add(book);
            return book;
        }
    }

    public class Workbook
    {
        static readonly HSSFPalette Excel97Palette = new HSSFWorkbook().GetCustomPalette();
        static readonly int[] DefaultPalette = Enumerable.Range(8, 56).Select(i =>
        {
            var rgb = Excel97Palette.GetColor((short)i).RGB;
            return rgb[0] | rgb[1] << 8 | rgb[2] << 16;
        }).ToArray();

        readonly Workbooks owner;
        internal int SheetsMade;
        public Sheets WorkSheets { get; }
        public Worksheet ActiveSheet { get; internal set; }
        public Colors Colors { get; } = new Colors(DefaultPalette);
        public Styles Styles { get; } = new Styles();

        internal Workbook(Workbooks owner)
        {
            this.owner = owner;
            WorkSheets = new Sheets(this);
            for (int i = 0; i < 3; i++)   // Excel's SheetsInNewWorkbook
                WorkSheets.List.Add(new Worksheet(this, "Sheet" + ++SheetsMade));
            ActiveSheet = WorkSheets[1];
        }

        /// <summary>
        /// SaveChanges is ignored and the workbook is dropped unsaved; Excel saves it first when
        /// SaveChanges is true.
        /// </summary>
        public void Close(object SaveChanges = null) => owner.Books.Remove(this);

        public void SaveAs(object Filename)
        {
            var wb = new HSSFWorkbook();
            var font = wb.GetFontAt(0);
            font.FontName = Styles["Normal"].Font.Name;
            font.FontHeightInPoints = Styles["Normal"].Font.Size;
            var palette = wb.GetCustomPalette();
            for (int i = 1; i <= 56; i++)
            {
                int c = Colors[i];
                palette.SetColorAtIndex((short)(i + 7), (byte)c, (byte)(c >> 8), (byte)(c >> 16));
            }
            var styles = new Dictionary<(int?, int, bool), ICellStyle>();
            ICellStyle StyleOf(Cell cell)
            {
                var key = (cell.Color, cell.Align, cell.Border);
                if (styles.TryGetValue(key, out var st)) return st;
                st = wb.CreateCellStyle();
                if (cell.Color is int c)
                {
                    var pc = palette.FindColor((byte)c, (byte)(c >> 8), (byte)(c >> 16))
                             ?? palette.FindSimilarColor((byte)c, (byte)(c >> 8), (byte)(c >> 16));
                    st.FillForegroundColor = pc.Indexed;
                    st.FillPattern = FillPattern.SolidForeground;
                }
                st.Alignment = cell.Align == -4108 ? HorizontalAlignment.Center : cell.Align == -4152 ? HorizontalAlignment.Right
                    : cell.Align == -4131 ? HorizontalAlignment.Left : cell.Align == 7 ? HorizontalAlignment.CenterSelection
                    : cell.Align == -4130 ? HorizontalAlignment.Justify : HorizontalAlignment.General;
                if (cell.Border)
                    st.BorderTop = st.BorderBottom = st.BorderLeft = st.BorderRight = BorderStyle.Thin;
                return styles[key] = st;
            }
            foreach (var ws in WorkSheets.List)
            {
                var sh = wb.CreateSheet(ws.Name);
                IRow RowAt(int r) => sh.GetRow(r - 1) ?? sh.CreateRow(r - 1);
                foreach (var w in ws.ColumnWidths) sh.SetColumnWidth(w.Key - 1, (int)Math.Max(0, Math.Min(255, w.Value) * 256));
                foreach (var h in ws.RowHeights) RowAt(h.Key).HeightInPoints = (float)h.Value;
                foreach (var kv in ws.Cells_)
                {
                    var xc = RowAt(kv.Key.Item1).CreateCell(kv.Key.Item2 - 1);
                    switch (kv.Value.Value)
                    {
                        case double d: xc.SetCellValue(d); break;
                        case bool b: xc.SetCellValue(b); break;
                        case string s: xc.SetCellValue(s); break;
                    }
                    xc.CellStyle = StyleOf(kv.Value);
                }
                foreach (var m in ws.Merges) sh.AddMergedRegion(new CellRangeAddress(m.R1 - 1, m.R2 - 1, m.C1 - 1, m.C2 - 1));
                if (ws.Frozen is (int fr, int fc)) sh.CreateFreezePane(fc - 1, fr - 1);
            }
            string path = Path.GetFullPath(Convert.ToString(Filename));
            // An existing file is overwritten without asking, whatever DisplayAlerts says; Excel
            // asks first unless DisplayAlerts is false.
            using (var fs = new FileStream(path, FileMode.Create)) wb.Write(fs);
        }
    }

    public class Colors
    {
        readonly int[] values;
        internal Colors(int[] defaults) { values = (int[])defaults.Clone(); }
        public int this[int index] { get => values[index - 1]; set => values[index - 1] = value; }
    }

    public class Styles
    {
        readonly Dictionary<string, Style> styles = new Dictionary<string, Style>(StringComparer.OrdinalIgnoreCase) { ["Normal"] = new Style() };
        public Style this[string name] => styles[name];
    }

    public class Style { public Font Font { get; } = new Font(); }

    public class Font
    {
        public string Name { get; set; } = "Arial";
        public double Size { get; set; } = 10;
    }

    public class Window
    {
        readonly Application app;
        internal Window(Application app) { this.app = app; }
        public bool FreezePanes
        {
            set { var s = app.ActiveSheet; s.Frozen = value ? s.Selection : ((int, int)?)null; }
        }
    }

    public class Sheets
    {
        readonly Workbook book;
        internal readonly List<Worksheet> List = new List<Worksheet>();
        internal Sheets(Workbook book) { this.book = book; }
        public int Count => List.Count;
        public Worksheet this[int index] => List[index - 1];

        public Worksheet Add(object Before = null, object After = null)
        {
            var sheet = new Worksheet(book, "Sheet" + ++book.SheetsMade);
            int at = Before is Worksheet b ? List.IndexOf(b) : After is Worksheet a ? List.IndexOf(a) + 1 : List.IndexOf(book.ActiveSheet);
            List.Insert(at, sheet);
            book.ActiveSheet = sheet;
            return sheet;
        }
    }

    internal class Cell
    {
        public object Value;
        public int? Color;
        public int Align = 1;   // xlGeneral
        public bool Border;

        // As Excel takes a typed-in value: a leading apostrophe keeps the rest as text, a number becomes a number and
        // TRUE/FALSE a truth value.
        public void Set(object v)
        {
            if (v is string s)
                Value = s.StartsWith("'") ? s.Substring(1)
                    : s.Length == 0 ? null
                    : double.TryParse(s, NumberStyles.Float | NumberStyles.AllowThousands, CultureInfo.CurrentCulture, out var d) ? d
                    : bool.TryParse(s, out var b) ? b
                    : (object)s;
            else if (v is bool || v == null) Value = v;
            else Value = Convert.ToDouble(v, CultureInfo.CurrentCulture);
        }

        public string Text => Value is bool b ? (b ? "TRUE" : "FALSE") : Convert.ToString(Value, CultureInfo.CurrentCulture);
    }

    public class Worksheet
    {
        internal const int MaxRows = 65536, MaxColumns = 256;
        readonly Workbook book;
        string name;
        internal readonly Dictionary<(int, int), Cell> Cells_ = new Dictionary<(int, int), Cell>();
        internal readonly SortedDictionary<int, double> RowHeights = new SortedDictionary<int, double>();
        internal readonly SortedDictionary<int, double> ColumnWidths = new SortedDictionary<int, double>();
        internal readonly List<Range> Merges = new List<Range>();
        internal (int, int) Selection = (1, 1);
        internal (int, int)? Frozen;

        internal Worksheet(Workbook book, string name) { this.book = book; this.name = name; }

        public string Name
        {
            get => name;
            set
            {
                if (string.IsNullOrEmpty(value) || value.Length > 31 || value.IndexOfAny(@":\/?*[]".ToCharArray()) >= 0
                    || book.WorkSheets.List.Any(s => s != this && string.Equals(s.name, value, StringComparison.OrdinalIgnoreCase)))
                    throw new COMException("シート名が無効です: " + value);
                name = value;
            }
        }

        public Range Cells => new Range(this, 1, 1, MaxRows, MaxColumns, 'c');
        public Range Rows => new Range(this, 1, 1, MaxRows, MaxColumns, 'r');
        public Range Columns => new Range(this, 1, 1, MaxRows, MaxColumns, 'k');

        public Range Range(object Cell1, object Cell2 = null)
        {
            var a = (Range)Cell1;
            var b = (Range)(Cell2 ?? Cell1);
            return new Range(this, Math.Min(a.R1, b.R1), Math.Min(a.C1, b.C1), Math.Max(a.R2, b.R2), Math.Max(a.C2, b.C2), 'c');
        }

        /// <summary>
        /// The sheet goes without a check or prompt, even when it is the last one; Excel refuses to
        /// delete a workbook's last visible sheet and asks first when DisplayAlerts is on.
        /// </summary>
        public void Delete()
        {
            book.WorkSheets.List.Remove(this);
            if (book.ActiveSheet == this) book.ActiveSheet = book.WorkSheets.List.FirstOrDefault();
        }

        internal Cell CellAt(int r, int c)
        {
            if (!Cells_.TryGetValue((r, c), out var cell)) Cells_[(r, c)] = cell = new Cell();
            return cell;
        }
    }

    public class Range
    {
        internal readonly Worksheet Sheet;
        internal readonly int R1, C1, R2, C2;
        readonly char kind;   // 'c' cells, 'r' rows, 'k' columns: what Rows(n) / Columns(n) count

        internal Range(Worksheet sheet, int r1, int c1, int r2, int c2, char kind)
        {
            Sheet = sheet; R1 = r1; C1 = c1; R2 = r2; C2 = c2; this.kind = kind;
        }

        IEnumerable<Cell> All()
        {
            for (int r = R1; r <= R2; r++)
                for (int c = C1; c <= C2; c++) yield return Sheet.CellAt(r, c);
        }

        // Cells(row, column): the cell counted from this range's top left; setting it sets that cell's value.
        public object this[object row, object column]
        {
            get { int r = R1 + Convert.ToInt32(row) - 1, c = C1 + Convert.ToInt32(column) - 1; return new Range(Sheet, r, c, r, c, 'c'); }
            set => Sheet.CellAt(R1 + Convert.ToInt32(row) - 1, C1 + Convert.ToInt32(column) - 1).Set(value);
        }

        // Rows(n), Columns(n): the n-th row or column of this range.
        public Range this[int index] => kind == 'r'
            ? new Range(Sheet, R1 + index - 1, C1, R1 + index - 1, C2, 'c')
            : new Range(Sheet, R1, C1 + index - 1, R2, C1 + index - 1, 'c');

        /// <summary>
        /// Value, HorizontalAlignment, RowHeight and ColumnWidth can only be set here; Excel's can
        /// be read back too.
        /// </summary>
        public object Value
        {
            set
            {
                if (value is Array a && a.Rank == 2)
                {
                    // An array smaller than the range leaves the other cells as they were, where
                    // Excel fills them with #N/A; values beyond the range are dropped in both.
                    for (int i = 0; i < a.GetLength(0) && R1 + i <= R2; i++)
                        for (int j = 0; j < a.GetLength(1) && C1 + j <= C2; j++)
                            Sheet.CellAt(R1 + i, C1 + j).Set(a.GetValue(a.GetLowerBound(0) + i, a.GetLowerBound(1) + j));
                }
                else foreach (var c in All()) c.Set(value);
            }
        }

        /// <summary>
        /// Gives the top left cell's raw value as text; Excel gives the displayed text after number
        /// formatting, and null for a range whose cells show different texts.
        /// </summary>
        public string Text => Sheet.CellAt(R1, C1).Text;

        public int HorizontalAlignment
        {
            set { foreach (var c in All()) c.Align = value; }
        }

        public Interior Interior => new Interior(this);
        public Borders Borders => new Borders(this);

        public double RowHeight
        {
            set { for (int r = R1; r <= R2; r++) Sheet.RowHeights[r] = value; }
        }

        public double ColumnWidth
        {
            set { for (int c = C1; c <= C2; c++) Sheet.ColumnWidths[c] = value; }
        }

        public void Select() => Sheet.Selection = (R1, C1);

        // Merging a range that overlaps merged areas merges their union, as Excel does.
        public void Merge()
        {
            int r1 = R1, c1 = C1, r2 = R2, c2 = C2;
            for (bool grown = true; grown;)
            {
                grown = false;
                foreach (var m in Sheet.Merges.Where(m => m.R1 <= r2 && r1 <= m.R2 && m.C1 <= c2 && c1 <= m.C2).ToList())
                {
                    Sheet.Merges.Remove(m);
                    r1 = Math.Min(r1, m.R1); c1 = Math.Min(c1, m.C1); r2 = Math.Max(r2, m.R2); c2 = Math.Max(c2, m.C2);
                    grown = true;
                }
            }
            // Every cell keeps its value, where Excel keeps only the upper-left value of a merged
            // area.
            if (r1 != r2 || c1 != c2) Sheet.Merges.Add(new Range(Sheet, r1, c1, r2, c2, 'c'));
        }

        internal void ForEach(Action<Cell> action) { foreach (var c in All()) action(c); }
    }

    public class Interior
    {
        readonly Range range;
        internal Interior(Range range) { this.range = range; }
        public int Color { set => range.ForEach(c => c.Color = value); }
    }

    public class Borders
    {
        readonly Range range;
        internal Borders(Range range) { this.range = range; }
        public int LineStyle { set => range.ForEach(c => c.Border = value != -4142); }
    }
}
