// Stand-in for DevComponents AdvTree: the tree control RenleLor uses, drawn over WinForms, written from RenleLor's callers.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using DevComponents.DotNetBar;

namespace DevComponents.AdvTree
{
    /// <summary>
    /// Multi-column tree: rows of nodes with indentation, +/- expander, image and one cell per column,
    /// optional column header, single or multiple selection, in-place editing of cell 0.
    /// </summary>
    public class AdvTree : Control, ISupportInitialize
    {
        const int Indent = 16;
        static readonly Color SelColor = Color.FromArgb(204, 228, 250), HotColor = Color.FromArgb(232, 242, 252);

        readonly VScrollBar vbar = new VScrollBar { Visible = false };
        readonly HScrollBar hbar = new HScrollBar { Visible = false };
        readonly List<Node> rows = new List<Node>();      // displayed nodes, top to bottom
        readonly List<Control> hosted = new List<Control>();
        Dictionary<string, Node> names;                   // name index for FindNodeByName, rebuilt after removals and renames
        bool dirty = true, vOn, hOn, columnsVisible = true, fullRowSelect = true, gridColumnLines = true;
        int updates, contentW, contentH, expandWidth = 14, nodeSpacing = 3, resizeCol = -1;
        Node focus, anchor, hot, pending;
        Point downAt;
        ElementStyle nodeStyle;
        Color gridLinesColor = SystemColors.ControlLight;
        TextBox editor;
        Cell editCell;

        public AdvTree()
        {
            SetStyle(ControlStyles.OptimizedDoubleBuffer | ControlStyles.AllPaintingInWmPaint | ControlStyles.UserPaint | ControlStyles.ResizeRedraw, true);
            Nodes = new NodeCollection(this, null, false);
            SelectedNodes = new NodeCollection(this, null, true);
            Columns = new ColumnHeaderCollection(this);
            BackColor = SystemColors.Window;
            vbar.ValueChanged += (s, e) => { PlaceHosted(); Invalidate(); };
            hbar.ValueChanged += (s, e) => { PlaceHosted(); Invalidate(); };
            Controls.Add(vbar);
            Controls.Add(hbar);
        }

        public AdvTree(IContainer container) : this() { container?.Add(this); }

        public event EventHandler<AdvTreeNodeEventArgs> AfterNodeSelect, AfterNodeDeselect, AfterExpand;
        public event EventHandler<CellEditEventArgs> AfterCellEdit;
        public event EventHandler<TreeNodeMouseEventArgs> NodeMouseEnter, NodeMouseLeave, NodeMouseMove;

        public NodeCollection Nodes { get; }
        public NodeCollection SelectedNodes { get; }
        public ColumnHeaderCollection Columns { get; }
        public List<ElementStyle> Styles { get; } = new List<ElementStyle>();
        public ElementStyle BackgroundStyle { get; } = new ElementStyle();
        public ElementStyle NodeStyle { get => nodeStyle; set { nodeStyle = value; Changed(); } }
        public NodeConnector NodesConnector { get; set; }
        public eSelectionStyle SelectionBoxStyle { get; set; }
        public string LicenseKey { get; set; }
        public string PathSeparator { get; set; } = "\\";
        public bool ColumnsVisible { get => columnsVisible; set { columnsVisible = value; Changed(); } }
        public bool DoubleClickTogglesNode { get; set; } = true;
        public bool DragDropEnabled { get; set; } = true;
        public int ExpandWidth { get => expandWidth; set { expandWidth = Math.Max(0, value); Changed(); } }
        public bool FullRowSelect { get => fullRowSelect; set { fullRowSelect = value; Changed(); } }
        public bool GridColumnLines { get => gridColumnLines; set { gridColumnLines = value; Changed(); } }
        public Color GridLinesColor { get => gridLinesColor; set { gridLinesColor = value; Changed(); } }
        public bool HotTracking { get; set; }
        public bool MultiSelect { get; set; }
        public int NodeSpacing { get => nodeSpacing; set { nodeSpacing = Math.Max(0, value); Changed(); } }
        public bool CellEdit { get; set; }
        public bool IsUpdateSuspended => updates > 0;

