// Stand-in for the GrapeCity InputMan input controls (GrapeCity.Win.Editors): GcTextBox is a WinForms TextBox whose
// Format limits the characters typed; GcComboBox is an editable WinForms ComboBox whose items are ListItems.
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace GrapeCity.Win.Editors
{
    public class GcTextBox : TextBox, ISupportInitialize
    {
        public GcTextBox(IContainer container) { container?.Add(this); }

        // Horizontal part of the alignment goes to TextAlign; a single-line TextBox has no vertical alignment.
        public ContentAlignment ContentAlignment
        {
            get => TextAlign == HorizontalAlignment.Center ? ContentAlignment.MiddleCenter
                 : TextAlign == HorizontalAlignment.Right ? ContentAlignment.MiddleRight : ContentAlignment.MiddleLeft;
            set => TextAlign = (value & (ContentAlignment.TopCenter | ContentAlignment.MiddleCenter | ContentAlignment.BottomCenter)) != 0
                 ? HorizontalAlignment.Center
                 : (value & (ContentAlignment.TopRight | ContentAlignment.MiddleRight | ContentAlignment.BottomRight)) != 0
                 ? HorizontalAlignment.Right : HorizontalAlignment.Left;
        }

        // Characters that may be typed: A upper-case letters, a lower-case letters, 9 digits, # digits and + - $ % \ , .,
        // X hex digits; any other character of the format is allowed as itself. Empty allows everything.
        public string Format { get; set; } = "";

        bool Allowed(char c)
        {
            foreach (var f in Format)
                if (f == 'A' ? c >= 'A' && c <= 'Z' : f == 'a' ? c >= 'a' && c <= 'z' : f == '9' ? c >= '0' && c <= '9'
                    : f == '#' ? c >= '0' && c <= '9' || "+-$%\\,.".IndexOf(c) >= 0
                    : f == 'X' ? c >= '0' && c <= '9' || c >= 'A' && c <= 'F' || c >= 'a' && c <= 'f' : f == c)
                    return true;
            return false;
        }

        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            if (Format.Length > 0 && !char.IsControl(e.KeyChar) && !Allowed(e.KeyChar)) e.Handled = true;
            base.OnKeyPress(e);
        }

        public void BeginInit() { }
        public void EndInit() { }
    }

    public class GcComboBox : ComboBox, ISupportInitialize
    {
        public GcComboBox(IContainer container) { container?.Add(this); }

        public int TextLength => Text.Length;

        // Read-only: nothing can be typed and the list does not open.
        public bool ReadOnly { get; set; }

        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            if (ReadOnly) e.Handled = true;
            base.OnKeyPress(e);
        }

        protected override void OnKeyDown(KeyEventArgs e)
        {
            if (ReadOnly && (e.KeyCode == Keys.Delete || e.KeyCode == Keys.Up || e.KeyCode == Keys.Down)) e.SuppressKeyPress = e.Handled = true;
            base.OnKeyDown(e);
        }

        protected override void OnDropDown(System.EventArgs e)
        {
            if (ReadOnly) BeginInvoke((MethodInvoker)(() => DroppedDown = false));
            base.OnDropDown(e);
        }

        // Settings for the drop-down's look (columns, header, templates, side buttons, border, alignment): kept, not drawn.
        public BorderStyle BorderStyle { get; set; }
        public ContentAlignment ContentAlignment { get; set; }
        public List<ListColumn> ListColumns { get; } = new List<ListColumn>();
        public ListHeaderPane ListHeaderPane { get; } = new ListHeaderPane();
        public List<ItemTemplate> ListItemTemplates { get; } = new List<ItemTemplate>();
        public List<SideButtonBase> SideButtons { get; } = new List<SideButtonBase>();

        public void BeginInit() { }
        public void EndInit() { }
    }

    // An entry of GcComboBox.Items: the list shows its text and picking it sets the combo's Text.
    public class ListItem
    {
        readonly string text;
        public ListItem(string text) { this.text = text; }
        public override string ToString() => text;
    }
}
