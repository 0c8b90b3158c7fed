// Stand-in for the FarPoint Spread grid control: FpSpread, a custom-drawn WinForms control that shows its active
// SheetView (headers, cells, spans, frozen rows and columns, the active cell) and lets a user work in it: a click
// selects, typing or a double click edits a text, number or date cell in a TextBox over it, a check box cell toggles,
// a combo cell picks from a ComboBox. A committed edit sets the value and raises Change.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Linq;
using System.Windows.Forms;
using FarPoint.Win.Spread.CellType;
using FarPoint.Win.Spread.Model;

namespace FarPoint.Excel
{
    /// <summary>
    /// Runs the grid control. Painting walks row and column bands built from the active sheet's
    /// sizes, frozen counts and scroll positions, and draws each spanned cell once. Mouse, keys and
    /// the clipboard go through hit testing and SpreadActions to SetActiveCell, or to BeginEdit and
    /// EndEdit. Those parse text through the cell type and, through SetByUser, raise Change only
    /// when the value differs.
    /// </summary>
    [Flags] public enum ExcelSaveFlags { NoFlagsSet = 0, SaveCustomColumnHeaders = 1, DataOnly = 2 }
}

namespace FarPoint.Win.Spread
{
    public enum InputMapMode { WhenFocused, WhenAncestorOfFocused }
    public enum SpreadActions { None, ClipboardPasteValues, StartEditing, MoveToPreviousRow, MoveToNextRow, MoveToPreviousColumn, MoveToNextColumn }

    public class Keystroke
    {
        public Keystroke(Keys keyCode, Keys modifiers) { KeyData = keyCode | modifiers; }
        internal Keys KeyData { get; }
    }

    // Keys bound to actions; a key bound here overrides the grid's own handling of it (SpreadActions.None disables it).
    public class InputMap
    {
        readonly Dictionary<Keys, SpreadActions> map = new Dictionary<Keys, SpreadActions>();
        public void Put(Keystroke keystroke, SpreadActions action) => map[keystroke.KeyData] = action;
        internal bool TryGet(Keys keyData, out SpreadActions action) => map.TryGetValue(keyData, out action);
    }

    // The default look is the only skin; applying it keeps the grid as drawn here.
    public class SpreadSkin { }
    public static class DefaultSpreadSkins { public static SpreadSkin Default { get; } = new SpreadSkin(); }

    public class SolidFocusIndicatorRenderer
    {
        public SolidFocusIndicatorRenderer(Color color, int thickness) { Color = color; Thickness = thickness; }
        public Color Color { get; }
        public int Thickness { get; }
    }

    public class CellClickEventArgs : EventArgs
    {
        internal CellClickEventArgs(int row, int column, bool columnHeader, bool rowHeader)
        { Row = row; Column = column; ColumnHeader = columnHeader; RowHeader = rowHeader; }
        public int Row { get; }
        public int Column { get; }
        public bool ColumnHeader { get; }
        public bool RowHeader { get; }
        public bool Cancel { get; set; }
    }

    public class ChangeEventArgs : EventArgs
    {
        internal ChangeEventArgs(int row, int column) { Row = row; Column = column; }
        public int Row { get; }
        public int Column { get; }
    }

    public class AutoSortingColumnEventArgs : EventArgs
    {
        internal AutoSortingColumnEventArgs(SheetView sheet, int column, bool ascending)
        { Sheet = sheet; Column = column; Ascending = ascending; ShowIndicator = true; }
        public SheetView Sheet { get; }
        public int Column { get; }
        public bool Ascending { get; set; }
        public bool ShowIndicator { get; set; }
        public bool Cancel { get; set; }
    }

    public class SheetViewCollection
    {
        readonly FpSpread owner; readonly List<SheetView> list = new List<SheetView>();
        internal SheetViewCollection(FpSpread owner) { this.owner = owner; }
        public int Count => list.Count;
        public SheetView this[int index]
        {
            get => list[index];
            set { if (index == list.Count) list.Add(value); else list[index] = value; value.FpSpread = owner; owner.Invalidate(); }
        }
        public void Add(SheetView sheet) => this[list.Count] = sheet;
        public void AddRange(SheetView[] sheets) { foreach (var s in sheets) Add(s); }
    }

    public class FpSpread : Control, ISupportInitialize
    {
        struct Band { public int Index, Pos, Size; }