        /// <summary>The node selected last (with MultiSelect the others are in SelectedNodes); setting it selects that node alone.</summary>
        public Node SelectedNode
        {
            get => focus != null && focus.selected ? focus : SelectedNodes.Count > 0 ? SelectedNodes[0] : null;
            set { if (value?.Tree == this) value.EnsureVisible(); SelectNode(value, false); }
        }

        /// <summary>Position of the selected node among the displayed rows, -1 when none.</summary>
        public int SelectedIndex
        {
            get { EnsureRows(); var n = SelectedNode; return n == null ? -1 : rows.IndexOf(n); }
            set { EnsureRows(); SelectedNode = value >= 0 && value < rows.Count ? rows[value] : null; }
        }

        public void BeginUpdate() => updates++;

        public void EndUpdate()
        {
            if (updates > 0 && --updates == 0) Invalidate();
        }

        public void RecalcLayout() { dirty = true; EnsureRows(); Invalidate(); }

        /// <summary>First node in tree order with that name, expanded or not; Nothing when there is none.</summary>
        public Node FindNodeByName(string name)
        {
            if (name == null) return null;
            if (names == null) { names = new Dictionary<string, Node>(); AddNames(Nodes.List); }
            return names.TryGetValue(name, out var n) ? n : null;
        }

        /// <summary>Adds the names of the nodes and their descendants to the name index; false when a name was there already.</summary>
        bool AddNames(List<Node> nodes)
        {
            bool unique = true;
            foreach (var n in nodes)
            {
                if (n.Name != null) { if (names.ContainsKey(n.Name)) unique = false; else names.Add(n.Name, n); }
                if (n.HasNodes) unique &= AddNames(n.Nodes.List);
            }
            return unique;
        }

        /// <summary>The node on the row at a client point, or Nothing.</summary>
        public Node GetNodeAt(Point p)
        {
            EnsureRows();
            int y = p.Y - HeaderH + (vOn ? vbar.Value : 0), lo = 0, hi = rows.Count - 1;
            if (p.Y < HeaderH) return null;
            while (lo <= hi)
            {
                int mid = (lo + hi) / 2;
                var n = rows[mid];
                if (y < n.top) hi = mid - 1; else if (y >= n.top + n.height) lo = mid + 1; else return n;
            }
            return null;
        }

        void ISupportInitialize.BeginInit() => BeginUpdate();
        void ISupportInitialize.EndInit() => EndUpdate();

        // ---- selection ----

        internal void SelectNode(Node n, bool add)
        {
            if (!add) foreach (var o in new List<Node>(SelectedNodes)) if (o != n) DeselectNode(o);
            if (n == null || n.Tree != this) return;
            if (!n.selected) SelectedNodes.AddQuiet(n);
            focus = anchor = n;
            Invalidate();
            AfterNodeSelect?.Invoke(this, new AdvTreeNodeEventArgs(n));
        }

        internal void DeselectNode(Node n)
        {
            if (!SelectedNodes.RemoveQuiet(n)) return;
            Invalidate();
            AfterNodeDeselect?.Invoke(this, new AdvTreeNodeEventArgs(n));
        }

        void SelectRange(Node n)
        {
            int a = rows.IndexOf(anchor), b = rows.IndexOf(n);
            if (a < 0) a = b;
            int lo = Math.Min(a, b), hi = Math.Max(a, b);
            foreach (var o in new List<Node>(SelectedNodes)) { int i = rows.IndexOf(o); if (i < lo || i > hi) DeselectNode(o); }
            for (int i = lo; i <= hi; i++) if (!rows[i].selected) SelectedNodes.AddQuiet(rows[i]);
            var keep = anchor;
            SelectNode(n, true);
            anchor = keep;
        }

