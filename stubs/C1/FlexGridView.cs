// Stand-in for ComponentOne C1FlexGrid: drawing, scrolling, mouse and keys of the grid RenleLor uses.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using C1.Win.C1FlexGrid.Util.BaseControls;

namespace C1.Win.C1FlexGrid
{
    public partial class C1FlexGrid
    {
        int ViewWidth => ClientSize.Width - (vs.Visible ? vs.Width : 0);
        int ViewHeight => ClientSize.Height - (hs.Visible ? hs.Height : 0);
        int FixedHeight => Rows.list.Take(Rows.Fixed).Where(r => r.Visible).Sum(r => r.Height);
        int FixedWidth => Cols.list.Take(Cols.Fixed).Where(c => c.Visible).Sum(c => c.Width);

        /// <summary>Fixed rows, then the visible rows from TopRow on.</summary>
        IEnumerable<int> ScreenRows()
        {
            for (int r = 0; r < Math.Min(Rows.Fixed, Rows.Count); r++)
                if (Rows.list[r].Visible) yield return r;
            for (int r = Math.Max(topRow, Rows.Fixed); r < Rows.Count; r++)
                if (Rows.list[r].Visible) yield return r;
        }

        /// <summary>Visible columns with their x position: fixed ones first, then the scrolled ones.</summary>
        IEnumerable<(int c, int x, int w)> ScreenCols()
        {
            int x = 0;
            for (int c = 0; c < Math.Min(Cols.Fixed, Cols.Count); c++)
                if (Cols.list[c].Visible) { yield return (c, x, Cols.list[c].Width); x += Cols.list[c].Width; }
            x -= scrollX;
            for (int c = Cols.Fixed; c < Cols.Count; c++)
                if (Cols.list[c].Visible) { yield return (c, x, Cols.list[c].Width); x += Cols.list[c].Width; }
        }

        int RowAt(int y)
        {
            int top = 0;
            foreach (int r in ScreenRows())
            {
                int h = Rows.list[r].Height;
                if (y >= top && y < top + h) return r;
                if ((top += h) > y) break;
            }
            return -1;
        }

        int ColAt(int x)
        {
            int fw = FixedWidth;
            foreach (var (c, cx, w) in ScreenCols())
                if (x >= cx && x < cx + w && (c < Cols.Fixed || x >= fw)) return c;
            return -1;
        }

        /// <summary>The column whose right edge is within 3 pixels of x.</summary>
        int EdgeAt(int x)
        {
            foreach (var (c, cx, w) in ScreenCols())
                if (Math.Abs(x - (cx + w)) <= 3) return c;
            return -1;
        }

        Rectangle CellBounds(int r, int c)
        {
            int y = 0;
            foreach (int i in ScreenRows()) { if (i == r) break; y += Rows.list[i].Height; }
            var (_, x, w) = ScreenCols().FirstOrDefault(t => t.c == c);
            return new Rectangle(x, y, w, Rows.list[r].Height);
        }

        void EnsureVisible(int r, int c)
        {
            if (r >= Rows.Fixed && r < Rows.Count)
            {
                if (r < topRow) topRow = r;
                int avail = ViewHeight - FixedHeight, h = 0, first = r;
                for (int i = r; i >= Rows.Fixed; i--)
                {
                    if (!Rows.list[i].Visible) continue;
                    if ((h += Rows.list[i].Height) > avail) break;
                    first = i;
                }
                if (topRow < first) topRow = first;
            }
            if (c >= Cols.Fixed && c < Cols.Count && Cols[c].Visible)
            {
                int x = Cols.list.Skip(Cols.Fixed).Take(c - Cols.Fixed).Where(k => k.Visible).Sum(k => k.Width);
                int avail = ViewWidth - FixedWidth;
                if (x < scrollX) scrollX = x;
                else if (x + Cols[c].Width > scrollX + avail) scrollX = Math.Min(x, x + Cols[c].Width - avail);
            }
            UpdateScrollBars();
        }

