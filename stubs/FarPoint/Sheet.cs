// Stand-in for the FarPoint Spread grid control: the sheet model (SheetView with its rows, columns, cells, headers,
// styles, spans, sorting and active cell) and the small types around it. FpSpread.cs shows and edits it.
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using FarPoint.Win.Spread.CellType;
using FarPoint.Win.Spread.Model;

namespace FarPoint.Win
{
    public enum DropDownOptions { None = 0, Button = 1, Text = 2 }

    public class LineBorder
    {
        public LineBorder(Color color, int thickness, bool left, bool top, bool right, bool bottom)
        { Color = color; Thickness = thickness; Left = left; Top = top; Right = right; Bottom = bottom; }
        public Color Color { get; }
        public int Thickness { get; }
        public bool Left { get; }
        public bool Top { get; }
        public bool Right { get; }
        public bool Bottom { get; }
    }

    public class RoundedLineBorder : LineBorder
    {
        public RoundedLineBorder(Color color, int thickness, bool left, bool top, bool right, bool bottom)
            : base(color, thickness, left, top, right, bottom) { }
    }
}

namespace FarPoint.Win.Spread.Model
{
    public enum SortIndicator { None, Ascending, Descending }

    // Values without cell-type conversion (SetValue stores what it is given).
    public class DefaultSheetDataModel
    {
        readonly SheetView s;
        internal DefaultSheetDataModel(SheetView s) { this.s = s; }
        public void SetValue(int row, int column, object value) => s.Cells[row, column].Value = value;
    }

    public class DefaultSheetStyleModel
    {
        readonly SheetView s;
        internal DefaultSheetStyleModel(SheetView s) { this.s = s; }
        // The style set on exactly that cell, row (column -1) or column (row -1); into info when given.
        public StyleInfo GetDirectInfo(int row, int column, StyleInfo info)
        {
            var d = s.DirectStyle(row, column, false) ?? new StyleInfo();
            if (info == null) return d.Clone();
            info.CopyFrom(d);
            return info;
        }
    }

    public class SheetModels
    {
        internal SheetModels(SheetView s) { Data = new DefaultSheetDataModel(s); Style = new DefaultSheetStyleModel(s); }
        public DefaultSheetDataModel Data { get; }
        public DefaultSheetStyleModel Style { get; }
    }
}

namespace FarPoint.Win.Spread
{
    public enum CellHorizontalAlignment { General, Left, Center, Right }
    public enum CellVerticalAlignment { General, Top, Center, Bottom }
    public enum OperationMode { Normal, ReadOnly, RowMode, SingleSelect, MultiSelect, ExtendedSelect }
    public enum ScrollBarPolicy { AsNeeded, Always, Never }
    public enum VerticalPosition { Nearest, Top, Center, Bottom }

    public struct CellPadding
    {
        public CellPadding(int all) { Left = Top = Right = Bottom = all; }
        public int Left, Top, Right, Bottom;
    }

    // Header look: a vertical gradient, another for the active row or column.
    public class GradientHeaderRenderer
    {
        public Color TopColor { get; set; } = SystemColors.Control;
        public Color BottomColor { get; set; } = SystemColors.ControlLight;
        public Color ActiveTopColor { get; set; } = SystemColors.ControlDark;
        public Color ActiveBottomColor { get; set; } = SystemColors.Control;
        public Color SelectionTopColor { get; set; }
        public Color SelectionBottomColor { get; set; }
    }

    // A style: unset members fall through to the row, the column and the sheet default (see SheetView.GetStyleInfo).
    public class StyleInfo
    {
        bool? locked; CellHorizontalAlignment? h; CellVerticalAlignment? v; CellPadding? pad;
        public Color BackColor { get; set; }
        public Color ForeColor { get; set; }
        public Font Font { get; set; }
        public BaseCellType CellType { get; set; }
        public LineBorder Border { get; set; }
        public GradientHeaderRenderer Renderer { get; set; }
        public bool Locked { get => locked ?? false; set => locked = value; }
        public CellHorizontalAlignment HorizontalAlignment { get => h ?? CellHorizontalAlignment.General; set => h = value; }
        public CellVerticalAlignment VerticalAlignment { get => v ?? CellVerticalAlignment.General; set => v = value; }
        public CellPadding CellPadding { get => pad ?? new CellPadding(1); set => pad = value; }