        /// <summary>A node joined the tree: its names go into the index unless one is a duplicate (then the index is rebuilt when needed).</summary>
        internal void Added(Node n)
        {
            if (names != null && !AddNames(new List<Node> { n })) names = null;
            Changed();
        }

        /// <summary>After nodes left the tree, were sorted or renamed: drops gone nodes from the selection and the hover state.</summary>
        internal void Restructured()
        {
            names = null;
            foreach (var n in new List<Node>(SelectedNodes)) if (n.Tree != this) SelectedNodes.RemoveQuiet(n);
            if (hot != null && hot.Tree != this) hot = null;
            Changed();
        }

        internal void RaiseAfterExpand(Node n) => AfterExpand?.Invoke(this, new AdvTreeNodeEventArgs(n));

        // ---- layout ----

        internal void Changed()
        {
            dirty = true;
            if (updates == 0) Invalidate();
        }

        int HeaderH => columnsVisible && Columns.Count > 0 ? Font.Height + 6 : 0;
        int ExpW => expandWidth + 2;
        int ViewW => ClientSize.Width - (vOn ? vbar.Width : 0);
        int ViewH => ClientSize.Height - HeaderH - (hOn ? hbar.Height : 0);
        int SX => hOn ? hbar.Value : 0;
        int SY => vOn ? vbar.Value : 0;

        int ColLeft(int c) { int x = 0; for (int i = 0; i < c; i++) x += Columns[i].Width.Absolute; return x; }

        /// <summary>Rebuilds the list of displayed rows with their tops and heights, the content size and the scroll bars.</summary>
        void EnsureRows()
        {
            if (!dirty) return;
            dirty = false;
            rows.Clear();
            int y = 0, w = 0, lh = Font.Height;
            void Add(NodeCollection nodes, int level)
            {
                foreach (var n in nodes.List)
                {
                    if (!n.Visible) continue;
                    int lines = 1;
                    foreach (var c in n.Cells) lines = Math.Max(lines, Markup.Lines(c.Text));
                    n.level = level;
                    n.top = y;
                    n.height = Math.Max(lines * lh, n.Image?.Height ?? 0);
                    if (n.HostedControl != null) n.height = Math.Max(n.height, n.HostedControl.Height + 2);
                    n.height += nodeSpacing;
                    y += n.height;
                    rows.Add(n);
                    if (n.width < 0) n.width = Measure(n);
                    w = Math.Max(w, level * Indent + ExpW + n.width);
                    if (n.Expanded && n.HasNodes) Add(n.Nodes, level + 1);
                }
            }
            Add(Nodes, 0);
            contentH = y;
            contentW = Columns.Count > 0 ? ColLeft(Columns.Count) : w + 4;
            UpdateBars();
            PlaceHosted();
        }

        int Measure(Node n)
        {
            int w = n.Image != null ? n.Image.Width + 3 : 0;
            for (int i = 0; i < (Columns.Count > 0 ? 1 : n.Cells.Count); i++)   // with columns only cell 0 is free-sized
            {
                var c = n.Cells[i];
                w += (c.Images.Image?.Width + 3 ?? 0) + Markup.Render(null, c.Text, CellFont(n, c), Color.Empty, 0, 0, 0) + 8;
            }
            return w;
        }

        void UpdateBars()
        {
            int cw = ClientSize.Width, ch = ClientSize.Height - HeaderH;
            vOn = contentH > ch;
            hOn = contentW > cw - (vOn ? vbar.Width : 0);
            if (hOn && !vOn) vOn = contentH > ch - hbar.Height;
            vbar.SetBounds(cw - vbar.Width, HeaderH, vbar.Width, Math.Max(0, ch - (hOn ? hbar.Height : 0)));
            hbar.SetBounds(0, ClientSize.Height - hbar.Height, Math.Max(0, cw - (vOn ? vbar.Width : 0)), hbar.Height);
            SetBar(vbar, vOn, contentH, ViewH, Font.Height);
            SetBar(hbar, hOn, contentW, ViewW, 16);
        }

