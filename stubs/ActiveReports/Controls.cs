// Stand-in for the ActiveReports report engine (DataDynamics.ActiveReports): the report controls and sections the
// report designers of 003 create. Sizes are inches; each control paints itself at its place with its current values.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Text;
using System.Linq;

namespace DataDynamics.ActiveReports
{
    /// <summary>
    /// Only None and Solid exist here; the engine also draws dashed, dotted, double and thick
    /// borders in any colour, where this stub draws every border as a thin black line.
    /// </summary>
    public enum BorderLineStyle { None, Solid }
    public enum RepeatStyle { None, OnPage }
    public enum SizeModes { Stretch }
    public enum SummaryRunning { None, All }
    /// <summary>
    /// Only PageCount is summarised here; the engine also sums fields into totals such as
    /// GrandTotal, SubTotal and PageTotal.
    /// </summary>
    public enum SummaryType { None, PageCount }

    public struct PaddingEx
    {
        public int Left, Top, Right, Bottom;   // points
        public PaddingEx(int left, int top, int right, int bottom) { Left = left; Top = top; Right = right; Bottom = bottom; }
    }

    public class Border
    {
        public BorderLineStyle LeftStyle, TopStyle, RightStyle, BottomStyle;
    }

    public abstract class ARControl : ISupportInitialize
    {
        public string Name { get; set; }
        public float Left { get; set; }
        public float Top { get; set; }
        public float Width { get; set; }
        public float Height { get; set; }
        public bool Visible { get; set; } = true;
        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }

        // Takes the control's current values now and returns what paints them later, at (x, y) inches on the page.
        internal abstract Action<Graphics> Snapshot(float x, float y, IDictionary<string, string> normalStyle);

