// Stand-in for DevComponents AdvTree: nodes, cells, columns and their collections, written from RenleLor's callers.
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Drawing;
using System.Windows.Forms;
using DevComponents.DotNetBar;

namespace DevComponents.AdvTree
{
    public enum eCellEditorType { Default }
    public enum eSelectionStyle { NodeMarker, HighlightCells }

    public class Node
    {
        internal NodeCollection owner;
        internal bool selected;
        internal int top, height, level, width = -1;   // layout, kept by the tree
        NodeCollection nodes;
        bool expanded, visible = true;
        string name;
        Image image;
        ElementStyle style;
        Control hosted;

        public Node() { Cells = new CellCollection(this) { new Cell() }; }

        public CellCollection Cells { get; }
        public NodeCollection Nodes => nodes ?? (nodes = new NodeCollection(null, this, false));
        internal bool HasNodes => nodes != null && nodes.Count > 0;
        public string Text { get => Cells[0].Text; set => Cells[0].Text = value; }
        public string Name { get => name; set { name = value; Tree?.Restructured(); } }
        object tag;
        public object Tag { get => tag ?? TagString; set => tag = value; }   // RenleLor reads what it wrote to TagString through Tag
        public string TagString { get; set; } = "";
        public bool DragDropEnabled { get; set; } = true;
        public ButtonItem ContextMenu { get; set; }
        public Image Image { get => image; set { image = value; Changed(); } }
        public ElementStyle Style { get => style; set { style = value; Changed(); } }
        public bool Visible { get => visible; set { visible = value; Changed(); } }
        public Control HostedControl
        {
            get => hosted;
            set { if (hosted != null && hosted != value) hosted.Visible = false; hosted = value; Changed(); }
        }
        public Node Parent => owner?.Owner;
        internal AdvTree Tree => owner?.Tree;
        public int Index => owner?.IndexOf(this) ?? -1;
        public int Level => Parent == null ? 0 : Parent.Level + 1;
        public bool IsSelected => selected;

        public bool Expanded
        {
            get => expanded;
            set
            {
                if (expanded == value) return;
                expanded = value;
                var t = Tree;
                t?.Changed();
                if (value) t?.RaiseAfterExpand(this);
            }
        }

        public void Expand() => Expanded = true;

        public void EnsureVisible()
        {
            for (var p = Parent; p != null; p = p.Parent) p.Expanded = true;
            Tree?.ScrollTo(this);
        }

        public void BeginEdit() => Tree?.BeginEdit(Cells[0]);

        internal void Changed() { width = -1; Tree?.Changed(); }
    }

    public class Cell
    {
        string text = "";

        public Cell() { Images = new CellImages(this); }

        public string Name { get; set; }
        public string Text { get => text; set { text = value ?? ""; Parent?.Changed(); } }
        public bool Editable { get; set; } = true;
        public eCellEditorType EditorType { get; set; }
        public ElementStyle StyleNormal { get; set; }
        public ElementStyle StyleSelected { get; set; }
        public ElementStyle StyleMouseOver { get; set; }
        public CellImages Images { get; }
        public Node Parent { get; internal set; }
    }

    public class CellImages
    {
        readonly Cell cell;
        Image image;
        internal CellImages(Cell cell) { this.cell = cell; }
        public Image Image { get => image; set { image = value; cell.Parent?.Changed(); } }
    }

    public class ColumnHeader
    {
        internal AdvTree tree;
        string text;

        public ColumnHeader() { Width = new ColumnWidth(this); }

        public string Name { get; set; }
        public string Text { get => text; set { text = value; tree?.Changed(); } }
        public ColumnWidth Width { get; }
    }

    public class ColumnWidth
    {
        readonly ColumnHeader column;
        int absolute = 100;
        internal ColumnWidth(ColumnHeader column) { this.column = column; }
        public int Absolute { get => absolute; set { absolute = Math.Max(0, value); column.tree?.Changed(); } }
    }

    public class NodeConnector
    {
        public Color LineColor { get; set; } = SystemColors.ControlText;
    }

    /// <summary>Child nodes of a tree or node; the tree's SelectedNodes is one too, where Add/Remove select and deselect.</summary>
    public class NodeCollection : Collection<Node>
    {
        readonly AdvTree tree;
        readonly bool selection;

        internal NodeCollection(AdvTree tree, Node owner, bool selection) { this.tree = tree; Owner = owner; this.selection = selection; }

        internal Node Owner { get; }
        internal AdvTree Tree => tree ?? Owner?.Tree;
        internal List<Node> List => (List<Node>)Items;

        public void AddRange(Node[] nodes) { foreach (var n in nodes) Add(n); }

        public void Sort()
        {
            List.Sort((a, b) => string.Compare(Markup.Plain(a.Text), Markup.Plain(b.Text), StringComparison.CurrentCultureIgnoreCase));
            Tree?.Restructured();
        }

        protected override void InsertItem(int index, Node node)
        {
            if (selection) { tree.SelectNode(node, tree.MultiSelect); return; }
            if (node == null) throw new ArgumentNullException(nameof(node));
            node.owner?.Remove(node);
            base.InsertItem(Math.Min(index, Count), node);
            node.owner = this;
            Tree?.Added(node);
        }

        protected override void RemoveItem(int index)
        {
            if (selection) { tree.DeselectNode(this[index]); return; }
            this[index].owner = null;
            base.RemoveItem(index);
            Tree?.Restructured();
        }

        protected override void ClearItems()
        {
            if (selection) { foreach (var n in new List<Node>(this)) tree.DeselectNode(n); return; }
            foreach (var n in this) n.owner = null;
            base.ClearItems();
            Tree?.Restructured();
        }

        protected override void SetItem(int index, Node node) { RemoveAt(index); Insert(index, node); }

        internal void AddQuiet(Node n) { base.InsertItem(Count, n); n.selected = true; }

        internal bool RemoveQuiet(Node n)
        {
            int i = IndexOf(n);
            if (i < 0) return false;
            base.RemoveItem(i);
            n.selected = false;
            return true;
        }
    }

    public class CellCollection : Collection<Cell>
    {
        readonly Node node;
        internal CellCollection(Node node) { this.node = node; }

        protected override void InsertItem(int index, Cell cell)
        {
            base.InsertItem(index, cell);
            cell.Parent = node;
            node.Changed();
        }
    }

    public class ColumnHeaderCollection : Collection<ColumnHeader>
    {
        readonly AdvTree tree;
        internal ColumnHeaderCollection(AdvTree tree) { this.tree = tree; }

        protected override void InsertItem(int index, ColumnHeader column)
        {
            base.InsertItem(index, column);
            column.tree = tree;
            tree.Changed();
        }

        protected override void RemoveItem(int index)
        {
            this[index].tree = null;
            base.RemoveItem(index);
            tree.Changed();
        }
    }

    public class AdvTreeNodeEventArgs : EventArgs
    {
        internal AdvTreeNodeEventArgs(Node node) { Node = node; }
        public Node Node { get; }
    }

    public class TreeNodeMouseEventArgs : EventArgs
    {
        internal TreeNodeMouseEventArgs(Node node) { Node = node; }
        public Node Node { get; }
    }

    public class CellEditEventArgs : EventArgs
    {
        internal CellEditEventArgs(Cell cell, string newText) { Cell = cell; NewText = newText; }
        public Cell Cell { get; }
        public string NewText { get; set; }
        public bool Cancel { get; set; }
    }
}
