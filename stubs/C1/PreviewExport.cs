// Stand-in for ComponentOne C1Preview: export of the C1PrintDocument RenleLor builds, to PDF (PDFsharp), DOCX (NPOI) and RTF/DOC.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Text;
using NPOI.OpenXmlFormats.Wordprocessing;
using NPOI.XWPF.UserModel;
using PdfSharp.Drawing;
using PdfSharp.Drawing.Layout;
using PdfSharp.Fonts;
using PdfSharp.Pdf;

namespace C1.C1Preview
{
    public partial class C1PrintDocument
    {
        /// <summary>Writes the document as "pdf", "docx", "rtf" or "doc" (RTF content, which Word opens); without a format the file's extension decides.</summary>
        public void Export(string fileName, string format = null)
        {
            if (pages.Count == 0) Generate();
            switch ((format ?? Path.GetExtension(fileName)).TrimStart('.').ToLowerInvariant())
            {
                case "pdf": ExportPdf(fileName); break;
                case "docx": ExportDocx(fileName); break;
                case "rtf": case "doc": ExportRtf(fileName); break;
                default: throw new NotSupportedException("Export format not supported: " + format);
            }
        }

        void ExportPdf(string fileName)
        {
            FontFiles.Install();
            var size = PageSize();
            using (var pdf = new PdfDocument())
            {
                for (int i = 0; i < pages.Count; i++)
                {
                    var page = pdf.AddPage();
                    page.Width = XUnit.FromPoint(size.Width);
                    page.Height = XUnit.FromPoint(size.Height);
                    using (var gfx = XGraphics.FromPdfPage(page)) Draw(new PdfCanvas(gfx), i);
                }
                pdf.Save(fileName);
            }
        }

        sealed class PdfCanvas : ICanvas
        {
            readonly XGraphics g;
            readonly Dictionary<Font, XFont> fonts = new Dictionary<Font, XFont>();
            public PdfCanvas(XGraphics g) { this.g = g; }
            public void Fill(RectangleF r, Color c) => g.DrawRectangle(new XSolidBrush(XColor.FromArgb(c.ToArgb())), r.X, r.Y, r.Width, r.Height);
            public void Line(float x1, float y1, float x2, float y2) => g.DrawLine(new XPen(XColors.Black, 0.5), x1, y1, x2, y2);

            public void Text(string s, Font f, Color c, RectangleF r, bool wrap)
            {
                if (!fonts.TryGetValue(f, out var xf))
                    fonts[f] = xf = new XFont(f.FontFamily.Name, f.SizeInPoints, (XFontStyleEx)(int)(f.Style & (FontStyle.Bold | FontStyle.Italic)));
                var brush = new XSolidBrush(XColor.FromArgb(c.ToArgb()));
                var state = g.Save();
                g.IntersectClip(new XRect(r.X - Pad, r.Y - Pad, r.Width + 2 * Pad, r.Height + 2 * Pad));
                // The formatter drops lines below its rectangle, so it gets room; the clip cuts at the cell.
                if (wrap) new XTextFormatter(g).DrawString(s.Replace("\r", ""), xf, brush, new XRect(r.X, r.Y, r.Width, r.Height + 1000), XStringFormats.TopLeft);
                else g.DrawString(s.Replace("\r", "").Replace('\n', ' '), xf, brush, new XRect(r.X, r.Y, r.Width, r.Height), XStringFormats.TopLeft);
                g.Restore(state);
            }
        }

        static int Twips(float points) => (int)Math.Round(points * 20);

