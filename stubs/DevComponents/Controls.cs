// Stand-in for DevComponents DotNetBar: the styled WinForms controls RenleLor uses, written from RenleLor's callers.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Drawing.Text;
using System.Linq;
using System.Windows.Forms;
using DevComponents.Editors;

namespace DevComponents.DotNetBar
{
    public class MarkupLinkClickEventArgs : EventArgs
    {
        internal MarkupLinkClickEventArgs(string href) { HRef = href; }
        public string HRef { get; }
    }

    public class ExpandedChangeEventArgs : EventArgs { }

    public class ScrollBarAdv : Control { }

    public class ButtonX : Button
    {
        eImagePosition imagePosition;
        public bool AntiAlias { get; set; }
        public eButtonColor ColorTable { get; set; }
        public bool FocusCuesEnabled { get; set; }
        public eDotNetBarStyle Style { get; set; }
        public eImagePosition ImagePosition
        {
            get => imagePosition;
            set { imagePosition = value; TextImageRelation = value == eImagePosition.Top ? TextImageRelation.ImageAboveText : TextImageRelation.ImageBeforeText; }
        }

        /// <summary>Flashes the button count times to draw attention to it.</summary>
        public void Pulse(int count)
        {
            var back = BackColor;
            int n = count * 2;
            var t = new Timer { Interval = 200 };
            t.Tick += (s, e) =>
            {
                BackColor = --n % 2 == 1 ? SystemColors.Highlight : back;
                if (n <= 0) t.Dispose();
            };
            t.Start();
        }

        protected override void OnTextChanged(EventArgs e) { if (!LabelX.StripMarkup(this)) base.OnTextChanged(e); }
    }

    // Draws its text itself, so that markup shows as plain text and <a href> links can be clicked.
    public class LabelX : Label
    {
        readonly List<KeyValuePair<RectangleF, string>> linkAreas = new List<KeyValuePair<RectangleF, string>>();
        int paddingLeft, paddingRight, paddingTop, paddingBottom;
        StringAlignment textAlignment, textLineAlignment = StringAlignment.Center;
        bool wordWrap;

        public LabelX() { SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer, true); }

        public event EventHandler<MarkupLinkClickEventArgs> MarkupLinkClick;
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public eDotNetBarStyle Style { get; set; }
        public int PaddingLeft { get => paddingLeft; set { paddingLeft = value; Invalidate(); } }
        public int PaddingRight { get => paddingRight; set { paddingRight = value; Invalidate(); } }
        public int PaddingTop { get => paddingTop; set { paddingTop = value; Invalidate(); } }
        public int PaddingBottom { get => paddingBottom; set { paddingBottom = value; Invalidate(); } }
        public StringAlignment TextAlignment { get => textAlignment; set { textAlignment = value; Invalidate(); } }
        public StringAlignment TextLineAlignment { get => textLineAlignment; set { textLineAlignment = value; Invalidate(); } }
        public bool WordWrap { get => wordWrap; set { wordWrap = value; Invalidate(); } }

