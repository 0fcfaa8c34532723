// Stand-in for ComponentOne C1FlexGrid: only the members RenleLor uses, a grid that draws itself over WinForms.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Windows.Forms;

namespace C1.Win.C1FlexGrid.Util.BaseControls
{
    public enum BorderStyleEnum { None }
}

namespace C1.Win.C1FlexGrid
{
    using C1.Win.C1FlexGrid.Util.BaseControls;

    // The enums hold the values the callers name. A property whose default is another behaviour
    // (dragging or sorting allowed, a border drawn) starts at a value outside the names.
    public enum AllowDraggingEnum { None }
    public enum AllowSortingEnum { None }
    public enum ClearFlags { All }
    public enum EditFlags { None }
    [Flags] public enum FileFlags { None = 0, AsDisplayed = 1, IncludeFixedCells = 2, OpenXml = 4 }
    public enum FileFormatEnum { TextComma, TextTab, Excel }
    public enum FocusRectEnum { None }
    public enum HighLightEnum { Never = 1 }
    public enum KeyActionEnum { None }
    public enum SelectionModeEnum { ListBox = 1 }
    public enum ShowSortPositionEnum { None }
    public enum TextAlignEnum { LeftCenter, RightCenter, RightTop }
    public enum VisualStyle { System, Office2007Blue }

    public class RowColEventArgs : EventArgs
    {
        internal RowColEventArgs(int row, int col) { Row = row; Col = col; }
        public int Row { get; }
        public int Col { get; }
    }

    public class DragRowColEventArgs : EventArgs { internal DragRowColEventArgs() { } }

    public class SortColEventArgs : EventArgs
    {
        internal SortColEventArgs(int col) { Col = col; }
        public int Col { get; }
    }

    public class CellRange
    {
        internal CellRange(int r1) { this.r1 = r1; }
        public int r1 { get; }
    }

    /// <summary>Unset values come from the parent style, at the root from the grid.</summary>
    public class CellStyle
    {
        internal CellStyle(C1FlexGrid owner, CellStyle parent) { this.owner = owner; this.parent = parent; }
        readonly C1FlexGrid owner;
        readonly CellStyle parent;
        internal Color? back, fore;
        internal Font font;
        internal bool? wrap;

        public Color BackColor { get => back ?? parent?.BackColor ?? owner.BackColor; set { back = value; owner.Invalidate(); } }
        public Color ForeColor { get => fore ?? parent?.ForeColor ?? owner.ForeColor; set { fore = value; owner.Invalidate(); } }
        public Font Font { get => font ?? parent?.Font ?? owner.Font; set { font = value; owner.Invalidate(); } }
        public bool WordWrap { get => wrap ?? parent?.WordWrap ?? false; set { wrap = value; owner.Invalidate(); } }
    }

    public class CellStyleCollection
    {
        readonly C1FlexGrid owner;
        readonly Dictionary<string, CellStyle> named = new Dictionary<string, CellStyle>(StringComparer.OrdinalIgnoreCase);
        internal readonly CellStyle Fixed;

        internal CellStyleCollection(C1FlexGrid owner)
        {
            this.owner = owner;
            named["Normal"] = Normal = new CellStyle(owner, null);
            named["Alternate"] = Alternate = new CellStyle(owner, Normal);
            named["EmptyArea"] = EmptyArea = new CellStyle(owner, Normal);
            named["Fixed"] = Fixed = new CellStyle(owner, Normal) { back = SystemColors.Control, fore = SystemColors.ControlText };
        }

        public CellStyle Normal { get; }
        public CellStyle Alternate { get; }
        public CellStyle EmptyArea { get; }

        /// <summary>Returns the style of that name, made on first use (so "Normal" gives the built-in one).</summary>
        public CellStyle Add(string name)
        {
            if (!named.TryGetValue(name, out var s)) named[name] = s = new CellStyle(owner, Normal);
            return s;
        }
    }