        void UpdateScrollBars()
        {
            if (updating > 0) return;
            int fixedH = FixedHeight, fixedW = FixedWidth;
            int bodyH = Rows.list.Skip(Rows.Fixed).Where(r => r.Visible).Sum(r => r.Height);
            int bodyW = Cols.list.Skip(Cols.Fixed).Where(c => c.Visible).Sum(c => c.Width);
            bool needV = fixedH + bodyH > ClientSize.Height;
            bool needH = fixedW + bodyW > ClientSize.Width - (needV ? vs.Width : 0);
            needV |= needH && fixedH + bodyH > ClientSize.Height - hs.Height;
            vs.Visible = needV;
            hs.Visible = needH;
            vs.SetBounds(ClientSize.Width - vs.Width, 0, vs.Width, ViewHeight);
            hs.SetBounds(0, ClientSize.Height - hs.Height, ViewWidth, hs.Height);

            int page = Math.Max(1, (ViewHeight - fixedH) / Math.Max(1, Rows.DefaultSize));
            int first = Math.Min(Rows.Fixed, Rows.Count);
            int top = needV ? Math.Max(first, Math.Min(topRow, Rows.Count - page)) : first;
            int viewW = Math.Max(1, ViewWidth - fixedW);
            int x = needH ? Math.Max(0, Math.Min(scrollX, bodyW - viewW)) : 0;
            // Changing the ranges may move the bars' values; the handlers follow, so the values are set last.
            vs.Minimum = first;
            vs.Maximum = Math.Max(first, Rows.Count - 1);
            vs.LargeChange = page;
            vs.Value = Math.Max(vs.Minimum, Math.Min(top, vs.Maximum));
            hs.Maximum = Math.Max(0, bodyW - 1);
            hs.LargeChange = viewW;
            hs.Value = Math.Min(x, hs.Maximum);
            topRow = top;
            scrollX = x;
            Invalidate();
        }

        protected override void OnLayout(LayoutEventArgs e)
        {
            base.OnLayout(e);
            UpdateScrollBars();
        }

        // ---- drawing ----

        static readonly StringFormat[] formats = new[] { StringAlignment.Near, StringAlignment.Far, StringAlignment.Far }
            .Select((h, i) => new StringFormat { Alignment = h, LineAlignment = i == 2 ? StringAlignment.Near : StringAlignment.Center, Trimming = StringTrimming.EllipsisCharacter })
            .ToArray();

        protected override void OnPaint(PaintEventArgs e)
        {
            var g = e.Graphics;
            g.Clear(Styles.EmptyArea.BackColor);
            var cols = ScreenCols().ToList();
            int fixedW = FixedWidth, viewH = ViewHeight, y = 0;
            foreach (int r in ScreenRows())
            {
                if (y >= viewH) break;
                int h = Rows.list[r].Height;
                foreach (var (c, x, w) in cols)
                {
                    if (x + w <= 0 || x >= ViewWidth) continue;
                    g.SetClip(c < Cols.Fixed ? new Rectangle(0, 0, ViewWidth, viewH) : Rectangle.FromLTRB(fixedW, 0, ViewWidth, viewH));
                    DrawCell(g, r, c, new Rectangle(x, y, w, h));
                }
                y += h;
            }
            g.ResetClip();
            if (BorderStyle != BorderStyleEnum.None) ControlPaint.DrawBorder(g, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid);
            base.OnPaint(e);
        }

        void DrawCell(Graphics g, int r, int c, Rectangle rc)
        {
            var cell = CellOf(Rows.list[r], c);
            var st = GetCellStyleDisplay(r, c);
            bool isFixed = r < Rows.Fixed || c < Cols.Fixed;
            bool selected = !isFixed && HighLight != HighLightEnum.Never && Rows.list[r].selected;
            using (var back = new SolidBrush(selected ? SystemColors.Highlight : st.BackColor)) g.FillRectangle(back, rc);
            var text = rc;
            if (cell?.Image != null)
            {
                var im = cell.Image;
                g.DrawImage(im, rc.X + 2, rc.Y + Math.Max(0, (rc.Height - im.Height) / 2), im.Width, im.Height);
                text = Rectangle.FromLTRB(rc.X + im.Width + 4, rc.Y, rc.Right, rc.Bottom);
            }
            text.Inflate(-2, -1);
            var fmt = formats[(int)Cols[c].TextAlign];
            fmt.FormatFlags = st.WordWrap ? 0 : StringFormatFlags.NoWrap;
            using (var fore = new SolidBrush(selected ? SystemColors.HighlightText : st.ForeColor))
                g.DrawString(CellText(r, c), st.Font, fore, text, fmt);
            using (var line = new Pen(isFixed ? SystemColors.ControlDark : Color.Gainsboro))
            {
                g.DrawLine(line, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1);
                g.DrawLine(line, rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1);
            }
        }

        // ---- mouse ----

