// Stand-in for TX Text Control, written from RenleLor's callers: the formats TextControl reads and writes (DOCX, Word 97 .doc, HTML, RTF, text).
using System;
using System.IO;
using System.Linq;
using System.Text;
using DocumentFormat.OpenXml;
using DocumentFormat.OpenXml.Packaging;
using DocumentFormat.OpenXml.Wordprocessing;

namespace TXTextControl
{
    internal static class Documents
    {
        static byte[] Head(string fileName)
        {
            var b = new byte[8];
            using (var fs = File.OpenRead(fileName)) fs.Read(b, 0, b.Length);
            return b;
        }

        internal static bool IsRtf(string fileName) => Encoding.ASCII.GetString(Head(fileName)).StartsWith(@"{\rtf");

        /// <summary>Plain text of a document, paragraphs ended by "\n"; the content decides the format where it can.</summary>
        internal static string ReadText(string fileName, StreamType type)
        {
            var h = Head(fileName);
            if (h[0] == 'P' && h[1] == 'K' && h[2] == 3 && h[3] == 4) return ReadDocx(fileName);
            if (h[0] == 0xD0 && h[1] == 0xCF && h[2] == 0x11 && h[3] == 0xE0) return ReadWord97(fileName);
            if (type == StreamType.HTMLFormat) return ReadHtml(fileName);
            return File.ReadAllText(fileName);
        }

        internal static void Write(string fileName, StreamType type, string text, string rtf)
        {
            switch (type)
            {
                case StreamType.WordprocessingML: WriteDocx(fileName, text); break;
                case StreamType.RichTextFormat: File.WriteAllText(fileName, rtf, Encoding.ASCII); break;
                case 0: File.WriteAllText(fileName, text); break;
                default: throw new NotSupportedException("Saving as " + type + " is not supported.");
            }
        }

        static string ReadDocx(string fileName)
        {
            using (var doc = WordprocessingDocument.Open(fileName, false))
                return string.Join("\n", doc.MainDocumentPart.Document.Body.Descendants<Paragraph>().Select(p => p.InnerText));
        }

        static void WriteDocx(string fileName, string text)
        {
            using (var doc = WordprocessingDocument.Create(fileName, WordprocessingDocumentType.Document))
                doc.AddMainDocumentPart().Document = new Document(new Body(
                    text.Replace("\r\n", "\n").Split('\n').Select(l => new Paragraph(new Run(new Text(l) { Space = SpaceProcessingModeValues.Preserve })))));
        }

        static readonly string[] Blocks = { "p", "div", "br", "li", "tr", "h1", "h2", "h3", "h4", "h5", "h6", "title", "table", "blockquote", "pre" };

        // Text of the page, one line per block element, without scripts and styles.
        static string ReadHtml(string fileName)
        {
            var doc = new HtmlAgilityPack.HtmlDocument();
            doc.Load(fileName, true);
            foreach (var n in doc.DocumentNode.Descendants().ToList())
                if (n.Name == "script" || n.Name == "style") n.Remove();
                else if (Blocks.Contains(n.Name)) n.ParentNode.InsertAfter(doc.CreateTextNode("\n"), n);
            return string.Join("\n", HtmlAgilityPack.HtmlEntity.DeEntitize(doc.DocumentNode.InnerText).Split('\n')
                .Select(l => l.Trim()).Where(l => l.Length > 0));
        }

        // Word 97-2003 binary: the main text through the piece table ([MS-DOC] Fib, Clx, PlcPcd).
        static string ReadWord97(string fileName)
        {
            byte[] wd, tbl;
            using (var fs = File.OpenRead(fileName))
            {
                var cfb = new NPOI.POIFS.FileSystem.POIFSFileSystem(fs);
                wd = Stream(cfb, "WordDocument");
                int flags = BitConverter.ToUInt16(wd, 0x0A);
                if (BitConverter.ToUInt16(wd, 2) < 0xC1 || (flags & 0x0100) != 0) throw new NotSupportedException("Word 6/95 or encrypted document.");
                tbl = Stream(cfb, (flags & 0x0200) != 0 ? "1Table" : "0Table");
            }
            int lw = 34 + 2 * BitConverter.ToUInt16(wd, 32);               // cslw after FibBase and FibRgW97
            int ccpText = BitConverter.ToInt32(wd, lw + 2 + 12);
            int fcClx = BitConverter.ToInt32(wd, lw + 2 + 4 * BitConverter.ToUInt16(wd, lw) + 2 + 33 * 8);
            int p = fcClx;
            while (tbl[p] == 1) p += 3 + BitConverter.ToInt16(tbl, p + 1);  // skip Prc
            int n = (BitConverter.ToInt32(tbl, p + 1) - 4) / 12;
            p += 5;
            var raw = new StringBuilder();
            for (int i = 0; i < n && raw.Length < ccpText; i++)
            {
                int count = BitConverter.ToInt32(tbl, p + 4 * (i + 1)) - BitConverter.ToInt32(tbl, p + 4 * i);
                uint fc = BitConverter.ToUInt32(tbl, p + 4 * (n + 1) + 8 * i + 2);
                int pos = (int)(fc & 0x3FFFFFFF);
                raw.Append((fc & 0x40000000) != 0 ? Encoding.GetEncoding(1252).GetString(wd, pos / 2, count) : Encoding.Unicode.GetString(wd, pos, 2 * count));
            }
            // Drop field codes (0x13 code 0x14 result 0x15, nested), map marks, drop other control characters.
            var sb = new StringBuilder();
            var inCode = new System.Collections.Generic.Stack<bool>();
            foreach (char c in raw.ToString(0, Math.Min(ccpText, raw.Length)))
            {
                if (c == '\x13') inCode.Push(true);
                else if (c == '\x14') { if (inCode.Count > 0) { inCode.Pop(); inCode.Push(false); } }
                else if (c == '\x15') { if (inCode.Count > 0) inCode.Pop(); }
                else if (inCode.Contains(true)) { }
                else if (c == '\r' || c == '\x0B' || c == '\x0C') sb.Append('\n');
                else if (c == '\x07') sb.Append('\t');
                else if (c >= ' ' || c == '\t') sb.Append(c);
            }
            return sb.ToString();
        }

        static byte[] Stream(NPOI.POIFS.FileSystem.POIFSFileSystem cfb, string name)
        {
            using (var s = cfb.CreateDocumentInputStream(name))
            using (var ms = new MemoryStream())
            {
                s.CopyTo(ms);
                return ms.ToArray();
            }
        }
    }
}