        static void SetBar(ScrollBar b, bool on, int content, int view, int step)
        {
            if (on)
            {
                b.Maximum = content - 1;
                b.LargeChange = Math.Max(1, view);
                b.SmallChange = step;
                b.Value = Math.Max(0, Math.Min(b.Value, content - b.LargeChange));
            }
            else b.Value = 0;
            b.Visible = on;
        }

        void ScrollBy(int dy) { if (vOn) vbar.Value = Math.Max(0, Math.Min(vbar.Value + dy, contentH - vbar.LargeChange)); }

        internal void ScrollTo(Node n)
        {
            EnsureRows();
            if (!vOn || !rows.Contains(n)) return;
            if (n.top < SY) ScrollBy(n.top - SY);
            else if (n.top + n.height > SY + ViewH) ScrollBy(n.top + n.height - SY - ViewH);
        }

        /// <summary>Left edge of cell 0's text (after indentation, expander and image), in client coordinates.</summary>
        int TextX(Node n) => n.level * Indent + ExpW + (n.Image != null ? n.Image.Width + 3 : 0) - SX;

        int RowY(Node n) => n.top - SY + HeaderH;

        /// <summary>Shows each hosted control on its node's row and hides the ones whose node is not displayed.</summary>
        void PlaceHosted()
        {
            var now = new List<Control>();
            foreach (var n in rows)
            {
                var c = n.HostedControl;
                if (c == null) continue;
                if (c.Parent != this) Controls.Add(c);
                c.Location = new Point(TextX(n), RowY(n) + 1);
                c.Visible = true;
                c.BringToFront();
                now.Add(c);
            }
            foreach (var c in hosted) if (!now.Contains(c)) c.Visible = false;
            hosted.Clear();
            hosted.AddRange(now);
        }

        protected override void OnResize(EventArgs e) { base.OnResize(e); dirty = true; EnsureRows(); }

        protected override void OnFontChanged(EventArgs e)
        {
            void Reset(NodeCollection nodes) { foreach (var n in nodes.List) { n.width = -1; if (n.HasNodes) Reset(n.Nodes); } }
            Reset(Nodes);
            Changed();
            base.OnFontChanged(e);
        }

        // ---- drawing ----

        ElementStyle CellStyle(Node n, Cell c) => (n.selected ? c.StyleSelected : null) ?? c.StyleNormal;

        Font CellFont(Node n, Cell c) => CellStyle(n, c)?.Font ?? n.Style?.Font ?? nodeStyle?.Font ?? Font;

        static Color Pick(params Color[] colors) { foreach (var c in colors) if (!c.IsEmpty) return c; return Color.Empty; }

        protected override void OnPaint(PaintEventArgs e)
        {
            EnsureRows();
            var g = e.Graphics;
            int hh = HeaderH, sx = SX, right = Math.Max(contentW - sx, ViewW);
            var body = new Rectangle(0, hh, ViewW, ViewH);
            g.SetClip(body);
            for (int i = Math.Max(0, IndexAt(SY)); i < rows.Count; i++)
            {
                var n = rows[i];
                int y = RowY(n);
                if (y > body.Bottom) break;
                DrawRow(g, n, y, right);
            }
            if (gridColumnLines && Columns.Count > 0)
                using (var pen = new Pen(gridLinesColor))
                    for (int c = 1; c <= Columns.Count; c++) g.DrawLine(pen, ColLeft(c) - sx - 1, hh, ColLeft(c) - sx - 1, body.Bottom);
            g.ResetClip();
            if (hh > 0)
            {
                g.FillRectangle(SystemBrushes.Control, 0, 0, ViewW, hh);
                for (int c = 0; c < Columns.Count; c++)
                {
                    var r = new Rectangle(ColLeft(c) - sx, 0, Columns[c].Width.Absolute, hh);
                    g.DrawRectangle(SystemPens.ControlDark, r.X, r.Y, r.Width - 1, r.Height - 1);
                    TextRenderer.DrawText(g, Columns[c].Text, Font, Rectangle.Inflate(r, -4, 0), ForeColor,
                        TextFormatFlags.VerticalCenter | TextFormatFlags.SingleLine | TextFormatFlags.EndEllipsis | TextFormatFlags.NoPrefix);
                }
            }
            base.OnPaint(e);
        }

