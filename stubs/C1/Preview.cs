// Stand-in for ComponentOne C1Preview (C1PrintDocument, RenderTable): only what RenleLor uses, laid out in pages and printed over System.Drawing.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Printing;
using System.Globalization;
using System.Linq;
using System.Text.RegularExpressions;

namespace C1.C1Preview
{
    public enum TableHeaderEnum { All = 1 }

    /// <summary>A length such as "15mm", "1.5cm", "1in" or "10pt".</summary>
    public struct Unit
    {
        readonly double value;
        readonly string unit;
        Unit(double value, string unit) { this.value = value; this.unit = unit; }

        public double Value => value;

        public static implicit operator Unit(string text)
        {
            var m = Regex.Match(text ?? "", @"^\s*([-+]?\d*[.,]?\d+)\s*(mm|cm|in|pt)?\s*$", RegexOptions.IgnoreCase);
            if (!m.Success) throw new FormatException("Not a length: " + text);
            return new Unit(double.Parse(m.Groups[1].Value.Replace(',', '.'), CultureInfo.InvariantCulture), m.Groups[2].Value.ToLowerInvariant());
        }

        internal float Points => (float)(value * (unit == "mm" ? 72 / 25.4 : unit == "cm" ? 72 / 2.54 : unit == "in" ? 72 : 1));
    }

    public sealed class LineDef
    {
        LineDef() { }
        public static LineDef Empty { get; } = new LineDef();
        internal static readonly LineDef Thin = new LineDef();
    }

    public class GridLines
    {
        internal GridLines() { }
        public LineDef All { get; set; } = LineDef.Thin;
    }

    public class Style
    {
        internal Style() { }
        GridLines gridLines;
        public Font Font { get; set; }
        public Color BackColor { get; set; }
        public Color TextColor { get; set; }
        public bool WordWrap { get; set; } = true;
        public GridLines GridLines => gridLines ?? (gridLines = new GridLines());
    }

    public class TableCell
    {
        internal TableCell() { }
        internal Style style;
        public string Text { get; set; }
        public Style Style => style ?? (style = new Style());
    }

    public class TableCellCollection
    {
        readonly TableCell[][] rows;
        readonly int cols;
        internal TableCellCollection(int rows, int cols) { this.rows = new TableCell[rows][]; this.cols = cols; }

        public TableCell this[int row, int col]
        {
            get
            {
                var r = rows[row] ?? (rows[row] = new TableCell[cols]);
                return r[col] ?? (r[col] = new TableCell());
            }
        }

        internal TableCell Peek(int row, int col) => rows[row]?[col];
    }

    /// <summary>A column of a RenderTable; Width in screen pixels (96 per inch), as the grid's columns have it.</summary>
    public class TableCol
    {
        internal TableCol() { }
        public double Width { get; set; }
    }

    public class TableVectorGroup
    {
        internal readonly int start, count;
        internal TableVectorGroup(int start, int count) { this.start = start; this.count = count; }
        public TableHeaderEnum Header { get; set; }
    }

    public class RenderTable
    {
        readonly TableCol[] cols;
        readonly List<TableVectorGroup> groups = new List<TableVectorGroup>();
        internal readonly int RowCount, ColCount;

        public RenderTable(int rows, int cols)
        {
            RowCount = rows;
            ColCount = cols;
            Cells = new TableCellCollection(rows, cols);
            this.cols = Enumerable.Range(0, cols).Select(_ => new TableCol()).ToArray();
        }

        public Style Style { get; } = new Style();
        public Style CellStyle { get; } = new Style();
        public TableCellCollection Cells { get; }
        public TableCol Cols(int index) => cols[index];

        /// <summary>Rows start..start+count-1; a group marked as header repeats at the top of every page.</summary>
        public TableVectorGroup RowGroups(int start, int count)
        {
            var g = new TableVectorGroup(start, count);
            groups.Add(g);
            return g;
        }