    internal sealed class Cell
    {
        public object Data, UserData;
        public CellStyle Style;
        public Image Image;
    }

    public class Row
    {
        internal Row(C1FlexGrid g) { this.g = g; }
        readonly C1FlexGrid g;
        internal List<Cell> cells;
        int height = -1;
        bool visible = true;
        internal bool selected;

        public int Height { get => height < 0 ? g.Rows.DefaultSize : height; set { height = value; g.LayoutChanged(); } }
        public bool Visible { get => visible; set { visible = value; g.LayoutChanged(); } }
        public bool Selected { get => selected; set { selected = value; g.Invalidate(); } }
        internal object Data(int c) => cells != null && c < cells.Count ? cells[c]?.Data : null;
    }

    public class Column
    {
        internal Column(C1FlexGrid g) { this.g = g; }
        readonly C1FlexGrid g;
        int width = -1;
        bool visible = true;

        public string Name { get; set; }
        public Type DataType { get; set; }
        public TextAlignEnum TextAlign { get; set; }
        public int Width { get => width < 0 ? g.defaultColWidth : width; set { width = value; g.LayoutChanged(); } }
        public bool Visible { get => visible; set { visible = value; g.LayoutChanged(); } }
        public void Move(int index) => g.MoveColumn(g.Cols.list.IndexOf(this), index);
    }

    public class ColumnCollection
    {
        internal ColumnCollection(C1FlexGrid g) { this.g = g; }
        readonly C1FlexGrid g;
        internal readonly List<Column> list = new List<Column>();
        int fixedCount;

        public int Count
        {
            get => list.Count;
            set
            {
                if (list.Count > value) list.RemoveRange(value, list.Count - value);
                while (list.Count < value) list.Add(new Column(g));
                foreach (var r in g.Rows.list)
                    if (r.cells != null && r.cells.Count > value) r.cells.RemoveRange(value, r.cells.Count - value);
                g.LayoutChanged();
            }
        }
        public int Fixed { get => fixedCount; set { fixedCount = value; g.LayoutChanged(); } }
        public int MinSize { get; set; }
        public int MaxSize { get; set; }
        public Column this[int index] => list[index];
        public Column this[string name] => list.FirstOrDefault(c => c.Name == name);

        public void Remove(int index)
        {
            list.RemoveAt(index);
            foreach (var r in g.Rows.list)
                if (r.cells != null && r.cells.Count > index) r.cells.RemoveAt(index);
            g.LayoutChanged();
        }
        public void Remove(string name) => Remove(list.IndexOf(this[name]));
    }

    public class RowCollection
    {
        internal RowCollection(C1FlexGrid g) { this.g = g; }
        readonly C1FlexGrid g;
        internal readonly List<Row> list = new List<Row>();
        int fixedCount, defaultSize = 17;

        public int Count
        {
            get => list.Count;
            set
            {
                if (list.Count > value) list.RemoveRange(value, list.Count - value);
                while (list.Count < value) list.Add(new Row(g));
                g.LayoutChanged();
            }
        }
        public int Fixed { get => fixedCount; set { fixedCount = value; g.LayoutChanged(); } }
        public int DefaultSize { get => defaultSize; set { defaultSize = value; g.LayoutChanged(); } }
        public int MinSize { get; set; }
        public int MaxSize { get; set; }
        public Row this[int index] => list[index];
        public List<Row> Selected => list.Where(r => r.selected).ToList();
        public void Remove(int index) { list.RemoveAt(index); g.LayoutChanged(); }
    }

    public partial class C1FlexGrid : Control, ISupportInitialize
    {
        readonly VScrollBar vs = new VScrollBar { Visible = false };
        readonly HScrollBar hs = new HScrollBar { Visible = false };
        TextBox editor;
        internal int defaultColWidth = 100;
        int row = -1, col = -1, rowSel = -1, anchor = -1, topRow, scrollX, updating, editRow, editCol;
        int sortCol = -1, resizeCol = -1, resizeX, resizeW, downCol = -1, downX;
        bool sortAsc, dragging;
        VisualStyle visualStyle;
        string columnInfo;

