// Stand-in for the GrapeCity InputMan designer settings (GrapeCity.Win.Editors): shortcuts, side buttons, list columns,
// item templates and gradient effects. The designers set them; they are accepted and change nothing here.
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace GrapeCity.Win.Editors
{
    public class GcShortcut : Component
    {
        public GcShortcut(IContainer container) { container?.Add(this); }
        /// <summary>
        /// Shortcut keys given here are never bound in this stub, so pressing them runs no action;
        /// InputMan's GcShortcut makes those keys run their actions on the control.
        /// </summary>
        public void SetShortcuts(Control control, ShortcutCollection shortcuts) { }
    }

    public class ShortcutCollection
    {
        public ShortcutCollection(Keys[] keys, object[] owners, string[] actions) { }
    }

    public abstract class SideButtonBase { public string Name { get; set; } }
    public class DropDownButton : SideButtonBase { }
    public class ItemTemplate { }
    public class ListHeaderPane { public int Height { get; set; } }

    public class ListColumn
    {
        public bool AutoWidth { get; set; }
        public int Width { get; set; }
        public SubItemInfo DefaultSubItem { get; } = new SubItemInfo();
        public ColumnHeaderInfo Header { get; } = new ColumnHeaderInfo();
    }

    public class SubItemInfo { public ContentAlignment ContentAlignment { get; set; } }

    public class ColumnHeaderInfo
    {
        public Color BackColor { get; set; }
        public ContentAlignment ContentAlignment { get; set; }
        public bool Ellipsis { get; set; }
        public GradientEffect GradientEffect { get; set; }
        public string Text { get; set; }
    }

    public enum GradientDirection { Horizontal, Vertical, ToRight }

    public class GradientEffect
    {
        public GradientDirection Direction { get; set; }
        public Color StartColor { get; set; }
        public Color EndColor { get; set; }
    }
}
