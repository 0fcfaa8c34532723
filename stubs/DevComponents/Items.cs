// Stand-in for DevComponents DotNetBar: the bar/menu items RenleLor uses, shown through WinForms tool strips and menus; written from RenleLor's callers.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    // An item is a model; the hosts (bars, panels, menus) show it through ToolStripItems ("views") made by CreateView.
    public abstract class BaseItem : Component
    {
        string text; bool visible = true, enabled = true;
        internal readonly List<ToolStripItem> Views = new List<ToolStripItem>();
        internal SubItemsCollection ParentList;
        internal SuperTooltip Tooltip;

        protected BaseItem() { SubItems = new SubItemsCollection(OnSubItemsChanged); }

        public string Name { get; set; }
        public object Tag { get; set; }
        public SubItemsCollection SubItems { get; }
        public string Text { get => text; set { text = value; Refresh(); } }
        public bool Visible { get => visible; set { if (visible == value) return; visible = value; if (IsContainer || BeginGroup) ParentList?.NotifyChanged(null); else Refresh(); } }
        public bool Enabled { get => enabled; set { if (enabled == value) return; enabled = value; Refresh(); OnEnabledChanged(); } }
        public bool BeginGroup { get => beginGroup; set { if (beginGroup == value) return; beginGroup = value; ParentList?.NotifyChanged(null); } }
        bool beginGroup;

        internal virtual bool IsContainer => false;
        internal virtual void OnEnabledChanged() { }
        internal virtual void OnSubItemsChanged(CollectionChangeEventArgs e) { }

        /// <summary>Re-applies the item's properties to all its views.</summary>
        public void Refresh() { foreach (var v in Views.ToArray()) Apply(v); }

        internal ToolStripItem CreateView(bool menu)
        {
            var v = MakeView(menu);
            Views.Add(v);
            v.Disposed += (s, e) => Views.Remove(v);
            v.MouseHover += (s, e) => Tooltip?.ShowFor(this, Cursor.Position);
            v.MouseLeave += (s, e) => Tooltip?.HideTooltip();
            Apply(v);
            return v;
        }

        internal virtual ToolStripItem MakeView(bool menu) => new ToolStripLabel();

        internal virtual void Apply(ToolStripItem v)
        {
            v.Name = Name;
            v.Text = Markup.Plain(Text, null);
            v.Available = Visible;
            v.Enabled = Enabled;
        }

        // Adds the views of items to a strip or menu; containers add their sub-items in place.
        internal static void Fill(ToolStripItemCollection target, IEnumerable<BaseItem> items, bool menu)
        {
            foreach (var it in items)
            {
                if (!it.Visible && it.IsContainer) continue;
                if (it.BeginGroup && it.Visible && target.Count > 0) target.Add(new ToolStripSeparator());
                if (it is GalleryContainer && menu) { var t = Tiles(it); target.Add(Host(new ToolStripControlHost(t) { AutoSize = false, Size = t.Size })); }
                else if (it.IsContainer) Fill(target, it.SubItems, menu);
                else target.Add(it.CreateView(menu));
            }
        }

        /// <summary>A gallery's buttons as image tiles, six to a row; their texts are the tiles' tooltips.</summary>
        static Control Tiles(BaseItem gallery)
        {
            var buttons = gallery.SubItems.OfType<ButtonItem>().Where(b => b.Visible).ToList();
            var size = new Size(6 * 46, (buttons.Count + 5) / 6 * 46);
            var tiles = new FlowLayoutPanel { Size = size, MinimumSize = size, MaximumSize = size };
            var tips = new ToolTip();
            tiles.Disposed += (s, e) => tips.Dispose();
            foreach (var b in buttons)
            {
                var t = new Button { Image = b.Image, Size = new Size(40, 40), Enabled = b.Enabled, FlatStyle = FlatStyle.Flat };
                tips.SetToolTip(t, Markup.Plain(b.Text, null));
                t.Click += (s, e) => { (tiles.Parent as ToolStripDropDown)?.Close(); b.PerformClick(); };
                tiles.Controls.Add(t);
            }
            return tiles;
        }

        // Mono's ToolStripControlHost disposes its control also from its finalizer, on the finalizer thread, where the
        // control's handle may not be touched: a host is disposed from code only (Clear, or with its strip).
        internal static ToolStripControlHost Host(ToolStripControlHost host) { GC.SuppressFinalize(host); return host; }

        internal static void Clear(ToolStripItemCollection target)
        {
            var old = target.Cast<ToolStripItem>().ToArray();
            target.Clear();
            foreach (var v in old) { if (v is ToolStripDropDownItem dd) Clear(dd.DropDownItems); v.Dispose(); }
        }

        internal static IEnumerable<BaseItem> Flatten(IEnumerable<BaseItem> items) => items.SelectMany(i => new[] { i }.Concat(Flatten(i.SubItems)));
    }

    public class SubItemsCollection : Collection<BaseItem>
    {
        readonly Action<CollectionChangeEventArgs> changed;
        internal SubItemsCollection(Action<CollectionChangeEventArgs> changed) { this.changed = changed; }

        public void Add(BaseItem item, int index) => Insert(index, item);
        public void AddRange(BaseItem[] items) { foreach (var i in items) Add(i); }
        internal void NotifyChanged(CollectionChangeEventArgs e) => changed(e ?? new CollectionChangeEventArgs(CollectionChangeAction.Refresh, null));

        protected override void InsertItem(int index, BaseItem item)
        {
            item.ParentList?.Remove(item);
            base.InsertItem(index, item);
            item.ParentList = this;
            NotifyChanged(new CollectionChangeEventArgs(CollectionChangeAction.Add, item));
        }
        protected override void RemoveItem(int index)
        {
            var item = this[index];
            base.RemoveItem(index);
            item.ParentList = null;
            NotifyChanged(new CollectionChangeEventArgs(CollectionChangeAction.Remove, item));
        }
        protected override void ClearItems()
        {
            foreach (var i in this) i.ParentList = null;
            base.ClearItems();
            NotifyChanged(null);
        }
        protected override void SetItem(int index, BaseItem item) { RemoveItem(index); InsertItem(index, item); }
    }

    public class ShortcutsCollection : Collection<eShortcut> { }

    public class PopupOpenEventArgs : EventArgs { }
    public class CheckBoxChangeEventArgs : EventArgs { }

    public class ButtonItem : BaseItem
    {
        bool isChecked, autoExpand;
        Image image;
        eImagePosition imagePosition;
        eButtonStyle buttonStyle;
        eItemAlignment itemAlignment;
        string altShortcut;
        internal bool ShowArrow = true;
        ContextMenuStrip popup;

        public event EventHandler Click, CheckedChanged, EnabledChanged;
        public event EventHandler<PopupOpenEventArgs> PopupOpen;
        public event CollectionChangeEventHandler SubItemsChanged;

        public ShortcutsCollection Shortcuts { get; } = new ShortcutsCollection();
        public string OptionGroup { get; set; }
        public bool CanCustomize { get; set; }
        public bool ClickAutoRepeat { get; set; }
        public eButtonColor ColorTable { get; set; }
        public ePopupSide PopupSide { get; set; }
        public int SubItemsExpandWidth { get; set; }
        public string AlternateShortCutText { get => altShortcut; set { altShortcut = value; Refresh(); } }
        public bool AutoExpandOnClick { get => autoExpand; set { if (autoExpand == value) return; autoExpand = value; ParentList?.NotifyChanged(null); } }
        public Image Image { get => image; set { image = value; Refresh(); } }
        public eImagePosition ImagePosition { get => imagePosition; set { imagePosition = value; Refresh(); } }
        public eButtonStyle ButtonStyle { get => buttonStyle; set { buttonStyle = value; Refresh(); } }
        public eItemAlignment ItemAlignment { get => itemAlignment; set { itemAlignment = value; Refresh(); } }

        public bool Checked
        {
            get => isChecked;
            set
            {
                if (isChecked == value) return;
                isChecked = value;
                if (value && !string.IsNullOrEmpty(OptionGroup) && ParentList != null)
                    foreach (var b in ParentList.OfType<ButtonItem>().Where(b => b != this && b.OptionGroup == OptionGroup)) b.Checked = false;
                Refresh();
                CheckedChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        /// <summary>Opens the sub-items as a popup menu at a screen point.</summary>
        public void Popup(Point p)
        {
            PopupOpen?.Invoke(this, new PopupOpenEventArgs());
            if (popup != null) { Clear(popup.Items); popup.Dispose(); }
            popup = new ContextMenuStrip();
            Fill(popup.Items, SubItems, true);
            popup.Show(p);
        }
        public void Popup(int x, int y) => Popup(new Point(x, y));

        internal void PerformClick()
        {
            if (!Enabled) return;
            if (!string.IsNullOrEmpty(OptionGroup)) Checked = true;
            Click?.Invoke(this, EventArgs.Empty);
        }

        internal override void OnEnabledChanged() => EnabledChanged?.Invoke(this, EventArgs.Empty);

        internal override void OnSubItemsChanged(CollectionChangeEventArgs e)
        {
            foreach (var dd in Views.OfType<ToolStripDropDownItem>().Where(d => !d.DropDown.Visible).ToArray()) { Clear(dd.DropDownItems); Fill(dd.DropDownItems, SubItems, true); }
            if (Views.Any(v => v.GetType() != ViewType(v.Owner is ToolStripDropDown))) ParentList?.NotifyChanged(null);
            SubItemsChanged?.Invoke(this, e);
        }

        Type ViewType(bool menu) => menu ? typeof(ToolStripMenuItem) : !autoExpand && SubItems.Count == 0 ? typeof(ToolStripButton) : autoExpand ? typeof(ToolStripDropDownButton) : typeof(ToolStripSplitButton);

        internal override ToolStripItem MakeView(bool menu)
        {
            var v = (ToolStripItem)Activator.CreateInstance(ViewType(menu));
            if (v is ToolStripDropDownItem dd)
            {
                Fill(dd.DropDownItems, SubItems, true);
                dd.DropDownOpening += (s, e) =>
                {
                    PopupOpen?.Invoke(this, new PopupOpenEventArgs());
                    Clear(dd.DropDownItems);
                    Fill(dd.DropDownItems, SubItems, true);
                };
            }
            if (v is ToolStripSplitButton sb) sb.ButtonClick += (s, e) => PerformClick();
            else v.Click += (s, e) => { if (!(v is ToolStripDropDownButton) && !(v is ToolStripMenuItem mi && mi.HasDropDownItems)) PerformClick(); };
            return v;
        }

        internal override void Apply(ToolStripItem v)
        {
            base.Apply(v);
            v.Image = image;
            v.ImageScaling = ToolStripItemImageScaling.None;
            v.Alignment = itemAlignment == eItemAlignment.Far ? ToolStripItemAlignment.Right : ToolStripItemAlignment.Left;
            v.TextImageRelation = imagePosition == eImagePosition.Top ? TextImageRelation.ImageAboveText : TextImageRelation.ImageBeforeText;
            bool menu = v.Owner is ToolStripDropDown || v is ToolStripMenuItem;
            v.DisplayStyle = image == null || menu || buttonStyle == eButtonStyle.ImageAndText ? ToolStripItemDisplayStyle.ImageAndText : ToolStripItemDisplayStyle.Image;
            v.ToolTipText = v.DisplayStyle == ToolStripItemDisplayStyle.Image ? v.Text : null;
            if (v is ToolStripButton b) b.Checked = isChecked;
            if (v is ToolStripMenuItem m) { m.Checked = isChecked; m.ShortcutKeyDisplayString = altShortcut; }
            if (v is ToolStripDropDownButton db) db.ShowDropDownArrow = ShowArrow;
        }
    }

    public class Office2007StartButton : ButtonItem
    {
        public eHotTrackingStyle HotTrackingStyle { get; set; }
        public Size ImageFixedSize { get; set; }
        public int ImagePaddingHorizontal { get; set; }
        public int ImagePaddingVertical { get; set; }
        public bool ShowSubItems { get => ShowArrow; set { ShowArrow = value; Refresh(); } }
        // Shows its text beside the image, as the file button of the newer ribbon styles does.
        internal override void Apply(ToolStripItem v) { base.Apply(v); v.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText; }
    }

    public class LabelItem : BaseItem
    {
        Image image; Font font; int width; StringAlignment textAlignment; eItemAlignment itemAlignment;

        public event EventHandler Click;
        public eBorderSide BorderSide { get; set; }
        public eBorderType BorderType { get; set; }
        public int PaddingLeft { get; set; }
        public bool WordWrap { get; set; }
        public Image Image { get => image; set { image = value; Refresh(); } }
        public Font Font { get => font; set { font = value; Refresh(); } }
        public int Width { get => width; set { width = value; Refresh(); } }
        public StringAlignment TextAlignment { get => textAlignment; set { textAlignment = value; Refresh(); } }
        public eItemAlignment ItemAlignment { get => itemAlignment; set { itemAlignment = value; Refresh(); } }

        internal override ToolStripItem MakeView(bool menu)
        {
            var v = new ToolStripLabel();
            v.Click += (s, e) => Click?.Invoke(this, EventArgs.Empty);
            return v;
        }

        internal override void Apply(ToolStripItem v)
        {
            base.Apply(v);
            v.Image = image;
            v.ImageScaling = ToolStripItemImageScaling.None;
            if (font != null) v.Font = font;
            v.AutoSize = width <= 0;
            if (width > 0) v.Width = width;
            v.Padding = new Padding(PaddingLeft, 0, 0, 0);
            v.TextAlign = textAlignment == StringAlignment.Center ? ContentAlignment.MiddleCenter : textAlignment == StringAlignment.Far ? ContentAlignment.MiddleRight : ContentAlignment.MiddleLeft;
            v.Alignment = itemAlignment == eItemAlignment.Far ? ToolStripItemAlignment.Right : ToolStripItemAlignment.Left;
        }
    }

    public class CheckBoxItem : BaseItem
    {
        bool isChecked; Color textColor;

        public event EventHandler<CheckBoxChangeEventArgs> CheckedChanged;
        public Color TextColor { get => textColor; set { textColor = value; Refresh(); } }
        public bool Checked
        {
            get => isChecked;
            set { if (isChecked == value) return; isChecked = value; Refresh(); CheckedChanged?.Invoke(this, new CheckBoxChangeEventArgs()); }
        }

        internal override ToolStripItem MakeView(bool menu)
        {
            if (menu)
            {
                var m = new ToolStripMenuItem { CheckOnClick = true };
                m.CheckedChanged += (s, e) => Checked = m.Checked;
                return m;
            }
            var cb = new CheckBox { AutoSize = true, BackColor = Color.Transparent };
            cb.CheckedChanged += (s, e) => Checked = cb.Checked;
            return Host(new ToolStripControlHost(cb));
        }

        internal override void Apply(ToolStripItem v)
        {
            base.Apply(v);
            if (!textColor.IsEmpty) v.ForeColor = textColor;
            if (v is ToolStripMenuItem m) m.Checked = isChecked;
            if (v is ToolStripControlHost h && h.Control is CheckBox cb) { cb.Text = v.Text; cb.Checked = isChecked; if (!textColor.IsEmpty) cb.ForeColor = textColor; }
        }
    }

    public class ProgressBarItem : BaseItem
    {
        int value, width;
        public ElementStyle BackStyle { get; } = new ElementStyle();
        public float ChunkGradientAngle { get; set; }
        public eMenuVisibility MenuVisibility { get; set; }
        public bool RecentlyUsed { get; set; }
        public int Width { get => width; set { width = value; Refresh(); } }
        public int Value { get => value; set { this.value = Math.Max(0, Math.Min(100, value)); Refresh(); } }

        internal override ToolStripItem MakeView(bool menu) => new ToolStripProgressBar();

        internal override void Apply(ToolStripItem v)
        {
            base.Apply(v);
            var p = (ToolStripProgressBar)v;
            p.Value = value;
            if (width > 0) p.Width = width;
        }
    }

    public class ItemContainer : BaseItem
    {
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public eHorizontalItemsAlignment HorizontalItemAlignment { get; set; }
        public int ItemSpacing { get; set; }
        public eOrientation LayoutOrientation { get; set; }
        public Size MinimumSize { get; set; }
        internal override bool IsContainer => true;
        internal override void OnSubItemsChanged(CollectionChangeEventArgs e) => ParentList?.NotifyChanged(e);
    }

    public class GalleryContainer : BaseItem
    {
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public bool EnableGalleryPopup { get; set; }
        public Size MinimumSize { get; set; }
        internal override bool IsContainer => true;
        internal override void OnSubItemsChanged(CollectionChangeEventArgs e) => ParentList?.NotifyChanged(e);
    }

    public class RibbonTabItem : BaseItem
    {
        bool isChecked;
        RibbonPanel panel;
        internal RibbonControl Ribbon;
        public RibbonPanel Panel { get => panel; set { panel = value; Ribbon?.Select(Ribbon.SelectedRibbonTabItem); } }
        public bool Checked
        {
            get => isChecked;
            set { if (isChecked == value) return; isChecked = value; Refresh(); if (value) Ribbon?.Select(this); }
        }

        internal override ToolStripItem MakeView(bool menu)
        {
            var v = new ToolStripButton { DoubleClickEnabled = true };
            v.Click += (s, e) => Checked = true;
            v.DoubleClick += (s, e) => { if (Ribbon != null) Ribbon.Expanded = !Ribbon.Expanded; };
            return v;
        }

        internal override void Apply(ToolStripItem v) { base.Apply(v); ((ToolStripButton)v).Checked = isChecked; }
    }
}