        public C1FlexGrid()
        {
            SetStyle(ControlStyles.AllPaintingInWmPaint | ControlStyles.OptimizedDoubleBuffer | ControlStyles.UserPaint
                | ControlStyles.ResizeRedraw | ControlStyles.Selectable, true);
            Rows = new RowCollection(this);
            Cols = new ColumnCollection(this);
            Styles = new CellStyleCollection(this);
            Rows.Count = 50; Rows.Fixed = 1;
            Cols.Count = 10; Cols.Fixed = 1;
            vs.ValueChanged += (s, e) => { if (topRow != vs.Value) { EndEdit(true); topRow = vs.Value; Invalidate(); } };
            hs.ValueChanged += (s, e) => { if (scrollX != hs.Value) { EndEdit(true); scrollX = hs.Value; Invalidate(); } };
            Controls.Add(vs);
            Controls.Add(hs);
        }

        public RowCollection Rows { get; }
        public ColumnCollection Cols { get; }
        public CellStyleCollection Styles { get; }
        public int Row => row;
        public int Col => col;
        public CellRange Selection => new CellRange(Math.Min(row, rowSel));
        public int MouseRow => RowAt(PointToClient(MousePosition).Y);

        public AllowDraggingEnum AllowDragging { get; set; } = (AllowDraggingEnum)1;
        public AllowSortingEnum AllowSorting { get; set; } = (AllowSortingEnum)1;
        public bool AllowEditing { get; set; } = true;
        public bool AutoResize { get; set; }
        public BorderStyleEnum BorderStyle { get; set; } = (BorderStyleEnum)1;
        public EditFlags EditOptions { get; set; }
        public FocusRectEnum FocusRect { get; set; }
        public HighLightEnum HighLight { get; set; }
        public KeyActionEnum KeyActionEnter { get; set; }
        public SelectionModeEnum SelectionMode { get; set; }
        public ShowSortPositionEnum ShowSortPosition { get; set; }
        public string StyleInfo { get; set; }

        /// <summary>Gives the alternate rows a light tint in the blue style.</summary>
        public VisualStyle VisualStyle
        {
            get => visualStyle;
            set { visualStyle = value; Styles.Alternate.back = value == VisualStyle.Office2007Blue ? Color.FromArgb(235, 241, 250) : (Color?)null; Invalidate(); }
        }

        /// <summary>"count,fixed,?,?,?,width,Columns:..." as the designer writes it: column count, fixed columns and default width are taken.</summary>
        public string ColumnInfo
        {
            get => columnInfo;
            set
            {
                columnInfo = value;
                var p = (value ?? "").Split(',');
                if (p.Length > 5 && int.TryParse(p[0], out int n) && int.TryParse(p[1], out int f) && int.TryParse(p[5], out int w))
                { Cols.Count = n; Cols.Fixed = f; defaultColWidth = w; }
            }
        }

        public int TopRow
        {
            get => topRow;
            set { topRow = value; UpdateScrollBars(); }
        }

        public object this[int row, int col] { get => GetData(row, col); set => SetData(row, col, value); }

        public void BeginInit() { }
        public void EndInit() { }
        public void BeginUpdate() => updating++;
        public void EndUpdate() { if (updating > 0) updating--; LayoutChanged(); }

        internal void LayoutChanged()
        {
            if (row >= Rows.Count) row = rowSel = anchor = Rows.Count - 1;
            if (col >= Cols.Count) col = Cols.Count - 1;
            if (updating == 0 && IsHandleCreated) UpdateScrollBars();
        }

        // ---- cell data ----

        void Check(int r, int c)
        {
            if (r < 0 || r >= Rows.Count) throw new ArgumentOutOfRangeException(nameof(row), r, "Row index out of range.");
            if (c < 0 || c >= Cols.Count) throw new ArgumentOutOfRangeException(nameof(col), c, "Column index out of range.");
        }