        public StyleInfo Clone() { var s = new StyleInfo(); s.CopyFrom(this); return s; }
        internal void CopyFrom(StyleInfo o)
        {
            BackColor = o.BackColor; ForeColor = o.ForeColor; Font = o.Font; CellType = o.CellType; Border = o.Border;
            Renderer = o.Renderer; locked = o.locked; h = o.h; v = o.v; pad = o.pad;
        }
        internal void Merge(StyleInfo o)
        {
            if (o == null) return;
            if (BackColor.IsEmpty) BackColor = o.BackColor;
            if (ForeColor.IsEmpty) ForeColor = o.ForeColor;
            Font = Font ?? o.Font; CellType = CellType ?? o.CellType; Border = Border ?? o.Border; Renderer = Renderer ?? o.Renderer;
            locked = locked ?? o.locked; h = h ?? o.h; v = v ?? o.v; pad = pad ?? o.pad;
        }
    }

    internal class CellData { public object Value; public StyleInfo Style; public int RowSpan = 1, ColSpan = 1; }

    internal class RowData
    {
        public object Tag; public int Height = 20; public bool Visible = true, Resizable = true; public StyleInfo Style;
        public GradientHeaderRenderer Renderer;
        public Dictionary<int, CellData> Cells = new Dictionary<int, CellData>();       // sheet or column-header cells
        public Dictionary<int, CellData> HeaderCells = new Dictionary<int, CellData>(); // row-header or corner cells
    }

    internal class ColumnData
    {
        public int Width = 60; public bool AllowAutoSort; public StyleInfo Style;
        public SortIndicator Sort;
    }

    // A cell, or a block of cells (setters then set every cell of it), of one of the four parts of a sheet:
    // header rows (hr) and header columns (hc) select the part.
    public class Cell
    {
        readonly SheetView s; readonly bool hr, hc; readonly int r, c, r2, c2;
        internal Cell(SheetView s, bool hr, bool hc, int r, int c, int r2, int c2)
        { this.s = s; this.hr = hr; this.hc = hc; this.r = r; this.c = c; this.r2 = r2; this.c2 = c2; }
        CellData Data() => s.Data(hr, hc, r, c, false);
        void Set(Action<int, int, CellData> a)
        {
            for (int i = r; i <= r2; i++)
                for (int j = c; j <= c2; j++) { var d = s.Data(hr, hc, i, j, true); if (d != null) a(i, j, d); }
            s.Changed();
        }
        void SetStyle(Action<StyleInfo> a) => Set((i, j, d) => a(d.Style = d.Style ?? new StyleInfo()));

        public object Value { get => Data()?.Value; set => Set((i, j, d) => d.Value = value); }
        public string Text
        {
            get => hr || hc ? s.HeaderText(hr, hc, r, c) : s.CellTypeAt(r, c).Format(Value);
            set => Set((i, j, d) => d.Value = hr || hc ? value : s.CellTypeAt(i, j).Parse(value));
        }
        public bool Locked { get => s.GetStyleInfo(r, c).Locked; set => SetStyle(st => st.Locked = value); }
        public Color BackColor { get => Data()?.Style?.BackColor ?? Color.Empty; set => SetStyle(st => st.BackColor = value); }
        public Color ForeColor { get => Data()?.Style?.ForeColor ?? Color.Empty; set => SetStyle(st => st.ForeColor = value); }
        public int RowSpan { get => Data()?.RowSpan ?? 1; set => Set((i, j, d) => d.RowSpan = value); }
        public int ColumnSpan { get => Data()?.ColSpan ?? 1; set => Set((i, j, d) => d.ColSpan = value); }
        public Row Row => new Row(s, hr, r);
        public Column Column => new Column(s, hc, c);
    }

    public class Cells
    {
        readonly SheetView s; readonly bool hr, hc;
        internal Cells(SheetView s, bool hr, bool hc) { this.s = s; this.hr = hr; this.hc = hc; }
        public Cell this[int row, int column] => new Cell(s, hr, hc, row, column, row, column);
        public Cell this[int row, int column, int row2, int column2] => new Cell(s, hr, hc, row, column, row2, column2);
    }