        int IndexAt(int y)
        {
            int lo = 0, hi = rows.Count - 1;
            while (lo < hi) { int mid = (lo + hi + 1) / 2; if (rows[mid].top <= y) lo = mid; else hi = mid - 1; }
            return lo;
        }

        void DrawRow(Graphics g, Node n, int y, int right)
        {
            int sx = SX, h = n.height - nodeSpacing, lh = Font.Height;
            var row = new Rectangle(-sx, y, right + sx, n.height);
            var st = n.Style;
            if (st != null)
            {
                if (!st.BackColor.IsEmpty) using (var b = new SolidBrush(st.BackColor)) g.FillRectangle(b, row);
                if (st.BackgroundImage != null) g.DrawImage(st.BackgroundImage, row);
                if (st.Border != eStyleBorderType.None && !st.BorderColor.IsEmpty)
                    using (var p = new Pen(st.BorderColor)) g.DrawRectangle(p, row.X, row.Y, row.Width - 1, row.Height - 1);
            }
            int ex = n.level * Indent - sx, tx = TextX(n);
            if (n.selected || (HotTracking && n == hot))
            {
                var r = fullRowSelect || SelectionBoxStyle == eSelectionStyle.HighlightCells ? row : new Rectangle(tx - 2, y, n.width + 2, n.height);
                using (var b = new SolidBrush(n.selected ? SelColor : HotColor)) g.FillRectangle(b, r);
            }
            if (n.HasNodes && expandWidth >= 7)
            {
                int bx = ex + (ExpW - 9) / 2, by = y + (Math.Min(h, lh) - 9) / 2 + 1;
                g.FillRectangle(SystemBrushes.Window, bx, by, 8, 8);
                g.DrawRectangle(SystemPens.ControlDark, bx, by, 8, 8);
                g.DrawLine(SystemPens.ControlText, bx + 2, by + 4, bx + 6, by + 4);
                if (!n.Expanded) g.DrawLine(SystemPens.ControlText, bx + 4, by + 2, bx + 4, by + 6);
            }
            if (n.Image != null) g.DrawImage(n.Image, tx - n.Image.Width - 3, y + (h - n.Image.Height) / 2, n.Image.Width, n.Image.Height);
            if (n.HostedControl != null) return;
            int x = tx;
            for (int c = 0; c < n.Cells.Count; c++)
            {
                var cell = n.Cells[c];
                var font = CellFont(n, cell);
                int w = Markup.Render(null, cell.Text, font, Color.Empty, 0, 0, 0), cx = x, cw = w;
                if (Columns.Count > 0)
                {
                    if (c >= Columns.Count) break;
                    cx = c == 0 ? tx : ColLeft(c) - sx + 2;
                    cw = ColLeft(n.Cells.Count == 1 ? Columns.Count : c + 1) - sx - 2 - cx;   // a node of one cell spans the columns
                }
                var cs = CellStyle(n, cell);
                var color = Pick(cs?.TextColor ?? Color.Empty, st?.TextColor ?? Color.Empty, nodeStyle?.TextColor ?? Color.Empty, ForeColor);
                var clip = g.Clip;
                g.IntersectClip(new Rectangle(cx, y, Math.Max(0, cw), n.height));
                var img = cell.Images.Image;
                if (img != null) { g.DrawImage(img, cx, y + (h - img.Height) / 2, img.Width, img.Height); cx += img.Width + 3; cw -= img.Width + 3; }
                int ty = y + (h - Markup.Lines(cell.Text) * lh) / 2;
                var align = cs?.TextAlignment ?? eStyleTextAlignment.Near;
                if (align == eStyleTextAlignment.Far) cx += cw - w; else if (align == eStyleTextAlignment.Center) cx += (cw - w) / 2;
                Markup.Render(g, cell.Text, font, color, cx, ty, lh);
                g.Clip = clip;
                x = cx + w + 8;
            }
        }