        Cell Peek(int r, int c) { Check(r, c); return CellOf(Rows.list[r], c); }
        static Cell CellOf(Row row, int c) => row.cells != null && c < row.cells.Count ? row.cells[c] : null;

        static Cell Ensure(Row row, int c)
        {
            if (row.cells == null) row.cells = new List<Cell>();
            while (row.cells.Count <= c) row.cells.Add(null);
            return row.cells[c] ?? (row.cells[c] = new Cell());
        }

        Cell Ensure(int r, int c) { Check(r, c); return Ensure(Rows.list[r], c); }

        public object GetData(int row, int col) => Peek(row, col)?.Data;
        public void SetData(int row, int col, object value) => SetData(row, col, value, true);

        /// <summary>With coerce, the value is converted to the column's DataType where it can be.</summary>
        public void SetData(int row, int col, object value, bool coerce)
        {
            var cell = Ensure(row, col);
            cell.Data = coerce ? Coerce(value, Cols[col].DataType) : value;
            if (updating == 0) Invalidate();
        }

        static object Coerce(object v, Type t)
        {
            if (t == null || v == null || t.IsInstanceOfType(v)) return v;
            if (v is string s && s.Length == 0) return null;
            try { return Convert.ChangeType(v, t, CultureInfo.CurrentCulture); }
            catch (Exception) { return v; }
        }

        public object GetUserData(int row, int col) => Peek(row, col)?.UserData;
        public void SetUserData(int row, int col, object data) => Ensure(row, col).UserData = data;
        public Image GetCellImage(int row, int col) => Peek(row, col)?.Image;
        public void SetCellImage(int row, int col, Image image) { Ensure(row, col).Image = image; if (updating == 0) Invalidate(); }
        public void SetCellStyle(int row, int col, CellStyle style) { Ensure(row, col).Style = style; if (updating == 0) Invalidate(); }

        /// <summary>The style the cell is drawn with: its own values over those of its row (normal, alternate or fixed).</summary>
        public CellStyle GetCellStyleDisplay(int row, int col)
        {
            var cs = Peek(row, col)?.Style;
            var b = BaseStyle(row, col);
            return new CellStyle(this, null) { back = cs?.back ?? b.BackColor, fore = cs?.fore ?? b.ForeColor, font = cs?.font ?? b.Font, wrap = cs?.wrap ?? b.WordWrap };
        }

        CellStyle BaseStyle(int r, int c) =>
            r < Rows.Fixed || c < Cols.Fixed ? Styles.Fixed : (r - Rows.Fixed) % 2 == 1 ? Styles.Alternate : Styles.Normal;

        Font FontOf(int r, int c) => CellOf(Rows.list[r], c)?.Style?.font ?? BaseStyle(r, c).Font;
        bool WrapOf(int r, int c) => CellOf(Rows.list[r], c)?.Style?.wrap ?? BaseStyle(r, c).WordWrap;

        internal string CellText(int r, int c)
        {
            switch (Rows.list[r].Data(c))
            {
                case null: return "";
                case string s: return s;
                case IFormattable f: return f.ToString(null, CultureInfo.CurrentCulture);
                case object o: return o.ToString();
            }
        }

        /// <summary>Appends a row; tab-separated parts fill the columns from the left.</summary>
        public void AddItem(string item)
        {
            var parts = (item ?? "").Split('\t');
            var r = new Row(this);
            Rows.list.Add(r);
            for (int c = 0; c < parts.Length; c++)
                if (parts[c].Length > 0) Ensure(r, c).Data = c < Cols.Count ? Coerce(parts[c], Cols[c].DataType) : parts[c];
            LayoutChanged();
        }

        public void RemoveItem(int row) => Rows.Remove(row);

        public void Clear() => Clear(ClearFlags.All);