    // A row of the sheet (or of the column header when header is true). Index -1 sets every row, -2 is Rows.Default.
    public class Row
    {
        readonly SheetView s; readonly bool header; readonly int i;
        internal Row(SheetView s, bool header, int i) { this.s = s; this.header = header; this.i = i; }
        List<RowData> List => header ? s.headRows : s.rows;
        RowData Get() => i >= 0 && i < List.Count ? List[i] : s.rowDefault;
        void Set(Action<RowData> a)
        {
            if (i == -1) foreach (var d in List) a(d);
            else if (i == -2) a(s.rowDefault);
            else if (i >= 0 && i < List.Count) a(List[i]);
            s.Changed();
        }
        StyleInfo Style => Get().Style ?? new StyleInfo();
        void SetStyle(Action<StyleInfo> a) => Set(d => a(d.Style = d.Style ?? new StyleInfo()));

        public int Index => i;
        public object Tag { get => Get().Tag; set => Set(d => d.Tag = value); }
        public int Height { get => Get().Height; set => Set(d => d.Height = value); }
        public bool Visible { get => Get().Visible; set => Set(d => d.Visible = value); }
        public bool Resizable { get => Get().Resizable; set => Set(d => d.Resizable = value); }
        public GradientHeaderRenderer Renderer { get => Get().Renderer; set => Set(d => d.Renderer = value); }
        public Color BackColor { get => Style.BackColor; set => SetStyle(st => st.BackColor = value); }
        public LineBorder Border { get => Style.Border; set => SetStyle(st => st.Border = value); }
    }

    public class Rows
    {
        readonly SheetView s; readonly bool header;
        internal Rows(SheetView s, bool header) { this.s = s; this.header = header; }
        public Row this[int index] => new Row(s, header, index);
        public int Count => header ? s.headRows.Count : s.rows.Count;
        public Row Default => new Row(s, header, -2);
        public void Add(int row, int count) => s.AddRows(row, count);
    }

    // A column of the sheet, or of the row header when header is true.
    public class Column
    {
        readonly SheetView s; readonly bool header; readonly int i;
        internal Column(SheetView s, bool header, int i) { this.s = s; this.header = header; this.i = i; }
        List<ColumnData> List => header ? s.headCols : s.cols;
        ColumnData Get() => i >= 0 && i < List.Count ? List[i] : new ColumnData();
        public int Index => i;
        public int Width { get => Get().Width; set { Get().Width = value; s.Changed(); } }
        public LineBorder Border
        {
            get => Get().Style?.Border;
            set { var d = Get(); (d.Style = d.Style ?? new StyleInfo()).Border = value; s.Changed(); }
        }
    }

    public class Columns
    {
        readonly SheetView s; readonly bool header;
        internal Columns(SheetView s, bool header) { this.s = s; this.header = header; }
        public Column this[int index] => new Column(s, header, index);
        public int Count => header ? s.headCols.Count : s.cols.Count;
    }

    public class ColumnHeader
    {
        readonly SheetView s;
        internal ColumnHeader(SheetView s) { this.s = s; }
        public int RowCount { get => s.headRows.Count; set { SheetView.Resize(s.headRows, value, () => new RowData()); s.Changed(); } }
        public Rows Rows => new Rows(s, true);
        public Columns Columns => new Columns(s, false);
        public Cells Cells => new Cells(s, true, false);
        public StyleInfo DefaultStyle { get; set; } = new StyleInfo();
    }

    public class RowHeader
    {
        readonly SheetView s;
        internal RowHeader(SheetView s) { this.s = s; }
        public int ColumnCount { get => s.headCols.Count; set { SheetView.Resize(s.headCols, value, () => new ColumnData { Width = 35 }); s.Changed(); } }
        public Rows Rows => new Rows(s, false);
        public Columns Columns => new Columns(s, true);
        public Cells Cells => new Cells(s, false, true);
        public StyleInfo DefaultStyle { get; set; } = new StyleInfo();
        public bool Visible { get; set; } = true;
    }

    public class SheetCorner
    {
        readonly SheetView s;
        internal SheetCorner(SheetView s) { this.s = s; }
        public int ColumnCount => s.headCols.Count;
        public Columns Columns => new Columns(s, true);
        public Cells Cells => new Cells(s, true, true);
        public StyleInfo DefaultStyle { get; set; } = new StyleInfo();
    }

    public class SheetView : ISupportInitialize
    {
        internal List<RowData> rows = new List<RowData>(), headRows = new List<RowData>();
        internal List<ColumnData> cols = new List<ColumnData>(), headCols = new List<ColumnData>();
        internal RowData rowDefault = new RowData();
        int activeRow, activeCol;