        void ExportRtf(string fileName)
        {
            var fonts = new List<string>();
            var colors = new List<Color>();
            int FontNo(Font f) { int i = fonts.IndexOf(f.FontFamily.Name); if (i < 0) { fonts.Add(f.FontFamily.Name); i = fonts.Count - 1; } return i; }
            int ColorNo(Color c) { int i = colors.FindIndex(x => x.ToArgb() == c.ToArgb()); if (i < 0) { colors.Add(c); i = colors.Count - 1; } return i + 1; }

            var area = ContentArea();
            var body = new StringBuilder();
            foreach (var t in Body.Children.items)
            {
                var widths = t.Widths(area.Width);
                string border = t.HasLines ? @"\clbrdrt\brdrs\brdrw10\clbrdrl\brdrs\brdrw10\clbrdrb\brdrs\brdrw10\clbrdrr\brdrs\brdrw10" : "";
                for (int r = 0; r < t.RowCount; r++)
                {
                    body.Append(@"\trowd\trgaph40").Append(t.IsHeader(r) ? @"\trhdr" : "");
                    float x = 0;
                    for (int c = 0; c < t.ColCount; c++)
                    {
                        var back = t.Back(r, c);
                        if (!back.IsEmpty && back.A > 0) body.Append(@"\clcbpat").Append(ColorNo(back));
                        body.Append(border).Append(@"\cellx").Append(Twips(x += widths[c]));
                    }
                    for (int c = 0; c < t.ColCount; c++)
                    {
                        var f = t.Font(r, c, Style);
                        body.Append(@"\pard\intbl{\f").Append(FontNo(f)).Append(@"\fs").Append((int)Math.Round(f.SizeInPoints * 2))
                            .Append(f.Bold ? @"\b" : "").Append(f.Italic ? @"\i" : "").Append(@"\cf").Append(ColorNo(t.Fore(r, c))).Append(' ');
                        foreach (char ch in t.Text(r, c))
                        {
                            if (ch == '\\' || ch == '{' || ch == '}') body.Append('\\').Append(ch);
                            else if (ch == '\n') body.Append(@"\line ");
                            else if (ch == '\r') continue;
                            else if (ch > 255) body.Append(@"\u").Append((int)(short)ch).Append('?');
                            else if (ch > 127) body.Append(@"\'").Append(((int)ch).ToString("x2"));
                            else body.Append(ch);
                        }
                        body.Append(@"}\cell");
                    }
                    body.Append(@"\row").AppendLine();
                }
            }

            var ps = PageLayout.PageSettings;
            var size = PageSize();
            var rtf = new StringBuilder(@"{\rtf1\ansi\ansicpg1252\deff0{\fonttbl");
            for (int i = 0; i < fonts.Count; i++) rtf.Append(@"{\f").Append(i).Append(' ').Append(fonts[i]).Append(";}");
            rtf.Append(@"}{\colortbl;");
            foreach (var c in colors) rtf.Append(@"\red").Append(c.R).Append(@"\green").Append(c.G).Append(@"\blue").Append(c.B).Append(';');
            rtf.Append('}').Append(@"\paperw").Append(Twips(size.Width)).Append(@"\paperh").Append(Twips(size.Height))
                .Append(@"\margl").Append(Twips(ps.LeftMargin.Points)).Append(@"\margr").Append(Twips(ps.RightMargin.Points))
                .Append(@"\margt").Append(Twips(ps.TopMargin.Points)).Append(@"\margb").Append(Twips(ps.BottomMargin.Points))
                .Append(ps.Landscape ? @"\landscape" : "").AppendLine()
                .Append(body).Append(@"\pard\par}");
            File.WriteAllText(fileName, rtf.ToString(), Encoding.ASCII);
        }