        readonly InputMap focusedMap = new InputMap(), ancestorMap = new InputMap();
        readonly VScrollBar vbar = new VScrollBar { Visible = false };
        readonly HScrollBar hbar = new HScrollBar { Visible = false };
        readonly TextBox textEditor = new TextBox { Visible = false, BorderStyle = BorderStyle.None };
        readonly ComboBox comboEditor = new ComboBox { Visible = false };
        Control editor; int editRow, editCol;
        int topRow, leftCol; // first scrolled (non-frozen) row and column shown
        ScrollBarPolicy vPolicy, hPolicy;

        public FpSpread()
        {
            Sheets = new SheetViewCollection(this);
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.ResizeRedraw
                     | ControlStyles.Selectable | ControlStyles.UserPaint, true);
            BackColor = SystemColors.ControlDark;
            TabStop = true;
            Controls.AddRange(new Control[] { vbar, hbar, textEditor, comboEditor });
            vbar.ValueChanged += (s, e) => { topRow = vbar.Value; Invalidate(); };
            hbar.ValueChanged += (s, e) => { leftCol = hbar.Value; Invalidate(); };
            foreach (var ed in new Control[] { textEditor, comboEditor })
            {
                ed.KeyDown += EditorKeyDown;
                ed.Leave += (s, e) => EndEdit(true);
            }
            textEditor.KeyPress += (s, e) =>
            {
                if (!char.IsControl(e.KeyChar) && !ActiveSheet.CellTypeAt(editRow, editCol).Accepts(e.KeyChar)) e.Handled = true;
            };
            comboEditor.SelectionChangeCommitted += (s, e) => BeginInvoke((Action)(() => EndEdit(true)));
        }

        public SheetViewCollection Sheets { get; }
        /// <summary>
        /// This is always the first sheet and has no setter. Spread, unlike this stub, lets the
        /// active sheet be chosen by ActiveSheetIndex or by setting ActiveSheet.
        /// </summary>
        public SheetView ActiveSheet => Sheets.Count > 0 ? Sheets[0] : null;
        public bool AutoClipboard { get; set; } = true;
        public SpreadSkin Skin { get; set; } = DefaultSpreadSkins.Default;
        public SolidFocusIndicatorRenderer FocusRenderer { get; set; } = new SolidFocusIndicatorRenderer(Color.Black, 1);
        // Columns and rows are never dragged here, so these can only keep the grid as it is.
        public bool AllowColumnMove { get; set; }
        public bool AllowRowMove { get; set; }
        public Control EditingControl => editor;
        public ScrollBarPolicy VerticalScrollBarPolicy { get => vPolicy; set { vPolicy = value; Invalidate(); } }
        public ScrollBarPolicy HorizontalScrollBarPolicy { get => hPolicy; set { hPolicy = value; Invalidate(); } }

        /// <summary>
        /// A click on a button cell raises only CellClick here. Spread, unlike this stub, also
        /// raises a ButtonClicked event.
        /// </summary>
        public event EventHandler<CellClickEventArgs> CellClick;
        public event EventHandler<CellClickEventArgs> CellDoubleClick;
        public event EventHandler EditModeOn;
        public event EventHandler<AutoSortingColumnEventArgs> AutoSortingColumn;
        public event EventHandler<ChangeEventArgs> Change;

        public void BeginInit() { }
        public void EndInit() { }
        public InputMap GetInputMap(InputMapMode mode) => mode == InputMapMode.WhenFocused ? focusedMap : ancestorMap;

        // TODO: writes through the Excel stand-in (stubs/Excel) once it exists.
        // Writes the active sheet's values (under its column header rows when asked) through the Excel stand-in.
        public void SaveExcel(string fileName, FarPoint.Excel.ExcelSaveFlags flags)
        {
            // Only values and header text are written, so the DataOnly flag changes nothing.
            // Spread, unlike this stub, saves cell formatting unless DataOnly is set.
            var s = ActiveSheet;
            int h = (flags & FarPoint.Excel.ExcelSaveFlags.SaveCustomColumnHeaders) != 0 ? s.ColumnHeader.RowCount : 0;
            var v = new object[h + s.RowCount, s.ColumnCount];
            for (int r = 0; r < h + s.RowCount; r++)
                for (int c = 0; c < s.ColumnCount; c++)
                    v[r, c] = r < h ? s.ColumnHeader.Cells[r, c].Text : s.Cells[r - h, c].Value;
            global::Excel.Application.SaveValues(fileName, s.SheetName, v);
        }

        // ---- layout ----
        int HeaderHeight(SheetView s) => s.headRows.Sum(r => r.Height);
        int HeaderWidth(SheetView s) => s.RowHeader.Visible ? s.headCols.Sum(c => c.Width) : 0;
        int ViewWidth => ClientSize.Width - (vbar.Visible ? vbar.Width : 0);
        int ViewHeight => ClientSize.Height - (hbar.Visible ? hbar.Height : 0);