        internal bool IsHeader(int row) => groups.Any(g => g.Header == TableHeaderEnum.All && row >= g.start && row < g.start + g.count);
        internal bool HasLines => Style.GridLines.All != LineDef.Empty || CellStyle.GridLines.All != LineDef.Empty;
        internal string Text(int r, int c) => Cells.Peek(r, c)?.Text ?? "";
        internal Font Font(int r, int c, Style doc) => Cells.Peek(r, c)?.style?.Font ?? CellStyle.Font ?? Style.Font ?? doc.Font ?? SystemFonts.DefaultFont;
        internal bool Wrap(int r, int c) => Cells.Peek(r, c)?.style?.WordWrap ?? CellStyle.WordWrap;
        internal Color Back(int r, int c) => Cells.Peek(r, c)?.style?.BackColor is Color b && !b.IsEmpty ? b : CellStyle.BackColor;
        internal Color Fore(int r, int c) =>
            Cells.Peek(r, c)?.style?.TextColor is Color t && !t.IsEmpty ? t : !CellStyle.TextColor.IsEmpty ? CellStyle.TextColor : Color.Black;

        /// <summary>Column widths in points, shrunk together to fit the given width.</summary>
        internal float[] Widths(float available)
        {
            var w = cols.Select(c => (float)c.Width * 0.75f).ToArray();
            int unset = w.Count(x => x <= 0);
            float rest = Math.Max(0, available - w.Where(x => x > 0).Sum());
            for (int i = 0; i < w.Length; i++) if (w[i] <= 0) w[i] = unset > 0 && rest > 0 ? rest / unset : available / Math.Max(1, w.Length);
            float sum = w.Sum();
            return sum > available ? w.Select(x => x * available / sum).ToArray() : w;
        }
    }

    public class RenderObjectCollection
    {
        internal RenderObjectCollection() { }
        internal readonly List<RenderTable> items = new List<RenderTable>();
        public void Add(RenderTable table) => items.Add(table);
    }

    public class RenderArea
    {
        internal RenderArea() { }
        public RenderObjectCollection Children { get; } = new RenderObjectCollection();
    }

    public class DocumentPageSettings
    {
        internal DocumentPageSettings() { }
        public Unit LeftMargin { get; set; }
        public Unit RightMargin { get; set; }
        public Unit TopMargin { get; set; }
        public Unit BottomMargin { get; set; }
        public bool Landscape { get; set; }
        public PaperKind PaperKind { get; set; } = PaperKind.A4;
    }

    public class DocumentPageLayout
    {
        internal DocumentPageLayout() { }
        public DocumentPageSettings PageSettings { get; } = new DocumentPageSettings();
    }

    /// <summary>
    /// Holds tables in its Body; Generate lays them out in pages. For a preview form: PageCount, RenderPage,
    /// CreatePrintDocument (for a PrintPreviewControl or printing) and Export (pdf, docx, doc, rtf).
    /// </summary>
    public partial class C1PrintDocument
    {
        const float Pad = 1;

        sealed class Placed
        {
            public RenderTable Table;
            public int Row;
            public float Y, Height;
            public float[] Widths;
        }

        List<List<Placed>> pages = new List<List<Placed>>();

        public Style Style { get; } = new Style();
        public RenderArea Body { get; private set; } = new RenderArea();
        public DocumentPageLayout PageLayout { get; } = new DocumentPageLayout();
        public int PageCount => pages.Count;

        public void Clear() { Body = new RenderArea(); pages.Clear(); }
        public void StartDoc() { }
        public void EndDoc() { }