        // Controls drawn by WinForms show their text without markup.
        internal static bool StripMarkup(Control c)
        {
            var plain = Markup.Plain(c.Text, null);
            if (plain == c.Text) return false;
            c.Text = plain;
            return true;
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            var g = e.Graphics;
            if (!BackgroundStyle.BackColor.IsEmpty && BackgroundStyle.BackColor != Color.Transparent)
                using (var b = new SolidBrush(BackgroundStyle.BackColor)) g.FillRectangle(b, ClientRectangle);
            var links = new List<MarkupLink>();
            string text = Markup.Plain(Text, links) ?? "";
            var r = new Rectangle(paddingLeft, paddingTop, Width - paddingLeft - paddingRight, Height - paddingTop - paddingBottom);
            if (Image != null)
            {
                g.DrawImage(Image, r.X, r.Y + (r.Height - Image.Height) / 2, Image.Width, Image.Height);
                r.X += Image.Width + 3; r.Width -= Image.Width + 3;
            }
            linkAreas.Clear();
            if (r.Width <= 0 || r.Height <= 0) return;
            using (var sf = new StringFormat { Alignment = textAlignment, LineAlignment = textLineAlignment, HotkeyPrefix = UseMnemonic ? HotkeyPrefix.Show : HotkeyPrefix.None })
            using (var brush = new SolidBrush(Enabled ? ForeColor : SystemColors.GrayText))
            {
                if (!wordWrap) sf.FormatFlags |= StringFormatFlags.NoWrap;
                g.DrawString(text, Font, brush, r, sf);
                if (links.Count == 0) return;
                links = links.Take(32).ToList();
                sf.SetMeasurableCharacterRanges(links.Select(l => new CharacterRange(l.Start, l.Length)).ToArray());
                var regions = g.MeasureCharacterRanges(text, Font, r, sf);
                using (var linkFont = new Font(Font, Font.Style | FontStyle.Underline))
                    for (int i = 0; i < regions.Length; i++)
                    {
                        var bounds = regions[i].GetBounds(g);
                        linkAreas.Add(new KeyValuePair<RectangleF, string>(bounds, links[i].HRef));
                        g.FillRectangle(SystemBrushes.Window, bounds);
                        g.DrawString(text.Substring(links[i].Start, links[i].Length), linkFont, Brushes.Blue, bounds.Location);
                    }
            }
        }

        string LinkAt(Point p) => linkAreas.FirstOrDefault(a => a.Key.Contains(p)).Value;

        protected override void OnMouseMove(MouseEventArgs e) { base.OnMouseMove(e); Cursor = LinkAt(e.Location) != null ? Cursors.Hand : Cursors.Default; }