        static List<Band> Bands(IList<int> sizes, IList<bool> visible, int frozen, int first, int start, int end)
        {
            var list = new List<Band>(); int pos = start;
            for (int i = 0; i < sizes.Count && pos < end; i++)
            {
                if (i == frozen) i = Math.Max(i, first);
                if (i >= sizes.Count) break;
                if (!visible[i]) continue;
                list.Add(new Band { Index = i, Pos = pos, Size = sizes[i] }); pos += sizes[i];
            }
            return list;
        }
        List<Band> RowBands(SheetView s) => Bands(s.rows.Select(r => r.Height).ToList(), s.rows.Select(r => r.Visible).ToList(),
            Math.Min(s.FrozenRowCount, s.RowCount), topRow, HeaderHeight(s), ViewHeight);
        List<Band> ColBands(SheetView s) => Bands(s.cols.Select(c => c.Width).ToList(), s.cols.Select(c => true).ToList(),
            Math.Min(s.FrozenColumnCount, s.ColumnCount), leftCol, HeaderWidth(s), ViewWidth);
        List<Band> HeadRowBands(SheetView s) => Bands(s.headRows.Select(r => r.Height).ToList(), s.headRows.Select(r => true).ToList(), 0, 0, 0, int.MaxValue);
        List<Band> HeadColBands(SheetView s) => s.RowHeader.Visible ? Bands(s.headCols.Select(c => c.Width).ToList(), s.headCols.Select(c => true).ToList(), 0, 0, 0, int.MaxValue) : new List<Band>();

        void UpdateScrollBars(SheetView s)
        {
            int fr = Math.Min(s.FrozenRowCount, s.RowCount), fc = Math.Min(s.FrozenColumnCount, s.ColumnCount);
            topRow = Math.Max(fr, Math.Min(topRow, s.RowCount - 1));
            leftCol = Math.Max(fc, Math.Min(leftCol, s.ColumnCount - 1));
            bool needV = HeaderHeight(s) + s.rows.Where(r => r.Visible).Sum(r => r.Height) > ClientSize.Height;
            bool needH = HeaderWidth(s) + s.cols.Sum(c => c.Width) > ClientSize.Width;
            bool showV = vPolicy == ScrollBarPolicy.Always || vPolicy == ScrollBarPolicy.AsNeeded && needV;
            bool showH = hPolicy == ScrollBarPolicy.Always || hPolicy == ScrollBarPolicy.AsNeeded && needH;
            Place(vbar, showV, new Rectangle(ClientSize.Width - vbar.Width, 0, vbar.Width, ClientSize.Height - (showH ? hbar.Height : 0)),
                  fr, Math.Max(fr, s.RowCount - 1), needV, topRow);
            Place(hbar, showH, new Rectangle(0, ClientSize.Height - hbar.Height, ClientSize.Width - (showV ? vbar.Width : 0), hbar.Height),
                  fc, Math.Max(fc, s.ColumnCount - 1), needH, leftCol);
        }
        static void Place(ScrollBar bar, bool show, Rectangle bounds, int min, int max, bool enabled, int value)
        {
            if (bar.Visible != show) bar.Visible = show;
            if (!show) return;
            if (bar.Bounds != bounds) bar.Bounds = bounds;
            if (bar.Minimum != min || bar.Maximum != max) { bar.Minimum = min; bar.Maximum = max; }
            bar.LargeChange = 1; bar.Enabled = enabled;
            if (bar.Value != value) bar.Value = Math.Max(min, Math.Min(max, value));
        }

        // Cells hidden under a span, mapped to the span's anchor.
        static Dictionary<(int, int), (int, int)> Covered(SheetView s, bool hr, bool hc)
        {
            var map = new Dictionary<(int, int), (int, int)>();
            var rows = hr ? s.headRows : s.rows;
            for (int r = 0; r < rows.Count; r++)
                foreach (var kv in hc ? rows[r].HeaderCells : rows[r].Cells)
                    if (kv.Value.RowSpan > 1 || kv.Value.ColSpan > 1)
                        for (int i = r; i < r + kv.Value.RowSpan; i++)
                            for (int j = kv.Key; j < kv.Key + kv.Value.ColSpan; j++)
                                if (i != r || j != kv.Key) map[(i, j)] = (r, kv.Key);
            return map;
        }
        static int SpanSize(List<Band> bands, int first, int count) => bands.Where(b => b.Index >= first && b.Index < first + count).Sum(b => b.Size);

