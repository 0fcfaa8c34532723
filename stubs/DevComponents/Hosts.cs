// Stand-in for DevComponents DotNetBar: bars, ribbon, navigation pane and tab control over WinForms tool strips; written from RenleLor's callers.
using System;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    // The ToolStrip that shows a host's items; rebuilt when the item lists change.
    internal class ItemStrip : ToolStrip
    {
        public readonly SubItemsCollection[] Lists;
        public Action Changed;
        bool updating, pending;

        public ItemStrip(int lists = 1)
        {
            Lists = Enumerable.Range(0, lists).Select(_ => new SubItemsCollection(e => Rebuild())).ToArray();
            GripStyle = ToolStripGripStyle.Hidden;
            ImageScalingSize = new Size(32, 32);
        }

        public bool Vertical { set { LayoutStyle = value ? ToolStripLayoutStyle.VerticalStackWithOverflow : ToolStripLayoutStyle.HorizontalStackWithOverflow; } }
        public void BeginUpdate() => updating = true;
        public void EndUpdate() { updating = false; Rebuild(); }

        public void Rebuild()
        {
            if (updating) return;
            // Once shown, rebuild after the current event, so a view is not disposed while it raises Click.
            if (IsHandleCreated) { if (!pending) { pending = true; BeginInvoke((Action)DoRebuild); } }
            else DoRebuild();
        }

        void DoRebuild()
        {
            pending = false;
            SuspendLayout();
            BaseItem.Clear(Items);
            foreach (var list in Lists)
            {
                if (list != Lists[0] && Items.Count > 0 && list.Count > 0) Items.Add(new ToolStripSeparator());
                BaseItem.Fill(Items, list, false);
            }
            ResumeLayout();
            Changed?.Invoke();
        }
    }

    internal interface IItemHost { SubItemsCollection[] ItemLists { get; } }

    public class Bar : Control, ISupportInitialize, IItemHost
    {
        readonly ItemStrip strip = new ItemStrip { Dock = DockStyle.Fill };
        public Bar() { Controls.Add(strip); }
        SubItemsCollection[] IItemHost.ItemLists => strip.Lists;
        public SubItemsCollection Items => strip.Lists[0];
        public eBarType BarType { get; set; }
        public eDockSide DockSide { get; set; }
        public eGrabHandleStyle GrabHandleStyle { get; set; }
        public bool Stretch { get; set; }
        public eDotNetBarStyle Style { get; set; }
        public void RecalcLayout() => strip.PerformLayout();
        public void BeginInit() { }
        public void EndInit() { }
    }

    // Holds the context menus (ButtonItems with sub-items); not shown itself, the menus open through ButtonItem.Popup.
    public class ContextMenuBar : Control, ISupportInitialize, IItemHost
    {
        readonly SubItemsCollection items = new SubItemsCollection(e => { });
        public ContextMenuBar() { Visible = false; }
        SubItemsCollection[] IItemHost.ItemLists => new[] { items };
        public SubItemsCollection Items => items;
        public bool Stretch { get; set; }
        public eDotNetBarStyle Style { get; set; }
        protected override void SetVisibleCore(bool value) => base.SetVisibleCore(false);
        public void BeginInit() { }
        public void EndInit() { }
    }

    public class RibbonBar : Control, IItemHost
    {
        readonly ItemStrip strip = new ItemStrip { Dock = DockStyle.Fill, CanOverflow = false };
        readonly Label title = new Label { Dock = DockStyle.Bottom, Height = 16, TextAlign = ContentAlignment.MiddleCenter };
        public RibbonBar() { Controls.Add(strip); Controls.Add(title); strip.Changed = Fit; strip.Layout += (s, e) => Fit(); }
        // As in the ribbon, a bar lined up from the left is as wide as its items or its title, whatever width it is given.
        bool Fits => Dock == DockStyle.Left || Dock == DockStyle.None;
        int FitWidth => Math.Max(strip.GetPreferredSize(Size.Empty).Width, TextRenderer.MeasureText(title.Text, title.Font).Width + 8) + 4;
        void Fit() { if (Fits && Width != FitWidth) Width = FitWidth; }
        protected override void SetBoundsCore(int x, int y, int width, int height, BoundsSpecified specified) => base.SetBoundsCore(x, y, Fits ? FitWidth : width, height, specified);
        SubItemsCollection[] IItemHost.ItemLists => strip.Lists;
        public SubItemsCollection Items => strip.Lists[0];
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public ElementStyle BackgroundMouseOverStyle { get; } = new ElementStyle();
        public ElementStyle TitleStyle { get; } = new ElementStyle();
        public ElementStyle TitleStyleMouseOver { get; } = new ElementStyle();
        public bool AutoOverflowEnabled { get => strip.CanOverflow; set => strip.CanOverflow = value; }
        public bool ContainerControlProcessDialogKey { get; set; }
        public string LicenseKey { get; set; }
        public eDotNetBarStyle Style { get; set; }
        public bool TitleVisible { get => title.Visible; set => title.Visible = value; }
        eOrientation orientation;
        public eOrientation LayoutOrientation { get => orientation; set { orientation = value; strip.Vertical = value == eOrientation.Vertical; } }
        protected override void OnTextChanged(EventArgs e) { base.OnTextChanged(e); title.Text = Markup.Plain(Text, null); Fit(); }
    }

    public class RibbonSystemText
    {
        public string MaximizeRibbonText { get; set; }
        public string MinimizeRibbonText { get; set; }
        public string QatAddItemText { get; set; }
        public string QatCustomizeMenuLabel { get; set; }
        public string QatCustomizeText { get; set; }
        public string QatDialogAddButton { get; set; }
        public string QatDialogCancelButton { get; set; }
        public string QatDialogCaption { get; set; }
        public string QatDialogCategoriesLabel { get; set; }
        public string QatDialogOkButton { get; set; }
        public string QatDialogPlacementCheckbox { get; set; }
        public string QatDialogRemoveButton { get; set; }
        public string QatPlaceAboveRibbonText { get; set; }
        public string QatPlaceBelowRibbonText { get; set; }
        public string QatRemoveItemText { get; set; }
    }

    // Tab strip of RibbonTabItems (plus quick-access and other items) above the RibbonPanel of the selected tab.
    public class RibbonControl : Control, IItemHost
    {
        readonly ItemStrip strip = new ItemStrip(2) { Dock = DockStyle.Top, CanOverflow = false };
        bool expanded = true;

        public RibbonControl()
        {
            strip.Changed = () =>
            {
                foreach (var t in Items.OfType<RibbonTabItem>()) t.Ribbon = this;
                Select(SelectedRibbonTabItem ?? Items.OfType<RibbonTabItem>().FirstOrDefault());
            };
            Controls.Add(strip);
        }

        SubItemsCollection[] IItemHost.ItemLists => strip.Lists;
        public SubItemsCollection QuickToolbarItems => strip.Lists[0];
        public SubItemsCollection Items => strip.Lists[1];
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public RibbonSystemText SystemText { get; } = new RibbonSystemText();
        public bool CanCustomize { get; set; }
        public bool CaptionVisible { get; set; }
        public Font KeyTipsFont { get; set; }
        public int TabGroupHeight { get; set; }
        public eDotNetBarStyle Style { get; set; }
        // Collapsed, only the tab strip shows; a double click on a tab collapses or expands the ribbon.
        public bool Expanded
        {
            get => expanded;
            set
            {
                if (expanded == value) return;
                expanded = value;
                if (!value) expandedHeight = Height;
                Height = value ? expandedHeight : strip.Bottom + Padding.Bottom;
                Select(SelectedRibbonTabItem);
            }
        }
        int expandedHeight;

        public RibbonTabItem SelectedRibbonTabItem
        {
            get => Items.OfType<RibbonTabItem>().FirstOrDefault(t => t.Checked);
            set { if (value == null) return; value.Ribbon = this; value.Checked = true; Select(value); }
        }

        internal void Select(RibbonTabItem tab)
        {
            foreach (var t in Items.OfType<RibbonTabItem>())
            {
                if (t != tab) t.Checked = false;
                if (t.Panel != null) t.Panel.Visible = t == tab && expanded;
            }
            if (tab != null) tab.Checked = true;
        }

        public void RecalcLayout() => PerformLayout();
        protected override void OnControlAdded(ControlEventArgs e) { base.OnControlAdded(e); if (e.Control != strip) strip.SendToBack(); }
    }

    public class RibbonPanel : Panel
    {
        // The panel lines its bars up from the left.
        protected override void OnControlAdded(ControlEventArgs e) { base.OnControlAdded(e); if (e.Control is RibbonBar && e.Control.Dock == DockStyle.None) e.Control.Dock = DockStyle.Left; }
        public eDotNetBarStyle ColorSchemeStyle { get; set; }
        public ElementStyle Style { get; } = new ElementStyle();
        public ElementStyle StyleMouseDown { get; } = new ElementStyle();
        public ElementStyle StyleMouseOver { get; } = new ElementStyle();
    }

    public class ItemPanel : Panel, IItemHost
    {
        readonly ItemStrip strip = new ItemStrip { Dock = DockStyle.Top, AutoSize = true, CanOverflow = false, BackColor = Color.Transparent };
        eOrientation orientation;
        public ItemPanel() { Controls.Add(strip); }
        SubItemsCollection[] IItemHost.ItemLists => strip.Lists;
        public SubItemsCollection Items => strip.Lists[0];
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public bool FitButtonsToContainerWidth { get; set; }
        public string LicenseKey { get; set; }
        public eDotNetBarStyle Style { get; set; }
        public eOrientation LayoutOrientation { get => orientation; set { orientation = value; strip.Vertical = value == eOrientation.Vertical; } }
        public void BeginUpdate() => strip.BeginUpdate();
        public void EndUpdate() => strip.EndUpdate();
    }

    // Outlook-like pane: a title, the NavigationPanePanel of the checked button, and the buttons at the bottom.
    public class NavigationPane : Panel, IItemHost
    {
        readonly ItemStrip strip = new ItemStrip { Dock = DockStyle.Bottom, AutoSize = false, CanOverflow = false, Height = 100 };

        public NavigationPane()
        {
            strip.Vertical = true;
            strip.Changed = Sync;
            TitlePanel = new PanelEx { Dock = DockStyle.Top, Height = 24 };
            Controls.Add(TitlePanel);
            Controls.Add(strip);
        }

        SubItemsCollection[] IItemHost.ItemLists => strip.Lists;
        public SubItemsCollection Items => strip.Lists[0];
        public PanelEx TitlePanel { get; }
        public bool AntiAlias { get; set; }
        public bool AutoSizeButtonImage { get; set; }
        public bool ConfigureAddRemoveVisible { get; set; }
        public bool ConfigureItemVisible { get; set; }
        public bool ConfigureNavOptionsVisible { get; set; }
        public bool ConfigureShowHideVisible { get; set; }
        public Size ImageSizeSummaryLine { get; set; }
        public int ItemPaddingBottom { get; set; }
        public int ItemPaddingTop { get; set; }
        public eDotNetBarStyle Style { get; set; }
        public int NavigationBarHeight { get => strip.Height; set => strip.Height = value; }
        public void RecalcLayout() { Sync(); PerformLayout(); }

        void Sync()
        {
            var buttons = Items.OfType<ButtonItem>().ToList();
            foreach (var b in buttons) { b.CheckedChanged -= OnChecked; b.CheckedChanged += OnChecked; b.Click -= OnClick; b.Click += OnClick; }
            var sel = buttons.FirstOrDefault(b => b.Checked);
            foreach (var p in Controls.OfType<NavigationPanePanel>()) p.Visible = sel != null && p.ParentItem == sel;
            if (!string.IsNullOrEmpty(sel?.Text)) TitlePanel.Text = Markup.Plain(sel.Text, null);
        }

        void OnClick(object sender, EventArgs e) => ((ButtonItem)sender).Checked = true;
        void OnChecked(object sender, EventArgs e)
        {
            var b = (ButtonItem)sender;
            if (b.Checked) foreach (var o in Items.OfType<ButtonItem>().Where(o => o != b)) o.Checked = false;
            Sync();
        }

        protected override void OnControlAdded(ControlEventArgs e)
        {
            base.OnControlAdded(e);
            if (e.Control == strip || e.Control == TitlePanel) return;
            TitlePanel.SendToBack();
            strip.SendToBack();
            Sync();
        }
    }

    public class NavigationPanePanel : PanelEx
    {
        public ButtonItem ParentItem { get; set; }
    }

    public class TabItem : Component
    {
        string text;
        internal TabControl Owner;
        public TabItem(IContainer container) { container?.Add(this); }
        public string Name { get; set; }
        public TabControlPanel AttachedControl { get; set; }
        public string Text { get => text; set { text = value; Owner?.Sync(); } }
    }

    public class TabsCollection : Collection<TabItem>
    {
        readonly TabControl owner;
        internal TabsCollection(TabControl owner) { this.owner = owner; }
        protected override void InsertItem(int index, TabItem item) { base.InsertItem(index, item); item.Owner = owner; owner.TabsChanged(); }
        protected override void RemoveItem(int index) { base.RemoveItem(index); owner.TabsChanged(); }
        protected override void ClearItems() { base.ClearItems(); owner.TabsChanged(); }
    }

    public class TabStripTabChangingEventArgs : EventArgs
    {
        internal TabStripTabChangingEventArgs(TabItem oldTab, TabItem newTab) { OldTab = oldTab; NewTab = newTab; }
        public TabItem OldTab { get; }
        public TabItem NewTab { get; }
    }

    public class TabControl : Control, ISupportInitialize
    {
        readonly ToolStrip strip = new ToolStrip { Dock = DockStyle.Top, GripStyle = ToolStripGripStyle.Hidden, CanOverflow = false };
        TabItem selected;
        int wantedIndex;
        eTabStripAlignment alignment;

        public TabControl() { Tabs = new TabsCollection(this); Controls.Add(strip); }

        public event EventHandler<TabStripTabChangingEventArgs> SelectedTabChanging;
        public TabsCollection Tabs { get; }
        public bool CanReorderTabs { get; set; }
        public Font SelectedTabFont { get; set; }
        public eTabStripStyle Style { get; set; }
        public eTabLayoutType TabLayoutType { get; set; }
        public bool TabsVisible { get => strip.Visible; set => strip.Visible = value; }

        public eTabStripAlignment TabAlignment
        {
            get => alignment;
            set
            {
                alignment = value;
                strip.Dock = value == eTabStripAlignment.Left ? DockStyle.Left : value == eTabStripAlignment.Right ? DockStyle.Right : DockStyle.Top;
                strip.LayoutStyle = value == eTabStripAlignment.Top ? ToolStripLayoutStyle.HorizontalStackWithOverflow : ToolStripLayoutStyle.VerticalStackWithOverflow;
            }
        }

        public TabItem SelectedTab
        {
            get => selected;
            set
            {
                if (value == selected || value == null) return;
                SelectedTabChanging?.Invoke(this, new TabStripTabChangingEventArgs(selected, value));
                selected = value;
                Sync();
            }
        }

        public int SelectedTabIndex
        {
            get => selected == null ? -1 : Tabs.IndexOf(selected);
            set { wantedIndex = value; if (value >= 0 && value < Tabs.Count) SelectedTab = Tabs[value]; }
        }

        internal void TabsChanged()
        {
            if (selected == null && wantedIndex >= 0 && wantedIndex < Tabs.Count) SelectedTab = Tabs[wantedIndex];
            else Sync();
        }

        internal void Sync()
        {
            strip.Items.Clear();
            foreach (var t in Tabs)
            {
                var tab = t;
                var b = new ToolStripButton(tab.Text) { Checked = tab == selected };
                if (tab == selected && SelectedTabFont != null) b.Font = SelectedTabFont;
                b.Click += (s, e) => SelectedTab = tab;
                strip.Items.Add(b);
                if (tab.AttachedControl != null) tab.AttachedControl.Visible = tab == selected;
            }
            selected?.AttachedControl?.BringToFront();
        }

        protected override void OnControlAdded(ControlEventArgs e) { base.OnControlAdded(e); if (e.Control != strip) strip.SendToBack(); }
        public void BeginInit() { }
        public void EndInit() { }
    }

    public class TabControlPanel : PanelEx
    {
        public TabItem TabItem { get; set; }
    }
}
