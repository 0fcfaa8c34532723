// Stand-in for TX Text Control, written from RenleLor's callers: only the members it uses, over a WinForms RichTextBox.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Windows.Forms;

namespace TXTextControl
{
    /// <summary>0 (unnamed) is plain text.</summary>
    public enum StreamType { HTMLFormat = 1, MSWord = 2, RichTextFormat = 3, WordprocessingML = 4 }
    public enum EditMode { ReadOnly = 1 }
    public enum BorderStyle { FixedSingle = 1 }
    public enum FindOptions { }
    public enum FontUnderlineStyle { }
    public enum ImageInsertionMode { }
    public enum ImageSaveMode { }

    public class TextControl : RichTextBox
    {
        EditMode editMode;

        public TextControl()
        {
            Selection = new Selection(this);
            Images = new ImageCollection(this);
            HypertextLinks = new HypertextLinkCollection(this);
        }

        public new BorderStyle BorderStyle
        {
            get => base.BorderStyle == System.Windows.Forms.BorderStyle.FixedSingle ? BorderStyle.FixedSingle : 0;
            set => base.BorderStyle = value == BorderStyle.FixedSingle ? System.Windows.Forms.BorderStyle.FixedSingle : System.Windows.Forms.BorderStyle.None;
        }
        public EditMode EditMode { get => editMode; set { editMode = value; ReadOnly = value == EditMode.ReadOnly; } }
        /// <summary>Stored only.</summary>
        public Color TextBackColor { get; set; }
        public Selection Selection { get; }
        public ImageCollection Images { get; }
        public HypertextLinkCollection HypertextLinks { get; }
        public PageSize PageSize { get; } = new PageSize();
        public PageMargins PageMargins { get; } = new PageMargins();

        public void ResetContents() { Clear(); HypertextLinks.Clear(); }

        /// <summary>Selects the next occurrence from start (empty selection when none); returns its index or -1.</summary>
        public int Find(string text, int start, FindOptions options)
        {
            int i = string.IsNullOrEmpty(text) || start >= TextLength ? -1 : Find(text, Math.Max(0, start), RichTextBoxFinds.None);
            if (i < 0) Select(SelectionStart, 0); else Select(i, text.Length);
            return i;
        }

        public void Load(string fileName, StreamType type)
        {
            if (Documents.IsRtf(fileName)) LoadFile(fileName, RichTextBoxStreamType.RichText);
            else Text = Documents.ReadText(fileName, type);
        }

        public void Save(string fileName, StreamType type) => Documents.Write(fileName, type, Text, Rtf);
    }

    public sealed class Selection
    {
        readonly TextControl tc;
        internal Selection(TextControl tc) { this.tc = tc; ParagraphFormat = new ParagraphFormat(tc); }

        public int Start { get => tc.SelectionStart; set => tc.Select(Math.Max(0, Math.Min(value, tc.TextLength)), 0); }
        public int Length { get => tc.SelectionLength; set => tc.SelectionLength = Math.Max(0, Math.Min(value, tc.TextLength - tc.SelectionStart)); }
        /// <summary>Replaces the selection; the caret then stands after the new text.</summary>
        public string Text
        {
            get => tc.SelectedText;
            set { int start = tc.SelectionStart; tc.SelectedText = value ?? ""; tc.Select(start + (value ?? "").Length, 0); }
        }
        public Color ForeColor { get => tc.SelectionColor; set => tc.SelectionColor = value; }
        /// <summary>Stored only.</summary>
        public FontUnderlineStyle Underline { get; set; }
        public ParagraphFormat ParagraphFormat { get; }

        /// <summary>Replaces the selection with the document in the file.</summary>
        public void Load(string fileName, StreamType type)
        {
            if (Documents.IsRtf(fileName)) tc.SelectedRtf = File.ReadAllText(fileName);
            else Text = Documents.ReadText(fileName, type);
        }

        public void Save(string fileName, StreamType type) => Documents.Write(fileName, type, Text, tc.SelectedRtf);
    }

    public sealed class ParagraphFormat
    {
        readonly TextControl tc;
        internal ParagraphFormat(TextControl tc) { this.tc = tc; }
        public HorizontalAlignment Alignment => tc.SelectionAlignment;
    }

    /// <summary>A4 in hundredths of an inch.</summary>
    public sealed class PageSize
    {
        internal PageSize() { }
        public int Width => 827;
        public int Height => 1169;
    }

    /// <summary>One inch on every side, in hundredths of an inch.</summary>
    public sealed class PageMargins
    {
        internal PageMargins() { }
        public int Left => 100;
        public int Right => 100;
        public int Top => 100;
        public int Bottom => 100;
    }

    public sealed class Image
    {
        internal readonly string FileName;
        public Image(string fileName, int filterIndex) { FileName = fileName; }
        /// <summary>Percent.</summary>
        public int HorizontalScaling { get; set; } = 100;
        /// <summary>Percent.</summary>
        public int VerticalScaling { get; set; } = 100;
        // The rest is stored only.
        public ImageSaveMode SaveMode { get; set; }
        public int ExportCompressionQuality { get; set; }
        public string ExportFileName { get; set; }
        public int ExportFilterIndex { get; set; }
        public int ExportMaxResolution { get; set; }
        public bool Moveable { get; set; }
        public bool Sizeable { get; set; }
    }

    public sealed class ImageCollection
    {
        readonly TextControl tc;
        internal ImageCollection(TextControl tc) { this.tc = tc; }

        /// <summary>Inserts the picture (as PNG, scaled) at the character position.</summary>
        public bool Add(Image image, HorizontalAlignment alignment, int textPosition, ImageInsertionMode insertionMode)
        {
            using (var bmp = new Bitmap(image.FileName))
            using (var png = new MemoryStream())
            {
                bmp.Save(png, ImageFormat.Png);
                int w = (int)(bmp.Width * 1440 / bmp.HorizontalResolution * image.HorizontalScaling / 100);
                int h = (int)(bmp.Height * 1440 / bmp.VerticalResolution * image.VerticalScaling / 100);
                tc.Select(Math.Max(0, Math.Min(textPosition, tc.TextLength)), 0);
                tc.SelectionAlignment = alignment;
                tc.SelectedRtf = $@"{{\rtf1{{\pict\pngblip\picw{bmp.Width}\pich{bmp.Height}\picwgoal{w}\pichgoal{h} " +
                                 BitConverter.ToString(png.ToArray()).Replace("-", "") + "}}";
            }
            return true;
        }
    }

    public sealed class HypertextLink
    {
        internal readonly string Text, Target;
        public HypertextLink(string text, string target) { Text = text ?? ""; Target = target; }
        /// <summary>1-based character position.</summary>
        public int Start { get; internal set; }
        public int Length => Text.Length;
    }

    public sealed class HypertextLinkCollection : IEnumerable
    {
        readonly TextControl tc;
        readonly List<HypertextLink> links = new List<HypertextLink>();
        internal HypertextLinkCollection(TextControl tc) { this.tc = tc; }

        /// <summary>Inserts the link's text at the selection.</summary>
        public void Add(HypertextLink link)
        {
            link.Start = tc.SelectionStart + 1;
            tc.SelectedText = link.Text;
            links.Add(link);
        }

        internal void Clear() => links.Clear();
        public IEnumerator GetEnumerator() => links.GetEnumerator();
    }
}