        Rectangle CellRect(SheetView s, int r, int c)
        {
            var rb = RowBands(s).FirstOrDefault(b => b.Index == r); var cb = ColBands(s).FirstOrDefault(b => b.Index == c);
            if (rb.Size == 0 || cb.Size == 0) return Rectangle.Empty;
            var d = s.Data(false, false, r, c, false);
            return new Rectangle(cb.Pos, rb.Pos, SpanSize(ColBands(s), c, d?.ColSpan ?? 1), SpanSize(RowBands(s), r, d?.RowSpan ?? 1));
        }

        // ---- painting ----
        protected override void OnPaint(PaintEventArgs e)
        {
            var s = ActiveSheet; var g = e.Graphics;
            g.Clear(BackColor);
            if (s == null) return;
            UpdateScrollBars(s);
            g.SetClip(new Rectangle(0, 0, ViewWidth, ViewHeight));
            List<Band> hr = HeadRowBands(s), hc = HeadColBands(s), rows = RowBands(s), cols = ColBands(s);
            DrawPart(g, s, false, false, rows, cols);
            DrawPart(g, s, true, false, hr, cols);
            DrawPart(g, s, false, true, rows, hc);
            DrawPart(g, s, true, true, hr, hc);
            var focus = CellRect(s, s.ActiveRowIndex, s.ActiveColumnIndex);
            if (s.OperationMode == OperationMode.RowMode && focus.Height > 0 && cols.Count > 0)
                focus = new Rectangle(cols[0].Pos, focus.Y, cols.Last().Pos + cols.Last().Size - cols[0].Pos, focus.Height);
            if (focus.Width > 0 && s.RowCount > 0 && s.ColumnCount > 0)
                using (var pen = new Pen(FocusRenderer.Color, FocusRenderer.Thickness) { Alignment = PenAlignment.Inset })
                    g.DrawRectangle(pen, focus.X, focus.Y, focus.Width - 1, focus.Height - 1);
        }

        // A span is drawn once, from its anchor or, when that is scrolled away, from its first cell in view.
        void DrawPart(Graphics g, SheetView s, bool hr, bool hc, List<Band> rows, List<Band> cols)
        {
            var covered = Covered(s, hr, hc); var drawn = new HashSet<(int, int)>();
            foreach (var rb in rows)
                foreach (var cb in cols)
                {
                    var (r, c) = covered.TryGetValue((rb.Index, cb.Index), out var a) ? a : (rb.Index, cb.Index);
                    if (!drawn.Add((r, c))) continue;
                    var d = s.Data(hr, hc, r, c, false);
                    var rect = new Rectangle(cb.Pos, rb.Pos, SpanSize(cols, c, d?.ColSpan ?? 1), SpanSize(rows, r, d?.RowSpan ?? 1));
                    if (hr || hc) DrawHeaderCell(g, s, hr, hc, r, c, rect);
                    else DrawCell(g, s, r, c, rect);
                }
        }

        void DrawHeaderCell(Graphics g, SheetView s, bool hr, bool hc, int r, int c, Rectangle rect)
        {
            var style = hr && hc ? s.SheetCorner.DefaultStyle : hr ? s.ColumnHeader.DefaultStyle : s.RowHeader.DefaultStyle;
            var renderer = (!hr ? s.rows[r].Renderer : null) ?? style.Renderer;
            bool active = hr && !hc && c == s.ActiveColumnIndex || hc && !hr && r == s.ActiveRowIndex;
            if (renderer != null)
                using (var br = new LinearGradientBrush(new Rectangle(rect.X, rect.Y, Math.Max(1, rect.Width), Math.Max(1, rect.Height)),
                    active ? renderer.ActiveTopColor : renderer.TopColor, active ? renderer.ActiveBottomColor : renderer.BottomColor, 90f))
                    g.FillRectangle(br, rect);
            else
                using (var br = new SolidBrush(style.BackColor.IsEmpty ? SystemColors.Control : style.BackColor)) g.FillRectangle(br, rect);
            var text = s.HeaderText(hr, hc, r, c);
            DrawText(g, text, style.Font ?? Font, style.ForeColor.IsEmpty ? Color.Black : style.ForeColor, rect, StringAlignment.Center, StringAlignment.Center, style.CellPadding);
            if (hr && !hc && r == s.headRows.Count - 1 && c < s.ColumnCount && s.cols[c].Sort != SortIndicator.None)
            {
                int x = rect.Right - 10, y = rect.Y + rect.Height / 2;
                var pts = s.cols[c].Sort == SortIndicator.Ascending
                    ? new[] { new Point(x - 4, y + 2), new Point(x + 4, y + 2), new Point(x, y - 3) }
                    : new[] { new Point(x - 4, y - 2), new Point(x + 4, y - 2), new Point(x, y + 3) };
                g.FillPolygon(Brushes.DimGray, pts);
            }
            using (var pen = new Pen(style.Border?.Color ?? SystemColors.ControlDark))
            {
                g.DrawLine(pen, rect.Right - 1, rect.Top, rect.Right - 1, rect.Bottom - 1);
                g.DrawLine(pen, rect.Left, rect.Bottom - 1, rect.Right - 1, rect.Bottom - 1);
            }
        }

