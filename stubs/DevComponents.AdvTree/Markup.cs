// Stand-in for DevComponents AdvTree: the text markup RenleLor puts in node texts (<b>, <i>, <br/>), written from RenleLor's callers.
using System;
using System.Drawing;
using System.Text.RegularExpressions;
using System.Windows.Forms;

namespace DevComponents.AdvTree
{
    static class Markup
    {
        static readonly Regex Tag = new Regex(@"<(/?)(b|i|br)\s*/?>", RegexOptions.IgnoreCase | RegexOptions.Compiled);
        const TextFormatFlags Flags = TextFormatFlags.NoPrefix | TextFormatFlags.NoPadding | TextFormatFlags.SingleLine;

        internal static string Plain(string s) => s.IndexOf('<') < 0 ? s : Tag.Replace(s, m => m.Groups[2].Value.Length == 2 ? " " : "");

        internal static int Lines(string s)
        {
            int n = 1;
            if (s.IndexOf('<') >= 0) foreach (Match m in Tag.Matches(s)) if (m.Groups[2].Value.Length == 2) n++;
            return n;
        }

        /// <summary>Draws the text at (x, y) when g is given, else only measures it; returns the width of its widest line.</summary>
        internal static int Render(Graphics g, string s, Font font, Color color, int x, int y, int lineHeight)
        {
            int cx = x, w = 0, pos = 0;
            var style = font.Style;
            for (var m = Tag.Match(s); ; m = m.NextMatch())
            {
                int end = m.Success ? m.Index : s.Length;
                if (end > pos)
                {
                    var run = s.Substring(pos, end - pos);
                    var f = style == font.Style ? font : new Font(font, style);
                    if (g != null) TextRenderer.DrawText(g, run, f, new Point(cx, y), color, Flags);
                    cx += TextRenderer.MeasureText(run, f, Size.Empty, Flags).Width;
                    if (f != font) f.Dispose();
                }
                if (!m.Success) break;
                pos = m.Index + m.Length;
                var tag = m.Groups[2].Value.ToLowerInvariant();
                if (tag == "br") { w = Math.Max(w, cx - x); cx = x; y += lineHeight; continue; }
                var bit = tag == "b" ? FontStyle.Bold : FontStyle.Italic;
                style = m.Groups[1].Length > 0 ? (style & ~bit) | (font.Style & bit) : style | bit;
            }
            return Math.Max(w, cx - x);
        }
    }
}