        public void Generate()
        {
            pages = new List<List<Placed>>();
            var page = new List<Placed>();
            var area = ContentArea();
            float y = area.Top;
            var lineHeights = new Dictionary<Font, float>();
            var bmp = new Bitmap(1, 1);
            bmp.SetResolution(288, 288);
            using (bmp)
            using (var g = Graphics.FromImage(bmp))
            {
                var measure = new GdiCanvas(g);
                foreach (var t in Body.Children.items)
                {
                    var widths = t.Widths(area.Width);
                    float RowHeight(int r)
                    {
                        float h = 0;
                        for (int c = 0; c < t.ColCount; c++)
                        {
                            var s = t.Text(r, c);
                            var f = t.Font(r, c, Style);
                            if (!lineHeights.TryGetValue(f, out float lh))
                                lineHeights[f] = lh = f.SizeInPoints * f.FontFamily.GetLineSpacing(f.Style) / f.FontFamily.GetEmHeight(f.Style);
                            float inner = Math.Max(1, widths[c] - 2 * Pad);
                            // A text that surely fits on one line is not measured.
                            h = Math.Max(h, t.Wrap(r, c) && s.Length * f.SizeInPoints > inner ? measure.Height(s, f, inner) : lh * (1 + s.Count(ch => ch == '\n')));
                        }
                        return h + 2 * Pad;
                    }
                    void Place(int r, float h) { page.Add(new Placed { Table = t, Row = r, Y = y, Height = h, Widths = widths }); y += h; }

                    var heads = Enumerable.Range(0, t.RowCount).Where(t.IsHeader).Select(r => (r, h: RowHeight(r))).ToList();
                    float headHeight = heads.Sum(x => x.h);
                    bool needHeads = true;
                    for (int r = 0; r < t.RowCount; r++)
                    {
                        if (t.IsHeader(r)) continue;
                        float h = RowHeight(r);
                        if (y + h + (needHeads ? headHeight : 0) > area.Bottom && page.Count > 0)
                        {
                            pages.Add(page);
                            page = new List<Placed>();
                            y = area.Top;
                            needHeads = true;
                        }
                        if (needHeads) { foreach (var x in heads) Place(x.r, x.h); needHeads = false; }
                        Place(r, h);
                    }
                    if (needHeads) foreach (var x in heads) Place(x.r, x.h);
                }
            }
            if (page.Count > 0 || pages.Count == 0) pages.Add(page);
        }

        /// <summary>Page size in points, turned for landscape.</summary>
        SizeF PageSize()
        {
            var ps = PageLayout.PageSettings;
            SizeF s;
            switch (ps.PaperKind)
            {
                case PaperKind.A3: s = new SizeF(842, 1191); break;
                case PaperKind.A5: s = new SizeF(420, 595); break;
                case PaperKind.Letter: s = new SizeF(612, 792); break;
                case PaperKind.Legal: s = new SizeF(612, 1008); break;
                default: s = new SizeF(595, 842); break;
            }
            return ps.Landscape ? new SizeF(s.Height, s.Width) : s;
        }

        RectangleF ContentArea()
        {
            var ps = PageLayout.PageSettings;
            var s = PageSize();
            return RectangleF.FromLTRB(ps.LeftMargin.Points, ps.TopMargin.Points, s.Width - ps.RightMargin.Points, s.Height - ps.BottomMargin.Points);
        }

        /// <summary>What a page is drawn on: the printer's or preview's Graphics, or a PDF page. Units are points.</summary>
        internal interface ICanvas
        {
            void Fill(RectangleF r, Color c);
            void Line(float x1, float y1, float x2, float y2);
            void Text(string s, Font f, Color c, RectangleF r, bool wrap);
        }

        void Draw(ICanvas canvas, int index)
        {
            float left = ContentArea().Left;
            foreach (var p in pages[index])
            {
                float x = left;
                for (int c = 0; c < p.Table.ColCount; c++)
                {
                    var rc = new RectangleF(x, p.Y, p.Widths[c], p.Height);
                    var back = p.Table.Back(p.Row, c);
                    if (!back.IsEmpty && back.A > 0) canvas.Fill(rc, back);
                    var text = p.Table.Text(p.Row, c);
                    if (text.Length > 0)
                        canvas.Text(text, p.Table.Font(p.Row, c, Style), p.Table.Fore(p.Row, c), RectangleF.Inflate(rc, -Pad, -Pad), p.Table.Wrap(p.Row, c));
                    if (p.Table.HasLines)
                    {
                        canvas.Line(rc.Left, rc.Top, rc.Right, rc.Top);
                        canvas.Line(rc.Left, rc.Bottom, rc.Right, rc.Bottom);
                        canvas.Line(rc.Left, rc.Top, rc.Left, rc.Bottom);
                        canvas.Line(rc.Right, rc.Top, rc.Right, rc.Bottom);
                    }
                    x += p.Widths[c];
                }
            }
        }