        // ---- mouse and keyboard ----

        bool OnExpander(Node n, int x)
        {
            int ex = n.level * Indent - SX;
            return n.HasNodes && expandWidth >= 7 && x >= ex && x < ex + ExpW;
        }

        int ColEdge(int x)
        {
            for (int c = 0; c < Columns.Count; c++) if (Math.Abs(ColLeft(c + 1) - SX - x) <= 3) return c;
            return -1;
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            Focus();
            EnsureRows();
            pending = null;
            downAt = e.Location;
            if (e.Y < HeaderH) resizeCol = e.Button == MouseButtons.Left ? ColEdge(e.X) : -1;
            else if (GetNodeAt(e.Location) is Node n)
            {
                bool left = e.Button == MouseButtons.Left;
                if (left && OnExpander(n, e.X)) n.Expanded = !n.Expanded;
                else if (left && MultiSelect && (ModifierKeys & Keys.Control) != 0) { if (n.selected) DeselectNode(n); else SelectNode(n, true); }
                else if (left && MultiSelect && (ModifierKeys & Keys.Shift) != 0 && anchor != null) SelectRange(n);
                else if (n.selected && SelectedNodes.Count > 1) pending = n;   // keeps the group for a drag; mouse up selects n alone
                else if (!n.selected) SelectNode(n, false);
            }
            base.OnMouseDown(e);
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            resizeCol = -1;
            if (pending != null && Math.Abs(e.X - downAt.X) <= SystemInformation.DragSize.Width && Math.Abs(e.Y - downAt.Y) <= SystemInformation.DragSize.Height)
                SelectNode(pending, false);
            pending = null;
            if (e.Button == MouseButtons.Right && GetNodeAt(e.Location)?.ContextMenu is ButtonItem menu) menu.Popup(MousePosition);
            base.OnMouseUp(e);
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            if (resizeCol >= 0 && e.Button == MouseButtons.Left)
                Columns[resizeCol].Width.Absolute = Math.Max(8, e.X + SX - ColLeft(resizeCol));
            else if (e.Y < HeaderH && ColEdge(e.X) >= 0) Cursor = Cursors.VSplit;
            else if (Cursor == Cursors.VSplit) ResetCursor();
            var n = e.Y >= HeaderH ? GetNodeAt(e.Location) : null;
            if (n != hot)
            {
                var old = hot;
                hot = n;
                if (old != null) NodeMouseLeave?.Invoke(this, new TreeNodeMouseEventArgs(old));
                if (n != null) NodeMouseEnter?.Invoke(this, new TreeNodeMouseEventArgs(n));
                if (HotTracking) Invalidate();
            }
            if (n != null) NodeMouseMove?.Invoke(this, new TreeNodeMouseEventArgs(n));
            base.OnMouseMove(e);
        }

        protected override void OnMouseLeave(EventArgs e)
        {
            if (hot != null) { var old = hot; hot = null; NodeMouseLeave?.Invoke(this, new TreeNodeMouseEventArgs(old)); Invalidate(); }
            base.OnMouseLeave(e);
        }

        protected override void OnMouseDoubleClick(MouseEventArgs e)
        {
            if (DoubleClickTogglesNode && GetNodeAt(e.Location) is Node n && n.HasNodes && !OnExpander(n, e.X)) n.Expanded = !n.Expanded;
            base.OnMouseDoubleClick(e);
        }