        protected override void OnMouseClick(MouseEventArgs e)
        {
            base.OnMouseClick(e);
            var href = LinkAt(e.Location);
            if (href != null) MarkupLinkClick?.Invoke(this, new MarkupLinkClickEventArgs(href));
        }
    }

    // Panel that paints its ItemStyle (gradient, border, text).
    public class PanelEx : Panel
    {
        public PanelEx() { SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer, true); }
        public Color CanvasColor { get; set; }
        public eDotNetBarStyle ColorSchemeStyle { get; set; }
        public ItemStyle Style { get; } = new ItemStyle();

        protected override void OnTextChanged(EventArgs e) { base.OnTextChanged(e); Invalidate(); }
        protected override void OnPaint(PaintEventArgs e) { base.OnPaint(e); PaintStyle(e.Graphics, ClientRectangle, Style, Text, Font, ForeColor); }

        internal static void PaintStyle(Graphics g, Rectangle r, ItemStyle s, string text, Font font, Color fore)
        {
            if (r.Width <= 0 || r.Height <= 0) return;
            Color c1 = s.BackColor1.Color, c2 = s.BackColor2.Color.IsEmpty ? c1 : s.BackColor2.Color;
            if (!c1.IsEmpty) using (var b = new LinearGradientBrush(r, c1, c2, s.GradientAngle)) g.FillRectangle(b, r);
            if (s.BackgroundImage != null) g.DrawImage(s.BackgroundImage, r.Location);
            if (s.Border != eBorderType.None && !s.BorderColor.Color.IsEmpty)
                using (var p = new Pen(s.BorderColor.Color))
                {
                    if (s.BorderSide.HasFlag(eBorderSide.Left)) g.DrawLine(p, r.Left, r.Top, r.Left, r.Bottom - 1);
                    if (s.BorderSide.HasFlag(eBorderSide.Right)) g.DrawLine(p, r.Right - 1, r.Top, r.Right - 1, r.Bottom - 1);
                    if (s.BorderSide.HasFlag(eBorderSide.Top)) g.DrawLine(p, r.Left, r.Top, r.Right - 1, r.Top);
                    if (s.BorderSide.HasFlag(eBorderSide.Bottom)) g.DrawLine(p, r.Left, r.Bottom - 1, r.Right - 1, r.Bottom - 1);
                }
            text = Markup.Plain(text, null);
            if (string.IsNullOrEmpty(text)) return;
            var tr = new Rectangle(r.X + s.MarginLeft + 2, r.Y, r.Width - s.MarginLeft - 4, r.Height);
            using (var sf = new StringFormat { Alignment = s.Alignment, LineAlignment = StringAlignment.Center, HotkeyPrefix = HotkeyPrefix.Show })
            using (var b = new SolidBrush(s.ForeColor.Color.IsEmpty ? fore : s.ForeColor.Color))
            {
                if (!s.WordWrap) sf.FormatFlags |= StringFormatFlags.NoWrap;
                g.DrawString(text, s.Font ?? font, b, tr, sf);
            }
        }
    }

    // PanelEx with a title bar that collapses the panel to the title and expands it again.
    public class ExpandablePanel : PanelEx
    {
        readonly TitleBar title;
        bool expanded = true;
        string titleText;

        public ExpandablePanel() { title = new TitleBar(this) { Dock = DockStyle.Top, Height = 26 }; Controls.Add(title); }

        public event EventHandler<ExpandedChangeEventArgs> ExpandedChanged;
        public ItemStyle TitleStyle { get; } = new ItemStyle();
        public string TitleText { get => titleText; set { titleText = value; title.Invalidate(); } }
        public int TitleHeight { get => title.Height; set => title.Height = value; }
        public bool ExpandButtonVisible { get; set; } = true;
        public bool ExpandOnTitleClick { get; set; }
        public Rectangle ExpandedBounds { get; set; }
        public eCollapseDirection CollapseDirection { get; set; }

        public bool Expanded
        {
            get => expanded;
            set
            {
                if (expanded == value) return;
                expanded = value;
                if (!value) { ExpandedBounds = Bounds; Height = TitleHeight; }
                else if (ExpandedBounds.Height > 0) Height = ExpandedBounds.Height;
                title.Invalidate();
                ExpandedChanged?.Invoke(this, new ExpandedChangeEventArgs());
            }
        }

        protected override void OnControlAdded(ControlEventArgs e) { base.OnControlAdded(e); if (e.Control != title) title.SendToBack(); }

        class TitleBar : Control
        {
            readonly ExpandablePanel owner;
            public TitleBar(ExpandablePanel owner) { this.owner = owner; SetStyle(ControlStyles.ResizeRedraw | ControlStyles.OptimizedDoubleBuffer, true); }

            protected override void OnPaint(PaintEventArgs e)
            {
                PanelEx.PaintStyle(e.Graphics, ClientRectangle, owner.TitleStyle, owner.titleText, owner.Font, owner.ForeColor);
                if (!owner.ExpandButtonVisible) return;
                int x = Width - 16, y = Height / 2;
                var pts = owner.expanded ? new[] { new Point(x - 4, y + 2), new Point(x + 4, y + 2), new Point(x, y - 2) } : new[] { new Point(x - 4, y - 2), new Point(x + 4, y - 2), new Point(x, y + 2) };
                e.Graphics.FillPolygon(SystemBrushes.ControlText, pts);
            }

            protected override void OnMouseClick(MouseEventArgs e)
            {
                base.OnMouseClick(e);
                if (owner.ExpandOnTitleClick || owner.ExpandButtonVisible && e.X >= Width - 28) owner.Expanded = !owner.Expanded;
            }
        }
    }

    public class ExpandableSplitter : Splitter
    {
        public Color BackColor2 { get; set; }
        public eColorSchemePart BackColorSchemePart { get; set; }
        public eColorSchemePart BackColor2SchemePart { get; set; }
        public bool Expandable { get; set; }
        public Color ExpandFillColor { get; set; }
        public eColorSchemePart ExpandFillColorSchemePart { get; set; }
        public Color ExpandLineColor { get; set; }
        public eColorSchemePart ExpandLineColorSchemePart { get; set; }
        public Color GripDarkColor { get; set; }
        public eColorSchemePart GripDarkColorSchemePart { get; set; }
        public Color GripLightColor { get; set; }
        public eColorSchemePart GripLightColorSchemePart { get; set; }
        public Color HotBackColor { get; set; }
        public Color HotBackColor2 { get; set; }
        public eColorSchemePart HotBackColorSchemePart { get; set; }
        public eColorSchemePart HotBackColor2SchemePart { get; set; }
        public Color HotExpandFillColor { get; set; }
        public eColorSchemePart HotExpandFillColorSchemePart { get; set; }
        public Color HotExpandLineColor { get; set; }
        public eColorSchemePart HotExpandLineColorSchemePart { get; set; }
        public Color HotGripDarkColor { get; set; }
        public eColorSchemePart HotGripDarkColorSchemePart { get; set; }
        public Color HotGripLightColor { get; set; }
        public eColorSchemePart HotGripLightColorSchemePart { get; set; }
        public eSplitterStyle Style { get; set; }
    }
}