        internal const float Dpi = 100;   // pixels per inch of a printed page
        internal static Pen MakePen(float lineWeight) => new Pen(Color.Black, lineWeight * Dpi / 96f);
        internal static RectangleF Px(float x, float y, float w, float h) => new RectangleF(x * Dpi, y * Dpi, w * Dpi, h * Dpi);
    }

    public abstract class TextControl : ARControl
    {
        static string[] installed;
        public string Text { get; set; }
        public string Style { get; set; }
        public bool MultiLine { get; set; } = true;
        public PaddingEx Padding { get; set; }
        public Border Border { get; } = new Border();

        internal override Action<Graphics> Snapshot(float x, float y, IDictionary<string, string> normalStyle)
        {
            var st = new Dictionary<string, string>(normalStyle);
            foreach (var kv in ParseStyle(Style)) st[kv.Key] = kv.Value;
            string V(string key, string def) => st.TryGetValue(key, out var v) ? v : def;

            var family = V("font-family", "MS UI Gothic");
            installed = installed ?? new InstalledFontCollection().Families.Select(f => f.Name).ToArray();
            var use = installed.Contains(family) ? family : installed.Contains("Noto Sans CJK JP") ? "Noto Sans CJK JP" : FontFamily.GenericSansSerif.Name;
            float size = float.Parse(V("font-size", "10pt").Replace("pt", ""), System.Globalization.CultureInfo.InvariantCulture);
            // Of the font attributes only family, size and bold are read; italic, underline and
            // background colour, which the engine's styles also carry, are ignored.
            var fs = V("font-weight", "normal") == "bold" ? FontStyle.Bold : FontStyle.Regular;
            var text = Text ?? "";
            // A Japanese Windows font draws the backslash code as the yen sign.
            if (family.StartsWith("MS ") || family.StartsWith("ＭＳ")) text = text.Replace('\\', '¥');
            var sf = new StringFormat();
            sf.Alignment = Align(V("text-align", "left"));
            sf.LineAlignment = Align(V("vertical-align", "top"));
            if (!MultiLine || V("white-space", "") == "nowrap") sf.FormatFlags |= StringFormatFlags.NoWrap;
            var color = Color.FromName(V("color", "Black"));
            var p = Padding;
            var box = Px(x + Left, y + Top, Width, Height);
            var inner = Px(x + Left + p.Left / 72f, y + Top + p.Top / 72f, Width - (p.Left + p.Right) / 72f, Height - (p.Top + p.Bottom) / 72f);
            var b = new[] { Border.LeftStyle, Border.TopStyle, Border.RightStyle, Border.BottomStyle };
            return g =>
            {
                using (var font = new Font(use, size * Dpi / 72f, fs, GraphicsUnit.Pixel))
                using (var brush = new SolidBrush(color))
                    g.DrawString(text, font, brush, inner, sf);
                using (var pen = MakePen(1))
                {
                    if (b[0] == BorderLineStyle.Solid) g.DrawLine(pen, box.Left, box.Top, box.Left, box.Bottom);
                    if (b[1] == BorderLineStyle.Solid) g.DrawLine(pen, box.Left, box.Top, box.Right, box.Top);
                    if (b[2] == BorderLineStyle.Solid) g.DrawLine(pen, box.Right, box.Top, box.Right, box.Bottom);
                    if (b[3] == BorderLineStyle.Solid) g.DrawLine(pen, box.Left, box.Bottom, box.Right, box.Bottom);
                }
            };
        }

        static StringAlignment Align(string a) =>
            a == "center" || a == "middle" ? StringAlignment.Center : a == "right" || a == "bottom" ? StringAlignment.Far : StringAlignment.Near;

        internal static IEnumerable<KeyValuePair<string, string>> ParseStyle(string style) =>
            (style ?? "").Split(';').Select(s => s.Split(new[] { ':' }, 2)).Where(kv => kv.Length == 2)
                .Select(kv => new KeyValuePair<string, string>(kv[0].Trim().ToLowerInvariant(), kv[1].Trim()));
    }

    public class Label : TextControl
    {
        public string HyperLink { get; set; }
    }

    public class TextBox : TextControl
    {
        public SummaryType SummaryType { get; set; }
        public SummaryRunning SummaryRunning { get; set; }
    }

    public class Line : ARControl
    {
        public float X1 { get; set; }
        public float Y1 { get; set; }
        public float X2 { get; set; }
        public float Y2 { get; set; }
        public float LineWeight { get; set; } = 1;

        internal override Action<Graphics> Snapshot(float x, float y, IDictionary<string, string> normalStyle)
        {
            float x1 = (x + X1) * Dpi, y1 = (y + Y1) * Dpi, x2 = (x + X2) * Dpi, y2 = (y + Y2) * Dpi, w = LineWeight;
            return g => { using (var pen = MakePen(w)) g.DrawLine(pen, x1, y1, x2, y2); };
        }
    }

    public class Shape : ARControl
    {
        public float LineWeight { get; set; } = 1;
        public float RoundingRadius { get; set; }   // used by rounded shapes only; the reports draw rectangles

        internal override Action<Graphics> Snapshot(float x, float y, IDictionary<string, string> normalStyle)
        {
            var r = Px(x + Left, y + Top, Width, Height);
            float w = LineWeight;
            return g => { using (var pen = MakePen(w)) g.DrawRectangle(pen, r.X, r.Y, r.Width, r.Height); };
        }
    }

    // Holds the report to run in its place; the engine lays that report's sections out where this control stands.
    public class SubReport : ARControl
    {
        public ActiveReport Report { get; set; }
        public string ReportName { get; set; }
        public bool CloseBorder { get; set; }
        internal override Action<Graphics> Snapshot(float x, float y, IDictionary<string, string> normalStyle) => null;
    }

    public class ControlCollection : List<ARControl>
    {
        public ARControl this[string name] => this.FirstOrDefault(c => c.Name == name);
    }

    public abstract class Section
    {
        public string Name { get; set; }
        /// <summary>
        /// Height stays as set: the engine grows or shrinks a section to fit its contents (CanGrow,
        /// CanShrink), which this stub does only for subreports.
        /// </summary>
        public float Height { get; set; }
        public ControlCollection Controls { get; } = new ControlCollection();
        public event EventHandler Format;
        public event EventHandler BeforePrint;
        internal void OnFormat() => Format?.Invoke(this, EventArgs.Empty);
        internal void OnBeforePrint() => BeforePrint?.Invoke(this, EventArgs.Empty);
    }

    public class PageHeader : Section { }
    public class PageFooter : Section { }
    public class Detail : Section { public float ColumnSpacing { get; set; } }
    public class GroupHeader : Section { public RepeatStyle RepeatStyle { get; set; } }
    public class GroupFooter : Section { }
}
