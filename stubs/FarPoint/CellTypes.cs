// Stand-in for the FarPoint Spread grid control: cell types. Each turns a cell value into its shown text (Format)
// and typed text back into a value (Parse); FpSpread picks its editor from the type.
using System;
using System.Globalization;
using System.Linq;

namespace FarPoint.PluginCalendar.WinForms
{
    /// <summary>
    /// Holds the cell types that FpSpread asks for a cell's shown text, its parsed value and its
    /// allowed keys. The SingleLineHeader enum here is only stored by DateTimeCellType.
    /// </summary>
    public enum SingleLineHeader { None, YearAndMonth }
}

namespace FarPoint.Win.Spread.CellType
{
    public enum CharacterSet { Ascii, AlphaNumeric, Alpha, Numeric }
    public enum EditorValue { Index, String, ItemData }
    public enum EditorFocusCursorPosition { MouseClick, FirstInputPosition, End, SelectAll }
    public enum RadioOrientation { Horizontal, Vertical }
    public enum ListResizeColumns { None, Horizontal }
    public enum DateTimeFormat { ShortDate, LongDate, TimeOnly, ShortDateWithTime, UserDefined }

    public abstract class BaseCellType
    {
        internal virtual string Format(object value) => value?.ToString() ?? "";
        internal virtual object Parse(string text) => string.IsNullOrEmpty(text) ? null : text;
        internal virtual bool Accepts(char ch) => true;
        public EditorFocusCursorPosition FocusPosition { get; set; } = EditorFocusCursorPosition.SelectAll;
    }

    public class GeneralCellType : BaseCellType
    {
        internal static readonly GeneralCellType Plain = new GeneralCellType();
        public bool DropDownButton { get; set; }
    }

    public class TextCellType : BaseCellType
    {
        public int MaxLength { get; set; } = 255;
        public bool Multiline { get; set; }
        public char PasswordChar { get; set; }
        public CharacterSet CharacterSet { get; set; } = CharacterSet.Ascii;
        // Ascii is the default and lets everything through (Japanese text included).
        internal override bool Accepts(char ch) =>
            CharacterSet == CharacterSet.Numeric ? char.IsDigit(ch)
            : CharacterSet == CharacterSet.Alpha ? char.IsLetter(ch)
            : CharacterSet == CharacterSet.AlphaNumeric ? char.IsLetterOrDigit(ch) : true;
    }

    /// <summary>
    /// Mask is only stored, and typing is filtered by CharacterSet alone. Spread's mask cell,
    /// unlike this stub, accepts only input that fits the mask.
    /// </summary>
    public class MaskCellType : TextCellType
    {
        public string Mask { get; set; }
    }

    public class NumberCellType : BaseCellType
    {
        public int DecimalPlaces { get; set; } = 2;
        public double MinimumValue { get; set; } = -99999999;
        public double MaximumValue { get; set; } = 99999999;
        public bool ShowSeparator { get; set; }
        public bool EnableSubEditor { get; set; } = true;
        internal static bool ToDouble(object v, out double d)
        {
            d = 0;
            if (v == null || v is string s && s.Length == 0) return false;
            if (v is IConvertible && !(v is string)) { try { d = Convert.ToDouble(v); return true; } catch { return false; } }
            var t = new string(v.ToString().Where(ch => char.IsDigit(ch) || ch == '.' || ch == '-').ToArray());
            return double.TryParse(t, NumberStyles.Float, CultureInfo.InvariantCulture, out d);
        }
        protected virtual string Prefix => "";
        internal override string Format(object value) =>
            ToDouble(value, out var d) ? Prefix + d.ToString((ShowSeparator ? "N" : "F") + DecimalPlaces) : value?.ToString() ?? "";
        // Text that is no number, or is out of range, gives no value (FpSpread then keeps the old one).
        internal override object Parse(string text) =>
            ToDouble(text, out var d) && d >= MinimumValue && d <= MaximumValue ? (object)Math.Round(d, DecimalPlaces) : null;
        internal override bool Accepts(char ch) => char.IsDigit(ch) || ch == '.' || ch == '-' || ch == ',';
    }

    public class CurrencyCellType : NumberCellType
    {
        protected override string Prefix => NumberFormatInfo.CurrentInfo.CurrencySymbol;
    }