namespace DevComponents.DotNetBar.Controls
{
    public class CheckBoxX : CheckBox
    {
        eCheckBoxStyle checkBoxStyle;
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public string CheckValue { get; set; }
        public bool FocusCuesEnabled { get; set; }
        public eDotNetBarStyle Style { get; set; }
        public Color TextColor { get => ForeColor; set => ForeColor = value; }

        // As RadioButton, a click only checks, and checking unchecks the radio-style siblings.
        public eCheckBoxStyle CheckBoxStyle { get => checkBoxStyle; set { checkBoxStyle = value; AutoCheck = value != eCheckBoxStyle.RadioButton; } }

        protected override void OnClick(EventArgs e) { if (checkBoxStyle == eCheckBoxStyle.RadioButton) Checked = true; base.OnClick(e); }

        protected override void OnCheckedChanged(EventArgs e)
        {
            if (Checked && checkBoxStyle == eCheckBoxStyle.RadioButton && Parent != null)
                foreach (var o in Parent.Controls.OfType<CheckBoxX>().Where(o => o != this && o.checkBoxStyle == eCheckBoxStyle.RadioButton)) o.Checked = false;
            base.OnCheckedChanged(e);
        }

        protected override void OnTextChanged(EventArgs e) { if (!LabelX.StripMarkup(this)) base.OnTextChanged(e); }
    }

    public class ComboBoxEx : ComboBox
    {
        public bool FocusCuesEnabled { get; set; }
        public eDotNetBarStyle Style { get; set; }

        // Designers set an owner-draw mode: items (ComboItem with image, or any object) are drawn here.
        protected override void OnDrawItem(DrawItemEventArgs e)
        {
            e.DrawBackground();
            if (e.Index >= 0 && e.Index < Items.Count)
            {
                var item = Items[e.Index];
                var r = e.Bounds;
                if (item is ComboItem ci && ci.Image != null)
                {
                    e.Graphics.DrawImage(ci.Image, r.X + 1, r.Y + (r.Height - ci.Image.Height) / 2, ci.Image.Width, ci.Image.Height);
                    r.X += ci.Image.Width + 3; r.Width -= ci.Image.Width + 3;
                }
                TextRenderer.DrawText(e.Graphics, GetItemText(item), e.Font ?? Font, r, e.ForeColor, TextFormatFlags.VerticalCenter | TextFormatFlags.Left | TextFormatFlags.NoPrefix);
            }
            e.DrawFocusRectangle();
            base.OnDrawItem(e);
        }
    }

    public class GroupPanel : Panel
    {
        public GroupPanel() { SetStyle(ControlStyles.ResizeRedraw, true); }
        public Color CanvasColor { get; set; }
        public eDotNetBarStyle ColorSchemeStyle { get; set; }
        public ElementStyle Style { get; } = new ElementStyle();

