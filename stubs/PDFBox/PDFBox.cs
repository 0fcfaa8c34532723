// Stand-in for PDFBox (IKVM build), written from RenleLor's callers: only the members it uses, over PdfPig.
using System.Linq;
using UglyToad.PdfPig;
using UglyToad.PdfPig.DocumentLayoutAnalysis.TextExtractor;

namespace org.pdfbox.pdmodel
{
    public sealed class PDDocument
    {
        internal readonly PdfDocument Doc;
        PDDocument(PdfDocument doc) { Doc = doc; }
        public static PDDocument load(string fileName) => new PDDocument(PdfDocument.Open(fileName));
        public void close() => Doc.Dispose();
    }
}

namespace org.pdfbox.util
{
    public sealed class PDFTextStripper
    {
        // Text of every page in reading order, lines and pages ended by CR LF.
        public string getText(pdmodel.PDDocument document) =>
            string.Concat(document.Doc.GetPages().Select(p => ContentOrderTextExtractor.GetText(p).Replace("\r\n", "\n").Replace("\n", "\r\n") + "\r\n"));
    }
}