        protected override void OnMouseWheel(MouseEventArgs e)
        {
            ScrollBy(-e.Delta / 120 * 3 * Font.Height);
            base.OnMouseWheel(e);
        }

        protected override bool IsInputKey(Keys keyData)
        {
            switch (keyData & Keys.KeyCode)
            {
                case Keys.Up: case Keys.Down: case Keys.Left: case Keys.Right: case Keys.Home: case Keys.End: case Keys.PageUp: case Keys.PageDown: return true;
            }
            return base.IsInputKey(keyData);
        }

        protected override void OnKeyDown(KeyEventArgs e)
        {
            EnsureRows();
            var n = SelectedNode;
            int i = n == null ? -1 : rows.IndexOf(n), t = i, page = Math.Max(1, ViewH / Math.Max(1, Font.Height + nodeSpacing));
            switch (e.KeyCode)
            {
                case Keys.Up: t = i - 1; break;
                case Keys.Down: t = i + 1; break;
                case Keys.PageUp: t = i - page; break;
                case Keys.PageDown: t = i + page; break;
                case Keys.Home: t = 0; break;
                case Keys.End: t = rows.Count - 1; break;
                case Keys.Left: if (n != null && n.Expanded && n.HasNodes) n.Expanded = false; else if (n?.Parent != null) SelectedNode = n.Parent; break;
                case Keys.Right: if (n != null && n.HasNodes) n.Expanded = true; break;
                case Keys.F2: if (n != null && CellEdit && n.Cells[0].Editable) n.BeginEdit(); break;
            }
            t = Math.Max(0, Math.Min(t, rows.Count - 1));
            if (t != i && rows.Count > 0) SelectedNode = rows[t];
            base.OnKeyDown(e);
        }

        // ---- editing ----

        class EditBox : TextBox
        {
            protected override bool IsInputKey(Keys keyData) => (keyData & Keys.KeyCode) == Keys.Enter || (keyData & Keys.KeyCode) == Keys.Escape || base.IsInputKey(keyData);
        }

        /// <summary>Opens a text box over the cell; Enter or leaving it raises AfterCellEdit, Escape drops the edit.</summary>
        internal void BeginEdit(Cell cell)
        {
            EndEdit(false);
            var n = cell.Parent;
            n.EnsureVisible();
            EnsureRows();
            if (!rows.Contains(n)) return;
            int c = n.Cells.IndexOf(cell), x = c == 0 || Columns.Count == 0 ? TextX(n) : ColLeft(c) - SX;
            int right = Columns.Count > c ? ColLeft(c + 1) - SX : ViewW;
            editCell = cell;
            editor = new EditBox { Text = cell.Text, BorderStyle = BorderStyle.FixedSingle, Font = CellFont(n, cell) };
            editor.SetBounds(x, RowY(n), Math.Max(40, right - x), n.height);
            editor.KeyDown += (s, e) =>
            {
                if (e.KeyCode != Keys.Enter && e.KeyCode != Keys.Escape) return;
                e.Handled = e.SuppressKeyPress = true;
                EndEdit(e.KeyCode == Keys.Enter);
            };
            editor.LostFocus += (s, e) => EndEdit(true);
            Controls.Add(editor);
            editor.BringToFront();
            editor.Focus();
            editor.SelectAll();
        }

        void EndEdit(bool commit)
        {
            var ed = editor;
            var cell = editCell;
            if (ed == null) return;
            bool hadFocus = ed.ContainsFocus;
            editor = null;
            editCell = null;
            Controls.Remove(ed);
            if (IsHandleCreated) BeginInvoke((Action)ed.Dispose); else ed.Dispose();
            if (hadFocus) Focus();
            if (!commit) return;
            var e = new CellEditEventArgs(cell, ed.Text);
            AfterCellEdit?.Invoke(this, e);
            if (!e.Cancel) cell.Text = e.NewText;
        }
    }
}