        protected override void OnTextChanged(EventArgs e) { base.OnTextChanged(e); Invalidate(); }
        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);
            ControlPaint.DrawBorder(e.Graphics, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid);
            TextRenderer.DrawText(e.Graphics, Markup.Plain(Text, null), Font, new Point(4, 2), ForeColor);
        }
    }

    public class ListViewEx : ListView
    {
        public ElementStyle Border { get; } = new ElementStyle();
    }

    public class ProgressBarX : ProgressBar
    {
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public Color ChunkColor { get; set; }
        public Color ChunkColor2 { get; set; }
        public int ChunkGradientAngle { get; set; }
        public bool FocusCuesEnabled { get; set; }
        public bool TextVisible { get; set; }
        public new eDotNetBarStyle Style { get; set; }
        public new int Value { get => base.Value; set => base.Value = Math.Max(Minimum, Math.Min(Maximum, value)); }
    }

    public class ReflectionImage : PictureBox
    {
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
    }

    public class ReflectionLabel : LabelX { }

    public class Slider : TrackBar
    {
        public Slider() { SetStyle(ControlStyles.SupportsTransparentBackColor, true); }
        public bool FocusCuesEnabled { get; set; }
        public eSliderLabelPosition LabelPosition { get; set; }
        public int LabelWidth { get; set; }
        public eDotNetBarStyle Style { get; set; }
        public Color TextColor { get; set; }
        public bool TrackMarker { get; set; }
    }

    // TextBox with a watermark and up to two buttons inside its right edge.
    public class TextBoxX : TextBox
    {
        readonly Button button1 = new Button { Dock = DockStyle.Right, Width = 22, Visible = false, TabStop = false, Cursor = Cursors.Default };
        readonly Button button2 = new Button { Dock = DockStyle.Right, Width = 22, Visible = false, TabStop = false, Cursor = Cursors.Default };
        string watermarkText;

        public TextBoxX()
        {
            ButtonCustom = new InputButtonSettings(() => Sync(button1, ButtonCustom));
            ButtonCustom2 = new InputButtonSettings(() => Sync(button2, ButtonCustom2));
            button1.Click += (s, e) => ButtonCustomClick?.Invoke(this, EventArgs.Empty);
            button2.Click += (s, e) => ButtonCustom2Click?.Invoke(this, EventArgs.Empty);
            Controls.Add(button1);
            Controls.Add(button2);
        }

        public event EventHandler ButtonCustomClick, ButtonCustom2Click;
        public InputButtonSettings ButtonCustom { get; }
        public InputButtonSettings ButtonCustom2 { get; }
        public ElementStyle Border { get; } = new ElementStyle();
        public eWatermarkBehavior WatermarkBehavior { get; set; }
        public Font WatermarkFont { get; set; }
        public string WatermarkText { get => watermarkText; set { watermarkText = value; Invalidate(); } }

        static void Sync(Button b, InputButtonSettings s)
        {
            b.Image = s.Image;
            b.Text = s.Image == null ? s.Text : "";
            b.Visible = s.Visible;
        }

        protected override void WndProc(ref Message m)
        {
            base.WndProc(ref m);
            const int WM_PAINT = 0xF;
            if (m.Msg != WM_PAINT || TextLength > 0 || string.IsNullOrEmpty(watermarkText)) return;
            if (Focused && WatermarkBehavior != eWatermarkBehavior.HideNonEmpty) return;
            using (var g = CreateGraphics())
                TextRenderer.DrawText(g, Markup.Plain(watermarkText, null), WatermarkFont ?? Font, new Rectangle(1, 1, ClientSize.Width - 2, ClientSize.Height - 2), SystemColors.GrayText, BackColor,
                    TextFormatFlags.Left | TextFormatFlags.Top | TextFormatFlags.NoPrefix | (Multiline ? TextFormatFlags.WordBreak : TextFormatFlags.SingleLine));
        }

        protected override void OnGotFocus(EventArgs e) { base.OnGotFocus(e); Invalidate(); }
        protected override void OnLostFocus(EventArgs e) { base.OnLostFocus(e); Invalidate(); }
        protected override void OnTextChanged(EventArgs e) { base.OnTextChanged(e); if (TextLength == 0) Invalidate(); }
    }
}