        void DrawCell(Graphics g, SheetView s, int r, int c, Rectangle rect)
        {
            var st = s.GetStyleInfo(r, c);
            var ct = st.CellType ?? GeneralCellType.Plain;
            var value = s.Data(false, false, r, c, false)?.Value;
            using (var br = new SolidBrush(st.BackColor.IsEmpty ? Color.White : st.BackColor)) g.FillRectangle(br, rect);
            var fore = st.ForeColor.IsEmpty ? Color.Black : st.ForeColor;
            if (ct is CheckBoxCellType)
            {
                int size = Math.Min(13, Math.Min(rect.Width, rect.Height) - 2);
                if (size > 0)
                    ControlPaint.DrawCheckBox(g, rect.X + (rect.Width - size) / 2, rect.Y + (rect.Height - size) / 2, size, size,
                        CheckBoxCellType.IsChecked(value) ? ButtonState.Checked | ButtonState.Flat : ButtonState.Flat);
            }
            else if (ct is ButtonCellType bt)
            {
                ControlPaint.DrawButton(g, Rectangle.Inflate(rect, -1, -1), ButtonState.Normal);
                DrawText(g, bt.Text, st.Font ?? Font, fore, rect, StringAlignment.Center, StringAlignment.Center, st.CellPadding);
            }
            else
            {
                var text = ct.Format(value);
                if (ct is TextCellType tt && tt.PasswordChar != '\0') text = new string(tt.PasswordChar, text.Length);
                var h = st.HorizontalAlignment == CellHorizontalAlignment.General
                    ? (ct is NumberCellType ? StringAlignment.Far : StringAlignment.Near) : Align(st.HorizontalAlignment);
                var v = st.VerticalAlignment == CellVerticalAlignment.Top ? StringAlignment.Near
                    : st.VerticalAlignment == CellVerticalAlignment.Bottom ? StringAlignment.Far : StringAlignment.Center;
                DrawText(g, text, st.Font ?? Font, fore, rect, h, v, st.CellPadding);
            }
            using (var pen = new Pen(Color.LightGray))
            {
                g.DrawLine(pen, rect.Right - 1, rect.Top, rect.Right - 1, rect.Bottom - 1);
                g.DrawLine(pen, rect.Left, rect.Bottom - 1, rect.Right - 1, rect.Bottom - 1);
            }
            var b = st.Border;
            if (b != null)
                using (var pen = new Pen(b.Color, b.Thickness))
                {
                    if (b.Left) g.DrawLine(pen, rect.Left, rect.Top, rect.Left, rect.Bottom - 1);
                    if (b.Top) g.DrawLine(pen, rect.Left, rect.Top, rect.Right - 1, rect.Top);
                    if (b.Right) g.DrawLine(pen, rect.Right - 1, rect.Top, rect.Right - 1, rect.Bottom - 1);
                    if (b.Bottom) g.DrawLine(pen, rect.Left, rect.Bottom - 1, rect.Right - 1, rect.Bottom - 1);
                }
        }

        static StringAlignment Align(CellHorizontalAlignment a) =>
            a == CellHorizontalAlignment.Center ? StringAlignment.Center : a == CellHorizontalAlignment.Right ? StringAlignment.Far : StringAlignment.Near;

        static void DrawText(Graphics g, string text, Font font, Color color, Rectangle rect, StringAlignment h, StringAlignment v, CellPadding p)
        {
            if (string.IsNullOrEmpty(text)) return;
            var inner = new RectangleF(rect.X + p.Left, rect.Y + p.Top, rect.Width - p.Left - p.Right, rect.Height - p.Top - p.Bottom);
            using (var sf = new StringFormat { Alignment = h, LineAlignment = v, Trimming = StringTrimming.Character, FormatFlags = StringFormatFlags.NoWrap })
            using (var br = new SolidBrush(color))
                g.DrawString(text, font, br, inner, sf);
        }

