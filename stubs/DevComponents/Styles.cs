// Stand-in for DevComponents DotNetBar: styles and color tables RenleLor sets (kept as values, look only), written from RenleLor's callers.
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Net;
using System.Text;
using System.Text.RegularExpressions;

namespace DevComponents.DotNetBar
{
    public class ElementStyle : Component
    {
        public string Name { get; set; }
        public string Class { get; set; }
        public Color BackColor { get; set; }
        public int BackColorGradientAngle { get; set; }
        public eColorSchemePart BackColorSchemePart { get; set; }
        public eColorSchemePart BackColor2SchemePart { get; set; }
        public Image BackgroundImage { get; set; }
        public eStyleBackgroundImage BackgroundImagePosition { get; set; }
        public Color BorderColor { get; set; }
        public eColorSchemePart BorderColorSchemePart { get; set; }
        public eStyleBorderType BorderTop { get; set; }
        public eStyleBorderType BorderBottom { get; set; }
        public eStyleBorderType BorderLeft { get; set; }
        public eStyleBorderType BorderRight { get; set; }
        public int BorderTopWidth { get; set; }
        public int BorderBottomWidth { get; set; }
        public int BorderLeftWidth { get; set; }
        public int BorderRightWidth { get; set; }
        public eStyleBorderType Border { get => BorderTop; set => BorderTop = BorderBottom = BorderLeft = BorderRight = value; }
        public int BorderWidth { get => BorderTopWidth; set => BorderTopWidth = BorderBottomWidth = BorderLeftWidth = BorderRightWidth = value; }
        public int CornerDiameter { get; set; }
        public eCornerType CornerType { get; set; }
        public Font Font { get; set; }
        public int PaddingTop { get; set; }
        public int PaddingBottom { get; set; }
        public int PaddingLeft { get; set; }
        public int PaddingRight { get; set; }
        public eStyleTextAlignment TextAlignment { get; set; }
        public eStyleTextAlignment TextLineAlignment { get; set; }
        public Color TextColor { get; set; }
        public eColorSchemePart TextColorSchemePart { get; set; }
        public bool WordWrap { get; set; }
    }

    public class ColorEx
    {
        public Color Color { get; set; }
        public eColorSchemePart ColorSchemePart { get; set; }
    }

    public class ItemStyle
    {
        public ColorEx BackColor1 { get; } = new ColorEx();
        public ColorEx BackColor2 { get; } = new ColorEx();
        public ColorEx BorderColor { get; } = new ColorEx();
        public ColorEx ForeColor { get; } = new ColorEx();
        public StringAlignment Alignment { get; set; }
        public Image BackgroundImage { get; set; }
        public eBackgroundImagePosition BackgroundImagePosition { get; set; }
        public eBorderType Border { get; set; }
        public eBorderSide BorderSide { get; set; } = eBorderSide.Left | eBorderSide.Right | eBorderSide.Top | eBorderSide.Bottom;
        public Font Font { get; set; }
        public int GradientAngle { get; set; }
        public int MarginLeft { get; set; }
        public bool WordWrap { get; set; }
    }

    public class StyleManager : Component
    {
        public StyleManager(IContainer container) { container?.Add(this); }
        public eStyle ManagerStyle { get; set; }
        public Metro.ColorTables.MetroColorGeneratorParameters MetroColorParameters { get; set; }
    }

    internal struct MarkupLink
    {
        public int Start, Length;
        public string HRef;
    }

    // Turns DotNetBar text markup (<b>, <br/>, <a href=...> ...) into plain text, noting where the links are.
    internal static class Markup
    {
        static readonly Regex Tag = new Regex(@"<(/?)(b|i|u|font|br|p|span|a|div|expand|strike|sub|sup|h[1-6])\b([^<>]*)>", RegexOptions.IgnoreCase);
        static readonly Regex Href = new Regex(@"href\s*=\s*['""]?([^'"" >]*)", RegexOptions.IgnoreCase);

        public static string Plain(string s, List<MarkupLink> links)
        {
            var tags = s == null ? null : Tag.Matches(s);
            if (tags == null || tags.Count == 0) return s;
            var sb = new StringBuilder();
            int pos = 0, linkStart = 0;
            string href = null;
            foreach (Match m in tags)
            {
                sb.Append(WebUtility.HtmlDecode(s.Substring(pos, m.Index - pos)));
                pos = m.Index + m.Length;
                string name = m.Groups[2].Value.ToLowerInvariant();
                bool close = m.Groups[1].Length > 0;
                if (name == "br" || (name == "p" || name == "div") && close) sb.Append('\n');
                else if (name == "a" && !close) { href = Href.Match(m.Groups[3].Value).Groups[1].Value; linkStart = sb.Length; }
                else if (name == "a" && href != null) { links?.Add(new MarkupLink { Start = linkStart, Length = sb.Length - linkStart, HRef = href }); href = null; }
            }
            sb.Append(WebUtility.HtmlDecode(s.Substring(pos)));
            return sb.ToString().TrimEnd('\n');
        }
    }
}

namespace DevComponents.DotNetBar.Metro.ColorTables
{
    public struct MetroColorGeneratorParameters
    {
        public MetroColorGeneratorParameters(Color canvasColor, Color baseColor) { CanvasColor = canvasColor; BaseColor = baseColor; }
        public Color CanvasColor { get; }
        public Color BaseColor { get; }
    }
}