        /// <summary>Empties every cell (data, user data, style, image); rows and columns stay.</summary>
        public void Clear(ClearFlags flags)
        {
            EndEdit(false);
            foreach (var r in Rows.list) r.cells = null;
            Invalidate();
        }

        internal void MoveColumn(int from, int to)
        {
            if (from == to) return;
            var c = Cols.list[from];
            Cols.list.RemoveAt(from);
            Cols.list.Insert(to, c);
            foreach (var r in Rows.list)
            {
                if (r.cells == null || r.cells.Count <= Math.Min(from, to)) continue;
                while (r.cells.Count <= Math.Max(from, to)) r.cells.Add(null);
                var x = r.cells[from];
                r.cells.RemoveAt(from);
                r.cells.Insert(to, x);
            }
            LayoutChanged();
        }

        // ---- sizing ----

        public void AutoSizeCols()
        {
            BeginUpdate();
            try {
            for (int c = 0; c < Cols.Count; c++)
            {
                if (!Cols[c].Visible) continue;
                // Only the longer texts can be the widest, so shorter ones are not measured.
                int longest = 0;
                for (int r = 0; r < Rows.Count; r++) longest = Math.Max(longest, CellText(r, c).Length);
                int w = 0;
                for (int r = 0; r < Rows.Count; r++)
                {
                    var t = CellText(r, c);
                    int iw = CellOf(Rows.list[r], c)?.Image?.Width + 2 ?? 0;
                    if (t.Length * 2 < longest && iw == 0) continue;
                    foreach (var line in t.Split('\n'))
                        w = Math.Max(w, iw + TextRenderer.MeasureText(line, FontOf(r, c)).Width);
                }
                w += 8;
                if (Cols.MinSize > 0) w = Math.Max(w, Cols.MinSize);
                if (Cols.MaxSize > 0) w = Math.Min(w, Cols.MaxSize);
                Cols[c].Width = w;
            }
            } finally { EndUpdate(); }   // also when a cell's image was disposed by the caller (it throws then)
        }

        public void AutoSizeRows()
        {
            var lineHeights = new Dictionary<Font, int>();
            BeginUpdate();
            try {
            for (int r = 0; r < Rows.Count; r++)
            {
                int h = 0;
                for (int c = 0; c < Cols.Count; c++)
                {
                    if (!Cols[c].Visible) continue;
                    var font = FontOf(r, c);
                    if (!lineHeights.TryGetValue(font, out int lh)) lineHeights[font] = lh = font.Height;
                    var t = CellText(r, c);
                    int ch = WrapOf(r, c) && t.Length > 0
                        ? TextRenderer.MeasureText(t, font, new Size(Math.Max(1, Cols[c].Width - 6), int.MaxValue), TextFormatFlags.WordBreak).Height
                        : lh * (1 + t.Count(ch0 => ch0 == '\n'));
                    h = Math.Max(h, Math.Max(ch, CellOf(Rows.list[r], c)?.Image?.Height ?? 0));
                }
                h += 4;
                if (Rows.MinSize > 0) h = Math.Max(h, Rows.MinSize);
                if (Rows.MaxSize > 0) h = Math.Min(h, Rows.MaxSize);
                Rows.list[r].Height = h;
            }
            } finally { EndUpdate(); }
        }

        // ---- selection and sorting ----

        public void Select(int row, int col, int rowSel, int colSel, bool show)
        {
            foreach (var r in Rows.list) r.selected = false;
            for (int i = Math.Max(Rows.Fixed, Math.Min(row, rowSel)); i <= Math.Max(row, rowSel) && i < Rows.Count; i++) Rows.list[i].selected = true;
            this.row = row; this.col = col; this.rowSel = anchor = rowSel;
            if (show) EnsureVisible(row, col);
            Invalidate();
            SelChange?.Invoke(this, EventArgs.Empty);
        }