        // ---- hit testing and scrolling ----
        bool HitTest(Point p, out bool hr, out bool hc, out int row, out int col)
        {
            var s = ActiveSheet; hr = hc = false; row = col = -1;
            if (s == null || p.X >= ViewWidth || p.Y >= ViewHeight) return false;
            hr = p.Y < HeaderHeight(s); hc = p.X < HeaderWidth(s);
            var rb = (hr ? HeadRowBands(s) : RowBands(s)).Where(b => p.Y >= b.Pos && p.Y < b.Pos + b.Size).ToList();
            var cb = (hc ? HeadColBands(s) : ColBands(s)).Where(b => p.X >= b.Pos && p.X < b.Pos + b.Size).ToList();
            if (rb.Count == 0 || cb.Count == 0) return false;
            row = rb[0].Index; col = cb[0].Index;
            if (Covered(s, hr, hc).TryGetValue((row, col), out var anchor)) (row, col) = anchor;
            return true;
        }

        // Scrolls so that the row shows: at the top, or as the last row that fits (Bottom), or the least (Nearest).
        public void ShowRow(int rowViewportIndex, int row, VerticalPosition position)
        {
            // rowViewportIndex is ignored because this stub has a single viewport. Spread, unlike
            // this stub, uses it to pick the pane of a split view.
            var s = ActiveSheet;
            if (s == null || row < s.FrozenRowCount || row >= s.RowCount) return;
            int avail = ViewHeight - HeaderHeight(s) - s.rows.Take(s.FrozenRowCount).Where(r => r.Visible).Sum(r => r.Height);
            int bottomTop = row, h = s.rows[row].Height;
            for (; bottomTop > s.FrozenRowCount; bottomTop--)
            {
                var prev = s.rows[bottomTop - 1];
                if (prev.Visible && h + prev.Height > avail) break;
                if (prev.Visible) h += prev.Height;
            }
            if (position == VerticalPosition.Top) topRow = row;
            else if (position == VerticalPosition.Bottom) topRow = bottomTop;
            else if (position == VerticalPosition.Center) topRow = (row + bottomTop) / 2;
            else if (row < topRow) topRow = row;
            else if (topRow < bottomTop) topRow = bottomTop;
            Invalidate();
        }

        internal void ActiveCellMoved()
        {
            var s = ActiveSheet;
            if (s == null || s.RowCount == 0 || ViewWidth <= HeaderWidth(s)) return;
            ShowRow(0, s.ActiveRowIndex, VerticalPosition.Nearest);
            int c = s.ActiveColumnIndex;
            if (c >= s.FrozenColumnCount && c < leftCol) leftCol = c;
            else if (c >= s.FrozenColumnCount)
                while (leftCol < c && !ColBands(s).Any(b => b.Index == c && b.Pos + b.Size <= ViewWidth)) leftCol++;
        }

        protected override void OnMouseWheel(MouseEventArgs e)
        {
            base.OnMouseWheel(e);
            topRow -= Math.Sign(e.Delta) * 3;
            Invalidate();
        }