        public SheetView()
        {
            Models = new SheetModels(this);
            ColumnHeader = new ColumnHeader(this); RowHeader = new RowHeader(this); SheetCorner = new SheetCorner(this);
            Reset();
        }

        public string SheetName { get; set; } = "Sheet1";
        public FpSpread FpSpread { get; internal set; }
        public SheetModels Models { get; }
        public ColumnHeader ColumnHeader { get; }
        public RowHeader RowHeader { get; }
        public SheetCorner SheetCorner { get; }
        internal StyleInfo DefaultStyle { get; } = new StyleInfo();
        public OperationMode OperationMode { get; set; }
        public bool Protect { get; set; } = true;
        public int FrozenRowCount { get; set; }
        public int FrozenColumnCount { get; set; }
        public bool RowHeaderVisible { get => RowHeader.Visible; set { RowHeader.Visible = value; Changed(); } }
        public int ColumnHeaderRowCount { get => ColumnHeader.RowCount; set => ColumnHeader.RowCount = value; }
        public Cells Cells => new Cells(this, false, false);
        public Rows Rows => new Rows(this, false);
        public Columns Columns => new Columns(this, false);

        public void Reset()
        {
            rows.Clear(); cols.Clear(); headRows.Clear(); headCols.Clear();
            headRows.Add(new RowData()); headCols.Add(new ColumnData { Width = 35 });
            rowDefault = new RowData(); activeRow = activeCol = 0;
            RowHeader.Visible = true;
            Changed();
        }
        public void BeginInit() { }
        public void EndInit() { }

        internal void Changed() => FpSpread?.Invalidate();

        internal static void Resize<T>(List<T> list, int count, Func<T> make)
        {
            if (count < list.Count) list.RemoveRange(count, list.Count - count);
            while (list.Count < count) list.Add(make());
        }
        RowData NewRow() => new RowData { Height = rowDefault.Height, Visible = rowDefault.Visible, Resizable = rowDefault.Resizable };

        public int RowCount { get => rows.Count; set { Resize(rows, value, NewRow); Clamp(); Changed(); } }
        public int ColumnCount { get => cols.Count; set { Resize(cols, value, () => new ColumnData()); Clamp(); Changed(); } }

        public void AddRows(int row, int count)
        {
            rows.InsertRange(Math.Min(row, rows.Count), Enumerable.Range(0, count).Select(_ => NewRow()));
            Changed();
        }
        public void RemoveRows(int row, int count)
        {
            count = Math.Min(count, rows.Count - row);
            if (count > 0) rows.RemoveRange(row, count);
            Clamp(); Changed();
        }

        internal CellData Data(bool hr, bool hc, int r, int c, bool create)
        {
            var list = hr ? headRows : rows;
            if (r < 0 || r >= list.Count || c < 0 || c >= (hc ? headCols.Count : cols.Count)) return null;
            var d = hc ? list[r].HeaderCells : list[r].Cells;
            if (!d.TryGetValue(c, out var cd) && create) d[c] = cd = new CellData();
            return cd;
        }

        internal string HeaderText(bool hr, bool hc, int r, int c)
        {
            var v = Data(hr, hc, r, c, false)?.Value;
            if (v != null) return v.ToString();
            if (hr && !hc && r == headRows.Count - 1) return ColumnLetters(c); // unset column headers show A, B, ...
            if (!hr && hc && c == headCols.Count - 1) return (r + 1).ToString(); // unset row headers show the number
            return "";
        }
        static string ColumnLetters(int c) => c < 26 ? ((char)('A' + c)).ToString() : ColumnLetters(c / 26 - 1) + (char)('A' + c % 26);

        // Styles: cell, then row, then column, then the sheet default.
        internal StyleInfo DirectStyle(int row, int column, bool create)
        {
            if (row == -1 && column == -1) return DefaultStyle;
            if (row == -1) { if (column >= cols.Count) return null; var cd = cols[column]; return create ? cd.Style = cd.Style ?? new StyleInfo() : cd.Style; }
            if (column == -1) { if (row >= rows.Count) return null; var rd = rows[row]; return create ? rd.Style = rd.Style ?? new StyleInfo() : rd.Style; }
            var d = Data(false, false, row, column, create);
            if (d != null && create && d.Style == null) d.Style = new StyleInfo();
            return d?.Style;
        }
        public StyleInfo GetStyleInfo(int row, int column)
        {
            var st = (DirectStyle(row, column, false) ?? new StyleInfo()).Clone();
            if (row >= 0 && row < rows.Count && column >= 0) st.Merge(rows[row].Style);
            if (column >= 0 && column < cols.Count && row >= 0) st.Merge(cols[column].Style);
            if (row >= 0 || column >= 0) st.Merge(DefaultStyle);
            return st;
        }
        public void SetStyleInfo(int row, int column, StyleInfo style)
        {
            DirectStyle(row, column, true)?.CopyFrom(style);
            Changed();
        }
        internal BaseCellType CellTypeAt(int r, int c) => GetStyleInfo(r, c).CellType ?? GeneralCellType.Plain;