        void ExportDocx(string fileName)
        {
            var doc = new XWPFDocument();
            var area = ContentArea();
            foreach (var t in Body.Children.items)
            {
                var widths = t.Widths(area.Width);
                var table = doc.CreateTable(Math.Max(1, t.RowCount), Math.Max(1, t.ColCount));
                if (!t.HasLines)
                    foreach (var b in new[] { "top", "bottom", "left", "right", "insideH", "insideV" }) SetBorder(table, b);
                for (int r = 0; r < t.RowCount; r++)
                {
                    var row = table.GetRow(r);
                    if (t.IsHeader(r)) row.IsRepeatHeader = true;
                    for (int c = 0; c < t.ColCount; c++)
                    {
                        var cell = row.GetCell(c);
                        var pr = cell.GetCTTc().tcPr ?? cell.GetCTTc().AddNewTcPr();
                        pr.tcW = new CT_TblWidth { w = Twips(widths[c]).ToString(), type = ST_TblWidth.dxa };
                        var back = t.Back(r, c);
                        if (!back.IsEmpty && back.A > 0) cell.SetColor(Hex(back));
                        var f = t.Font(r, c, Style);
                        var lines = t.Text(r, c).Replace("\r", "").Split('\n');
                        var run = cell.Paragraphs[0].CreateRun();
                        run.FontFamily = f.FontFamily.Name;
                        run.FontSize = f.SizeInPoints;
                        run.IsBold = f.Bold;
                        run.IsItalic = f.Italic;
                        run.SetColor(Hex(t.Fore(r, c)));
                        for (int i = 0; i < lines.Length; i++)
                        {
                            if (i > 0) run.AddBreak();
                            run.AppendText(lines[i]);
                        }
                    }
                }
            }
            var ps = PageLayout.PageSettings;
            var size = PageSize();
            var sect = doc.Document.body.sectPr ?? (doc.Document.body.sectPr = new CT_SectPr());
            sect.pgSz = new CT_PageSz { w = (ulong)Twips(size.Width), h = (ulong)Twips(size.Height), orient = ps.Landscape ? ST_PageOrientation.landscape : ST_PageOrientation.portrait };
            sect.pgMar = new CT_PageMar
            {
                left = (ulong)Twips(ps.LeftMargin.Points), right = (ulong)Twips(ps.RightMargin.Points),
                top = (ulong)Twips(ps.TopMargin.Points), bottom = (ulong)Twips(ps.BottomMargin.Points)
            };
            using (var fs = File.Create(fileName)) doc.Write(fs);
        }

        static string Hex(Color c) => $"{c.R:X2}{c.G:X2}{c.B:X2}";

        static void SetBorder(XWPFTable table, string side)
        {
            var pr = table.GetCTTbl().tblPr ?? table.GetCTTbl().AddNewTblPr();
            var borders = pr.tblBorders ?? (pr.tblBorders = new CT_TblBorders());
            var none = new CT_Border { val = ST_Border.none };
            switch (side)
            {
                case "top": borders.top = none; break;
                case "bottom": borders.bottom = none; break;
                case "left": borders.left = none; break;
                case "right": borders.right = none; break;
                case "insideH": borders.insideH = none; break;
                default: borders.insideV = none; break;
            }
        }

        /// <summary>Finds font files for PDFsharp in the system's font folders, by file name; DejaVu, Liberation or Arial stand in for missing families.</summary>
        sealed class FontFiles : IFontResolver
        {
            static readonly Dictionary<string, string> files = Scan();

            internal static void Install()
            {
                if (GlobalFontSettings.FontResolver == null) GlobalFontSettings.FontResolver = new FontFiles();
            }

            static string Key(string name) => new string(name.ToLowerInvariant().Where(char.IsLetterOrDigit).ToArray());

            static Dictionary<string, string> Scan()
            {
                var d = new Dictionary<string, string>();
                var dirs = new[]
                {
                    Environment.GetFolderPath(Environment.SpecialFolder.Fonts), "/usr/share/fonts", "/usr/local/share/fonts",
                    Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".fonts"),
                };
                foreach (var dir in dirs.Where(x => x.Length > 0 && Directory.Exists(x)))
                    foreach (var f in Directory.EnumerateFiles(dir, "*.ttf", SearchOption.AllDirectories))
                    {
                        var k = Key(Path.GetFileNameWithoutExtension(f));
                        if (!d.ContainsKey(k)) d[k] = f;
                    }
                return d;
            }

            public FontResolverInfo ResolveTypeface(string familyName, bool bold, bool italic)
            {
                var styled = bold && italic ? new[] { "bolditalic", "boldoblique", "bi", "z" }
                    : bold ? new[] { "bold", "bd", "b" } : italic ? new[] { "italic", "oblique", "i" } : new string[0];
                foreach (var family in new[] { familyName, "DejaVu Sans", "Liberation Sans", "Arial" })
                {
                    var k = Key(family);
                    foreach (var s in styled) if (files.TryGetValue(k + s, out var p)) return new FontResolverInfo(p);
                    foreach (var s in new[] { "", "regular", "book" }) if (files.TryGetValue(k + s, out var p)) return new FontResolverInfo(p, bold, italic);
                }
                return files.Count > 0 ? new FontResolverInfo(files.Values.First(), bold, italic) : null;
            }

            public byte[] GetFont(string faceName) => File.ReadAllBytes(faceName);
        }
    }
}