        // ---- mouse ----
        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            Focus();
            EndEdit(true);
            var s = ActiveSheet;
            if (!HitTest(e.Location, out bool hr, out bool hc, out int r, out int c) || hr && hc) return;
            var a = new CellClickEventArgs(r, c, hr, hc);
            CellClick?.Invoke(this, a);
            if (hr)
            {
                if (s.GetColumnAllowAutoSort(c))
                {
                    var sa = new AutoSortingColumnEventArgs(s, c, s.GetColumnSortIndicator(c) != SortIndicator.Ascending);
                    AutoSortingColumn?.Invoke(this, sa);
                    if (!sa.Cancel) s.SortRows(c, sa.Ascending, sa.ShowIndicator);
                }
                return;
            }
            if (a.Cancel) return;
            s.SetActiveCell(r, hc ? s.ActiveColumnIndex : c);
            if (hc || e.Button != MouseButtons.Left || !CanEdit(s, r, c)) return;
            var ct = s.CellTypeAt(r, c);
            if (ct is CheckBoxCellType) Toggle(s, r, c);
            else if (ct is ComboBoxCellType) BeginEdit(null);
        }

        protected override void OnMouseDoubleClick(MouseEventArgs e)
        {
            base.OnMouseDoubleClick(e);
            if (!HitTest(e.Location, out bool hr, out bool hc, out int r, out int c) || hr && hc) return;
            var a = new CellClickEventArgs(r, c, hr, hc);
            CellDoubleClick?.Invoke(this, a);
            var ct = ActiveSheet.CellTypeAt(r, c);
            if (!a.Cancel && !hr && !hc && !(ct is CheckBoxCellType) && !(ct is ComboBoxCellType)) BeginEdit(null);
        }

        // ---- keyboard ----
        protected override bool IsInputKey(Keys keyData)
        {
            var k = keyData & Keys.KeyCode;
            return k == Keys.Up || k == Keys.Down || k == Keys.Left || k == Keys.Right || k == Keys.Enter || base.IsInputKey(keyData);
        }

        protected override void OnKeyDown(KeyEventArgs e)
        {
            base.OnKeyDown(e);
            if (e.Handled || ActiveSheet == null) return;
            if (!focusedMap.TryGet(e.KeyData, out var action))
            {
                switch (e.KeyData)
                {
                    case Keys.Up: action = SpreadActions.MoveToPreviousRow; break;
                    case Keys.Down: case Keys.Enter: action = SpreadActions.MoveToNextRow; break;
                    case Keys.Left: action = SpreadActions.MoveToPreviousColumn; break;
                    case Keys.Right: action = SpreadActions.MoveToNextColumn; break;
                    case Keys.F2: action = SpreadActions.StartEditing; break;
                    case Keys.V | Keys.Control: action = AutoClipboard ? SpreadActions.ClipboardPasteValues : SpreadActions.None; break;
                    default: return;
                }
            }
            e.Handled = true;
            Perform(action);
        }

        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            base.OnKeyPress(e);
            var s = ActiveSheet;
            if (e.Handled || s == null || char.IsControl(e.KeyChar) || !CanEdit(s, s.ActiveRowIndex, s.ActiveColumnIndex)) return;
            e.Handled = true;
            if (s.CellTypeAt(s.ActiveRowIndex, s.ActiveColumnIndex) is CheckBoxCellType) { if (e.KeyChar == ' ') Toggle(s, s.ActiveRowIndex, s.ActiveColumnIndex); }
            else if (s.CellTypeAt(s.ActiveRowIndex, s.ActiveColumnIndex).Accepts(e.KeyChar)) BeginEdit(e.KeyChar.ToString());
        }

        void Perform(SpreadActions action)
        {
            var s = ActiveSheet; int r = s.ActiveRowIndex, c = s.ActiveColumnIndex;
            // A span is one cell: moving forward steps past it, moving back lands on its anchor.
            var cov = Covered(s, false, false);
            bool Skip(int i, int j) => !s.rows[i].Visible || cov.ContainsKey((i, j));
            switch (action)
            {
                case SpreadActions.MoveToPreviousRow: do r--; while (r > 0 && !s.rows[r].Visible); break;
                case SpreadActions.MoveToNextRow: do r++; while (r < s.RowCount - 1 && Skip(r, c)); if (r < s.RowCount && Skip(r, c)) r = s.ActiveRowIndex; break;
                case SpreadActions.MoveToPreviousColumn: c--; break;
                case SpreadActions.MoveToNextColumn: do c++; while (c < s.ColumnCount - 1 && cov.ContainsKey((r, c))); break;
                case SpreadActions.StartEditing: BeginEdit(null); return;
                case SpreadActions.ClipboardPasteValues: Paste(s); return;
                default: return;
            }
            if (cov.TryGetValue((r, c), out var a)) (r, c) = a;
            if (r >= 0 && r < s.RowCount && c >= 0 && c < s.ColumnCount) s.SetActiveCell(r, c);
        }

        // Tab-separated lines from the clipboard go into the editable cells from the active cell on.
        void Paste(SheetView s)
        {
            var lines = (Clipboard.GetText() ?? "").Replace("\r\n", "\n").TrimEnd('\n').Split('\n');
            for (int i = 0; i < lines.Length; i++)
            {
                var parts = lines[i].Split('\t');
                for (int j = 0; j < parts.Length; j++)
                {
                    int r = s.ActiveRowIndex + i, c = s.ActiveColumnIndex + j;
                    if (CanEdit(s, r, c)) SetByUser(s, r, c, s.CellTypeAt(r, c).Parse(parts[j]));
                }
            }
        }

        // ---- editing ----
        bool CanEdit(SheetView s, int r, int c) =>
            r >= 0 && r < s.RowCount && c >= 0 && c < s.ColumnCount
            && (s.OperationMode == OperationMode.Normal || s.OperationMode == OperationMode.RowMode)
            && !(s.Protect && s.GetStyleInfo(r, c).Locked) && !(s.CellTypeAt(r, c) is ButtonCellType);

        void SetByUser(SheetView s, int r, int c, object value)
        {
            var cell = s.Cells[r, c]; var old = cell.Value;
            cell.Value = value;
            if (!Equals(old, value) && old?.ToString() != value?.ToString()) Change?.Invoke(this, new ChangeEventArgs(r, c));
        }

        void Toggle(SheetView s, int r, int c) => SetByUser(s, r, c, !CheckBoxCellType.IsChecked(s.Cells[r, c].Value));

        void BeginEdit(string typed)
        {
            var s = ActiveSheet;
            if (s == null || editor != null) return;
            int r = s.ActiveRowIndex, c = s.ActiveColumnIndex;
            if (!CanEdit(s, r, c)) return;
            var ct = s.CellTypeAt(r, c);
            if (ct is CheckBoxCellType) { Toggle(s, r, c); return; }
            ActiveCellMoved();
            var rect = CellRect(s, r, c);
            if (rect.IsEmpty) return;
            var value = s.Cells[r, c].Value;
            editRow = r; editCol = c;
            if (ct is ComboBoxCellType cbt)
            {
                comboEditor.DropDownStyle = cbt.Editable ? ComboBoxStyle.DropDown : ComboBoxStyle.DropDownList;
                comboEditor.Items.Clear();
                comboEditor.Items.AddRange(cbt.Items ?? new string[0]);
                comboEditor.MaxDropDownItems = Math.Max(1, cbt.MaxDrop);
                comboEditor.DropDownWidth = Math.Max(rect.Width, cbt.ListWidth);
                int i = cbt.IndexOf(value);
                comboEditor.SelectedIndex = i < comboEditor.Items.Count ? i : -1;
                if (cbt.Editable && i < 0) comboEditor.Text = typed ?? cbt.Format(value);
                editor = comboEditor;
            }
            else
            {
                var tt = ct as TextCellType;
                textEditor.MaxLength = tt?.MaxLength ?? 32767;
                textEditor.PasswordChar = tt?.PasswordChar ?? '\0';
                textEditor.Multiline = tt?.Multiline ?? false;
                textEditor.TextAlign = ct is NumberCellType ? HorizontalAlignment.Right : HorizontalAlignment.Left;
                textEditor.Font = s.GetStyleInfo(r, c).Font ?? Font;
                textEditor.Text = typed ?? ct.Format(value);
                if (typed != null || ct.FocusPosition == EditorFocusCursorPosition.End) textEditor.Select(textEditor.Text.Length, 0);
                else textEditor.SelectAll();
                editor = textEditor;
            }
            editor.Bounds = Rectangle.Inflate(rect, -1, -1);
            editor.Visible = true;
            editor.Focus();
            EditModeOn?.Invoke(this, EventArgs.Empty);
            if (editor == comboEditor && typed == null) comboEditor.DroppedDown = true;
        }

        // Text that the cell type cannot read (a number out of range, a bad date) leaves the old value.
        void EndEdit(bool commit)
        {
            var ed = editor; var s = ActiveSheet;
            if (ed == null) return;
            editor = null;
            if (commit && s != null && editRow < s.RowCount && editCol < s.ColumnCount)
            {
                var ct = s.CellTypeAt(editRow, editCol);
                if (ct is ComboBoxCellType cbt && comboEditor.SelectedIndex >= 0 && comboEditor.Text == (string)comboEditor.SelectedItem)
                    SetByUser(s, editRow, editCol, cbt.ValueAt(comboEditor.SelectedIndex));
                else
                {
                    var v = ct.Parse(ed.Text);
                    if (v != null || ed.Text.Length == 0) SetByUser(s, editRow, editCol, v);
                }
            }
            bool hadFocus = ed.ContainsFocus;
            ed.Visible = false;
            if (hadFocus) Focus();
            Invalidate();
        }

        void EditorKeyDown(object sender, KeyEventArgs e)
        {
            // The WhenAncestorOfFocused map is consulted only to swallow keys bound to None, and
            // any other action bound there is ignored. Spread, unlike this stub, performs those
            // actions while a cell is being edited.
            if (ancestorMap.TryGet(e.KeyData, out var mapped) && mapped == SpreadActions.None) { e.Handled = e.SuppressKeyPress = true; return; }
            bool dropped = sender == comboEditor && comboEditor.DroppedDown;
            switch (e.KeyCode)
            {
                case Keys.Escape: EndEdit(false); break;
                case Keys.Enter: EndEdit(true); Perform(SpreadActions.MoveToNextRow); break;
                case Keys.Up when !dropped && !textEditor.Multiline: EndEdit(true); Perform(SpreadActions.MoveToPreviousRow); break;
                case Keys.Down when !dropped && !textEditor.Multiline && sender == textEditor: EndEdit(true); Perform(SpreadActions.MoveToNextRow); break;
                default: return;
            }
            e.Handled = e.SuppressKeyPress = true;
        }

        protected override void OnResize(EventArgs e) { base.OnResize(e); Invalidate(); }
    }
}