        public void SetColumnWidth(int column, int width) => Columns[column].Width = width;
        public int GetColumnWidth(int column) => Columns[column].Width;

        public void AddSpanCell(int row, int column, int rowCount, int columnCount) => Span(false, false, row, column, rowCount, columnCount);
        public void AddColumnHeaderSpanCell(int row, int column, int rowCount, int columnCount) => Span(true, false, row, column, rowCount, columnCount);
        public void AddRowHeaderSpanCell(int row, int column, int rowCount, int columnCount) => Span(false, true, row, column, rowCount, columnCount);
        void Span(bool hr, bool hc, int r, int c, int rc, int cc) { var cell = new Cells(this, hr, hc)[r, c]; cell.RowSpan = rc; cell.ColumnSpan = cc; }

        // Values of a block, indexed (row, column) from 0.
        public object[,] GetArray(int row, int column, int rowCount, int columnCount)
        {
            var a = new object[rowCount, columnCount];
            for (int r = 0; r < rowCount; r++)
                for (int c = 0; c < columnCount; c++) a[r, c] = Data(false, false, row + r, column + c, false)?.Value;
            return a;
        }
        public void ClearRange(int row, int column, int rowCount, int columnCount, bool dataOnly)
        {
            for (int r = row; r < Math.Min(row + rowCount, rows.Count); r++)
                for (int c = column; c < column + columnCount; c++)
                {
                    if (dataOnly) { if (rows[r].Cells.TryGetValue(c, out var d)) d.Value = null; }
                    else rows[r].Cells.Remove(c);
                }
            Changed();
        }

        public int ActiveRowIndex => activeRow;
        public int ActiveColumnIndex => activeCol;
        public Cell ActiveCell => Cells[activeRow, activeCol];
        public Row ActiveRow => Rows[activeRow];
        public void SetActiveCell(int row, int column)
        {
            activeRow = row; activeCol = column; Clamp();
            FpSpread?.ActiveCellMoved();
            Changed();
        }
        void Clamp()
        {
            activeRow = Math.Max(0, Math.Min(activeRow, rows.Count - 1));
            activeCol = Math.Max(0, Math.Min(activeCol, cols.Count - 1));
        }

        public SortIndicator GetColumnSortIndicator(int column) => column < cols.Count ? cols[column].Sort : SortIndicator.None;
        public void SetColumnSortIndicator(int column, SortIndicator indicator) { cols[column].Sort = indicator; Changed(); }
        public void SetColumnAllowAutoSort(int column, bool value) => cols[column].AllowAutoSort = value;
        internal bool GetColumnAllowAutoSort(int column) => cols[column].AllowAutoSort;

        // Stable sort of whole rows (values, styles, tags) by the values of one column.
        public void SortRows(int column, bool ascending, bool showIndicator, IComparer comparer = null)
        {
            comparer = comparer ?? Comparer.Default;
            object key(RowData d) => d.Cells.TryGetValue(column, out var cd) ? cd.Value : null;
            int cmp(object x, object y) => x == null ? (y == null ? 0 : -1) : y == null ? 1 : comparer.Compare(x, y);
            var sorted = rows.Select((d, i) => (d, i)).ToList();
            sorted.Sort((a, b) => { int k = cmp(key(a.d), key(b.d)); return k != 0 ? (ascending ? k : -k) : a.i.CompareTo(b.i); });
            rows = sorted.Select(p => p.d).ToList();
            if (showIndicator)
                for (int c = 0; c < cols.Count; c++)
                    cols[c].Sort = c == column ? (ascending ? SortIndicator.Ascending : SortIndicator.Descending) : SortIndicator.None;
            Changed();
        }
    }
}
