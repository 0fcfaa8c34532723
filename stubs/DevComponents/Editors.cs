// Stand-in for DevComponents Editors: the integer spin box, combo item and input button settings RenleLor uses, written from RenleLor's callers.
using System;
using System.Drawing;
using System.Windows.Forms;

namespace DevComponents.Editors
{
    public class IntegerInput : NumericUpDown
    {
        public IntegerInput() { Maximum = int.MaxValue; Minimum = int.MinValue; }
        public DevComponents.DotNetBar.ElementStyle BackgroundStyle { get; } = new DevComponents.DotNetBar.ElementStyle();
        public bool AllowEmptyState { get; set; }
        public string DisplayFormat { get; set; }
        public bool ShowUpDown { get; set; } = true;
        public int MaxValue { get => (int)Maximum; set => Maximum = value; }
        public int MinValue { get => (int)Minimum; set => Minimum = value; }
        public new int Value { get => (int)base.Value; set => base.Value = Math.Max(Minimum, Math.Min(Maximum, value)); }
    }

    public class ComboItem
    {
        public string Text { get; set; }
        public Image Image { get; set; }
        public HorizontalAlignment ImagePosition { get; set; }
        public object Tag { get; set; }
        public StringAlignment TextAlignment { get; set; }
        public StringAlignment TextLineAlignment { get; set; }
        public override string ToString() => Text ?? "";
    }

    public class InputButtonSettings
    {
        readonly Action changed;
        Image image; string text; bool visible;
        internal InputButtonSettings(Action changed) { this.changed = changed; }
        public Image Image { get => image; set { image = value; changed(); } }
        public string Text { get => text; set { text = value; changed(); } }
        public bool Visible { get => visible; set { visible = value; changed(); } }
    }
}