    public class CheckBoxCellType : BaseCellType
    {
        internal override string Format(object value) => value == null ? "" : IsChecked(value) ? "True" : "False";
        internal override object Parse(string text) => string.IsNullOrEmpty(text) ? null : (object)IsChecked(text);
        internal static bool IsChecked(object v) =>
            v is bool b ? b : v is string s ? s == "True" || s == "true" || s == "1" || s == "-1" : NumberCellType.ToDouble(v, out var d) && d != 0;
    }

    // Items are shown; the value is the item's index, its text or its ItemData entry (EditorValue).
    public class ComboBoxCellType : BaseCellType
    {
        public string[] Items { get; set; } = new string[0];
        public string[] ItemData { get; set; } = new string[0];
        public EditorValue EditorValue { get; set; } = EditorValue.String;
        public bool Editable { get; set; }
        public int MaxDrop { get; set; } = 8;
        public int ListWidth { get; set; }
        public DropDownOptions DropDownOptions { get; set; }
        internal int IndexOf(object value)
        {
            if (value == null) return -1;
            if (EditorValue == EditorValue.Index) return NumberCellType.ToDouble(value, out var d) ? (int)d : -1;
            return Array.IndexOf(EditorValue == EditorValue.ItemData ? ItemData ?? new string[0] : Items ?? new string[0], value.ToString());
        }
        internal object ValueAt(int i) =>
            EditorValue == EditorValue.Index ? (object)i : EditorValue == EditorValue.ItemData && ItemData != null && i < ItemData.Length ? ItemData[i] : Items[i];
        internal override string Format(object value)
        {
            int i = IndexOf(value);
            return i >= 0 && Items != null && i < Items.Length ? Items[i] : EditorValue == EditorValue.Index ? "" : value?.ToString() ?? "";
        }
        internal override object Parse(string text)
        {
            int i = Items == null ? -1 : Array.IndexOf(Items, text);
            return i >= 0 ? ValueAt(i) : string.IsNullOrEmpty(text) || EditorValue == EditorValue.Index ? null : text;
        }
    }

    /// <summary>
    /// The list properties are only stored, and the cell is edited in a plain text box. Spread,
    /// unlike this stub, drops down a multi-column list from DataSourceList.
    /// </summary>
    public class MultiColumnComboBoxCellType : BaseCellType
    {
        public object DataSourceList { get; set; }
        public int MaxDrop { get; set; }
        public int DataColumn { get; set; }
        public int ColumnEdit { get; set; }
        public int ListWidth { get; set; }
        public ListResizeColumns ListResizeColumns { get; set; }
    }

    /// <summary>
    /// This type is built on the combo type, so the cell shows its item text and is edited in a
    /// drop-down list. Spread, unlike this stub, draws option buttons.
    /// </summary>
    public class MultiOptionCellType : ComboBoxCellType
    {
        public RadioOrientation Orientation { get; set; }
    }

    public class ButtonCellType : BaseCellType
    {
        public string Text { get; set; } = "";
    }

    /// <summary>
    /// The drop-down button and calendar settings are only stored, and the cell is edited as text.
    /// Spread, unlike this stub, can open a calendar.
    /// </summary>
    public class DateTimeCellType : BaseCellType
    {
        public DateTimeFormat DateTimeFormat { get; set; }
        public string UserDefinedFormat { get; set; } = "";
        public DateTime DateDefault { get; set; } = DateTime.Today;
        public bool SimpleEdit { get; set; }
        public bool DropDownButton { get; set; }
        public int CalendarYearHeaderHeight { get; set; }
        public int CalendarMonthHeaderHeight { get; set; }
        public int CalendarWeekdayHeaderHeight { get; set; }
        public FarPoint.PluginCalendar.WinForms.SingleLineHeader CalendarSingleLineHeader { get; set; }
        string Pattern =>
            DateTimeFormat == DateTimeFormat.UserDefined && UserDefinedFormat.Length > 0 ? UserDefinedFormat
            : DateTimeFormat == DateTimeFormat.LongDate ? "D" : DateTimeFormat == DateTimeFormat.TimeOnly ? "T"
            : DateTimeFormat == DateTimeFormat.ShortDateWithTime ? "g" : "d";
        internal override string Format(object value) =>
            value is DateTime t ? t.ToString(Pattern) : value is string s && DateTime.TryParse(s, out var p) ? p.ToString(Pattern) : value?.ToString() ?? "";
        internal override object Parse(string text) =>
            DateTime.TryParseExact(text, Pattern, null, DateTimeStyles.None, out var t) || DateTime.TryParse(text, out t) ? (object)t : null;
    }
}