        protected override void OnMouseDown(MouseEventArgs e)
        {
            EndEdit(true);
            Focus();
            int r = RowAt(e.Y), c = ColAt(e.X);
            if (r >= 0 && r < Rows.Fixed)
            {
                int edge = EdgeAt(e.X);
                if (e.Button == MouseButtons.Left && edge >= 0) { resizeCol = edge; resizeX = e.X; resizeW = Cols[edge].Width; }
                else if (e.Button == MouseButtons.Left && c >= 0) { downCol = c; downX = e.X; dragging = false; }
            }
            else if (r >= 0 && !(e.Button == MouseButtons.Right && Rows.list[r].selected))
                SetCursor(r, c >= 0 ? c : Math.Max(col, 0), (ModifierKeys & Keys.Shift) != 0, (ModifierKeys & Keys.Control) != 0);
            base.OnMouseDown(e);
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            if (resizeCol >= 0) Cols[resizeCol].Width = Math.Max(1, resizeW + e.X - resizeX);
            else if (downCol >= 0)
                dragging |= AllowDragging != AllowDraggingEnum.None && downCol >= Cols.Fixed && Math.Abs(e.X - downX) > 4;
            var cursor = resizeCol >= 0 || (downCol < 0 && RowAt(e.Y) is int r && r >= 0 && r < Rows.Fixed && EdgeAt(e.X) >= 0)
                ? Cursors.VSplit : dragging ? Cursors.Hand : Cursors.Default;
            if (Cursor != cursor) Cursor = cursor;
            base.OnMouseMove(e);
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            if (resizeCol >= 0)
            {
                int c = resizeCol;
                resizeCol = -1;
                AfterResizeColumn?.Invoke(this, new RowColEventArgs(-1, c));
            }
            else if (downCol >= 0)
            {
                int from = downCol, to = ColAt(e.X);
                downCol = -1;
                if (dragging)
                {
                    dragging = false;
                    if (to >= Cols.Fixed && to != from) { MoveColumn(from, to); AfterDragColumn?.Invoke(this, new DragRowColEventArgs()); }
                }
                else if (AllowSorting != AllowSortingEnum.None && to == from) Sort(from);
            }
            base.OnMouseUp(e);
        }

        protected override void OnMouseWheel(MouseEventArgs e)
        {
            TopRow = topRow - Math.Sign(e.Delta) * 3;
            base.OnMouseWheel(e);
        }

        protected override void OnDoubleClick(EventArgs e)
        {
            base.OnDoubleClick(e);
            var p = PointToClient(MousePosition);
            if (AllowEditing && !(editor?.Visible ?? false) && RowAt(p.Y) >= Rows.Fixed && ColAt(p.X) >= Cols.Fixed) StartEditing();
        }

        // ---- keys ----

        protected override bool IsInputKey(Keys keyData)
        {
            switch (keyData & Keys.KeyCode)
            {
                case Keys.Up: case Keys.Down: case Keys.Left: case Keys.Right:
                case Keys.PageUp: case Keys.PageDown: case Keys.Home: case Keys.End: case Keys.Enter:
                    return true;
            }
            return base.IsInputKey(keyData);
        }

        /// <summary>The row n visible rows away from r (or the last one reached).</summary>
        int Step(int r, int n)
        {
            int d = Math.Sign(n), last = r;
            for (int i = r + d; n != 0 && i >= Rows.Fixed && i < Rows.Count; i += d)
                if (Rows.list[i].Visible) { last = i; n -= d; }
            return last;
        }

        protected override void OnKeyDown(KeyEventArgs e)
        {
            base.OnKeyDown(e);
            if (e.Handled) return;
            int page = Math.Max(1, vs.LargeChange), r = row, c = col;
            switch (e.KeyCode)
            {
                case Keys.Up: r = Step(row, -1); break;
                case Keys.Down: r = Step(row, 1); break;
                case Keys.PageUp: r = Step(row, -page); break;
                case Keys.PageDown: r = Step(row, page); break;
                case Keys.Home: r = Step(Rows.Fixed - 1, 1); break;
                case Keys.End: r = Step(Rows.Count, -1); break;
                case Keys.Left: c = Math.Max(Cols.Fixed, col - 1); break;
                case Keys.Right: c = Math.Min(Cols.Count - 1, col + 1); break;
                case Keys.F2: StartEditing(); e.Handled = true; return;
                default: return;
            }
            SetCursor(r, c, e.Shift, false);
            e.Handled = true;
        }

        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            base.OnKeyPress(e);
            if (e.Handled || char.IsControl(e.KeyChar) || !AllowEditing) return;
            StartEditing();
            if (editor?.Visible ?? false)
            {
                editor.Text = e.KeyChar.ToString();
                editor.SelectionStart = 1;
                e.Handled = true;
            }
        }
    }
}