        static StringFormat Format(bool wrap)
        {
            var sf = (StringFormat)StringFormat.GenericTypographic.Clone();
            sf.FormatFlags = wrap ? 0 : StringFormatFlags.NoWrap;
            sf.Trimming = StringTrimming.Character;
            return sf;
        }

        /// <summary>Points are a world scale over device pixels: libgdiplus clips wrongly in other page units.</summary>
        sealed class GdiCanvas : ICanvas
        {
            readonly Graphics g;
            readonly Dictionary<Font, Font> fonts = new Dictionary<Font, Font>();

            public GdiCanvas(Graphics g, float dx = 0, float dy = 0)
            {
                this.g = g;
                g.PageUnit = GraphicsUnit.Pixel;
                g.ScaleTransform(g.DpiX / 72f, g.DpiY / 72f);
                g.TranslateTransform(dx, dy);
            }

            public void Fill(RectangleF r, Color c) { using (var b = new SolidBrush(c)) g.FillRectangle(b, r); }
            public void Line(float x1, float y1, float x2, float y2) { using (var p = new Pen(Color.Black, 0.5f)) g.DrawLine(p, x1, y1, x2, y2); }

            Font WorldFont(Font f)
            {
                if (!fonts.TryGetValue(f, out var wf)) fonts[f] = wf = new Font(f.FontFamily, f.SizeInPoints, f.Style, GraphicsUnit.Pixel);
                return wf;
            }

            public float Height(string s, Font f, float width)
            {
                using (var sf = Format(true)) return g.MeasureString(s, WorldFont(f), new SizeF(width, 1e6f), sf).Height;
            }

            public void Text(string s, Font f, Color c, RectangleF r, bool wrap)
            {
                // Heights were measured at another resolution: the text gets room and the clip cuts at the cell.
                var state = g.Save();
                g.IntersectClip(RectangleF.Inflate(r, Pad, Pad));
                using (var b = new SolidBrush(c))
                using (var sf = Format(wrap))
                    g.DrawString(s, WorldFont(f), b, new RectangleF(r.X, r.Y, r.Width, r.Height + 1000), sf);
                g.Restore(state);
            }
        }

        /// <summary>The page on a white bitmap at the given resolution: a preview that needs no printer (Mono's preview controller wants one).</summary>
        public Bitmap RenderPage(int index, float dpi = 96)
        {
            var s = PageSize();
            var bmp = new Bitmap((int)Math.Ceiling(s.Width * dpi / 72), (int)Math.Ceiling(s.Height * dpi / 72));
            bmp.SetResolution(dpi, dpi);
            using (var g = Graphics.FromImage(bmp))
            {
                g.Clear(Color.White);
                Draw(new GdiCanvas(g), index);
            }
            return bmp;
        }

        /// <summary>A PrintDocument that prints the generated pages (also what a PrintPreviewControl shows).</summary>
        public PrintDocument CreatePrintDocument()
        {
            var doc = new PrintDocument { OriginAtMargins = false };
            var ps = PageLayout.PageSettings;
            var size = PageSize();
            if (ps.Landscape) size = new SizeF(size.Height, size.Width);
            doc.DefaultPageSettings.PaperSize = new PaperSize(ps.PaperKind.ToString(), (int)Math.Round(size.Width / 0.72), (int)Math.Round(size.Height / 0.72));
            doc.DefaultPageSettings.Landscape = ps.Landscape;
            doc.DefaultPageSettings.Margins = new Margins(0, 0, 0, 0);
            int next = 0;
            doc.BeginPrint += (s, e) => next = 0;
            doc.PrintPage += (s, e) =>
            {
                var state = e.Graphics.Save();
                if (next < pages.Count) Draw(new GdiCanvas(e.Graphics, -e.PageSettings.HardMarginX * 0.72f, -e.PageSettings.HardMarginY * 0.72f), next);
                e.Graphics.Restore(state);
                e.HasMorePages = ++next < pages.Count;
            };
            return doc;
        }
    }
}