        /// <summary>Moves the cursor; shift extends the row selection from the anchor, ctrl toggles one row.</summary>
        void SetCursor(int r, int c, bool extend, bool toggle)
        {
            if (Rows.Count <= Rows.Fixed) return;
            r = Math.Max(Rows.Fixed, Math.Min(r, Rows.Count - 1));
            c = Math.Max(0, Math.Min(c, Cols.Count - 1));
            if (toggle) { Rows.list[r].selected = !Rows.list[r].selected; anchor = r; }
            else
            {
                if (!extend || anchor < Rows.Fixed) anchor = r;
                foreach (var x in Rows.list) x.selected = false;
                for (int i = Math.Min(anchor, r); i <= Math.Max(anchor, r); i++) Rows.list[i].selected = true;
            }
            row = r; col = c; rowSel = toggle ? r : anchor;
            EnsureVisible(r, c);
            Invalidate();
            SelChange?.Invoke(this, EventArgs.Empty);
        }

        void Sort(int c)
        {
            sortAsc = !(sortCol == c && sortAsc);
            sortCol = c;
            BeforeSort?.Invoke(this, new SortColEventArgs(c));
            int f = Math.Min(Rows.Fixed, Rows.Count);
            var current = row >= 0 && row < Rows.Count ? Rows.list[row] : null;
            var order = Comparer<object>.Create(CompareValues);
            var body = Rows.list.Skip(f);
            var sorted = (sortAsc ? body.OrderBy(x => x.Data(c), order) : body.OrderByDescending(x => x.Data(c), order)).ToList();
            Rows.list.RemoveRange(f, Rows.list.Count - f);
            Rows.list.AddRange(sorted);
            if (current != null) row = rowSel = anchor = Rows.list.IndexOf(current);
            AfterSort?.Invoke(this, new SortColEventArgs(c));
            Invalidate();
        }

        static int CompareValues(object a, object b)
        {
            if (a != null && b != null && a.GetType() == b.GetType() && a is IComparable ca && !(a is string)) return ca.CompareTo(b);
            return string.Compare(Convert.ToString(a, CultureInfo.CurrentCulture), Convert.ToString(b, CultureInfo.CurrentCulture), StringComparison.CurrentCultureIgnoreCase);
        }

        // ---- editing ----

        public void StartEditing()
        {
            if (!AllowEditing || row < Rows.Fixed || col < Cols.Fixed || row >= Rows.Count || col >= Cols.Count) return;
            EnsureVisible(row, col);
            if (editor == null)
            {
                editor = new TextBox { Visible = false, BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle };
                editor.KeyDown += (s, e) =>
                {
                    if (e.KeyCode == Keys.Enter) { EndEdit(true); e.Handled = e.SuppressKeyPress = true; }
                    else if (e.KeyCode == Keys.Escape) { EndEdit(false); e.Handled = e.SuppressKeyPress = true; }
                };
                editor.Leave += (s, e) => EndEdit(true);
                Controls.Add(editor);
            }
            editRow = row; editCol = col;
            editor.Bounds = CellBounds(row, col);
            editor.Font = FontOf(row, col);
            editor.Text = CellText(row, col);
            editor.Visible = true;
            editor.Focus();
            editor.SelectAll();
        }

        void EndEdit(bool commit)
        {
            if (editor == null || !editor.Visible) return;
            editor.Visible = false;
            if (commit && editRow < Rows.Count && editCol < Cols.Count) SetData(editRow, editCol, editor.Text, true);
            Focus();
            if (commit) AfterEdit?.Invoke(this, new RowColEventArgs(editRow, editCol));
        }

        public event EventHandler<RowColEventArgs> AfterEdit;
        public event EventHandler<RowColEventArgs> AfterResizeColumn;
        public event EventHandler<DragRowColEventArgs> AfterDragColumn;
        public event EventHandler<SortColEventArgs> BeforeSort;
        public event EventHandler<SortColEventArgs> AfterSort;
        public event EventHandler SelChange;
    }
}
