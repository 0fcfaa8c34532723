// Stand-in for DevComponents DotNetBar: the super tooltip RenleLor attaches to controls and items, shown in a WinForms drop-down; written from RenleLor's callers.
using System;
using System.Collections;
using System.ComponentModel;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    public class SuperTooltipInfo
    {
        public string HeaderText { get; set; }
        public bool HeaderVisible { get; set; } = true;
        public string BodyText { get; set; }
        public Image BodyImage { get; set; }
        public string FooterText { get; set; }
        public bool FooterVisible { get; set; } = true;
        public eTooltipColor Color { get; set; }
    }

    public class SuperTooltipEventArgs : CancelEventArgs
    {
        internal SuperTooltipEventArgs(object source, SuperTooltipInfo info) { Source = source; TooltipInfo = info; }
        public object Source { get; }
        public SuperTooltipInfo TooltipInfo { get; }
    }

    public class SuperTooltip : Component
    {
        ToolStripDropDown shown;

        public event EventHandler<SuperTooltipEventArgs> BeforeTooltipDisplay;
        /// <summary>The info set for each control, item or other object.</summary>
        public Hashtable SuperTooltipInfoTable { get; } = new Hashtable();
        public Font DefaultFont { get; set; }
        public int HoverDelayMultiplier { get; set; }
        public string LicenseKey { get; set; }
        public Size MinimumTooltipSize { get; set; }
        public bool PositionBelowControl { get; set; } = true;

        public void SetSuperTooltip(object target, SuperTooltipInfo info)
        {
            if (info == null) SuperTooltipInfoTable.Remove(target); else SuperTooltipInfoTable[target] = info;
            if (target is Control c)
            {
                c.MouseHover -= OnHover; c.MouseLeave -= OnLeave;
                if (info != null) { c.MouseHover += OnHover; c.MouseLeave += OnLeave; }
            }
            if (target is BaseItem item) item.Tooltip = info == null ? null : this;
        }

        public void ShowTooltip(object target)
        {
            var c = target as Control;
            ShowFor(target, c != null && PositionBelowControl ? c.PointToScreen(new Point(0, c.Height)) : Cursor.Position);
        }

        public void HideTooltip() { shown?.Dispose(); shown = null; away?.Dispose(); away = null; }

        // A tooltip shown for a control away from the mouse (a tree node's, on the status bar) goes when the mouse moves on.
        Timer away;
        void HideWhenMouseMoves()
        {
            var at = Cursor.Position;
            away = new Timer { Interval = 200 };
            away.Tick += (s, e) => { if (Math.Abs(Cursor.Position.X - at.X) + Math.Abs(Cursor.Position.Y - at.Y) > 16) HideTooltip(); };
            away.Start();
        }

        void OnHover(object sender, EventArgs e) => ShowTooltip(sender);
        void OnLeave(object sender, EventArgs e) => HideTooltip();

        internal void ShowFor(object target, Point screen)
        {
            if (!(SuperTooltipInfoTable[target] is SuperTooltipInfo info)) return;
            var e = new SuperTooltipEventArgs(target, info);
            BeforeTooltipDisplay?.Invoke(this, e);
            if (e.Cancel) return;
            HideTooltip();
            shown = new ToolStripDropDown { AutoClose = false, Font = DefaultFont ?? SystemFonts.DefaultFont, MinimumSize = MinimumTooltipSize, BackColor = SystemColors.Info };
            if (info.HeaderVisible && !string.IsNullOrEmpty(info.HeaderText)) shown.Items.Add(new ToolStripLabel(Markup.Plain(info.HeaderText, null)) { Font = new Font(shown.Font, FontStyle.Bold) });
            shown.Items.Add(new ToolStripLabel(Markup.Plain(info.BodyText, null), info.BodyImage) { ImageScaling = ToolStripItemImageScaling.None, TextAlign = ContentAlignment.TopLeft });
            if (info.FooterVisible && !string.IsNullOrEmpty(info.FooterText)) { shown.Items.Add(new ToolStripSeparator()); shown.Items.Add(new ToolStripLabel(Markup.Plain(info.FooterText, null))); }
            // Mono's ToolStripDropDown.Show takes the keyboard capture and keeps it after the drop-down is gone, so the
            // next click in a message loop would read the disposed tooltip's handle: the capture stays where it was.
            var capture = typeof(Application).GetProperty("KeyboardCapture", BindingFlags.Static | BindingFlags.NonPublic);
            var before = capture?.GetValue(null);
            shown.Show(screen + new Size(0, 18));
            capture?.SetValue(null, before);
            if (target is Control c && !c.ClientRectangle.Contains(c.PointToClient(Cursor.Position))) HideWhenMouseMoves();
        }

        protected override void Dispose(bool disposing) { if (disposing) HideTooltip(); base.Dispose(disposing); }
    }
}
