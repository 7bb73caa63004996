// Stand-in for the DevComponents UI library: the text markup of labels (<b>, <i>, <u>, <font size/color>,
// <br/>), drawn as runs of styled text.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.Text.RegularExpressions;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    internal static class Markup
    {
        private static readonly Regex Tag = new Regex(@"<(/?)(\w+)([^>]*?)(/?)>", RegexOptions.Compiled);
        private static readonly Regex Attr = new Regex(@"(\w+)\s*=\s*""([^""]*)""", RegexOptions.Compiled);

        public static bool IsMarkup(string text) => !string.IsNullOrEmpty(text) && text.IndexOf('<') >= 0 && Tag.IsMatch(text);

        private struct Run { public string Text; public Font Font; public Color Color; public bool Break; }

        private sealed class State { public FontStyle Style; public float Size; public Color Color; }

        /// <summary>Splits marked-up text into runs of one font and colour.</summary>
        private static List<Run> Parse(string text, Font baseFont, Color baseColor)
        {
            var runs = new List<Run>();
            var stack = new Stack<State>();
            var cur = new State { Style = baseFont.Style, Size = baseFont.Size, Color = baseColor };
            int pos = 0;
            foreach (Match m in Tag.Matches(text))
            {
                if (m.Index > pos) runs.Add(new Run { Text = System.Net.WebUtility.HtmlDecode(text.Substring(pos, m.Index - pos)), Font = new Font(baseFont.FontFamily, Math.Max(1f, cur.Size), cur.Style), Color = cur.Color });
                pos = m.Index + m.Length;
                string name = m.Groups[2].Value.ToLowerInvariant();
                bool closing = m.Groups[1].Value == "/";
                if (name == "br") { runs.Add(new Run { Break = true }); continue; }
                if (closing) { if (stack.Count > 0) cur = stack.Pop(); continue; }
                if (m.Groups[4].Value == "/") continue;
                stack.Push(cur);
                cur = new State { Style = cur.Style, Size = cur.Size, Color = cur.Color };
                // Any other tag name, such as a link, only pushes an unchanged copy of the state,
                // so its text is drawn like the text around it and clicking it does nothing. The
                // library's markup also has links, which raise MarkupLinkClick.
                if (name == "b") cur.Style |= FontStyle.Bold;
                else if (name == "i") cur.Style |= FontStyle.Italic;
                else if (name == "u") cur.Style |= FontStyle.Underline;
                else if (name == "font")
                    foreach (Match a in Attr.Matches(m.Groups[3].Value))
                    {
                        string v = a.Groups[2].Value;
                        if (a.Groups[1].Value.Equals("size", StringComparison.OrdinalIgnoreCase) && float.TryParse(v.TrimStart('+'), NumberStyles.Float, CultureInfo.InvariantCulture, out var sz))
                            cur.Size = v.StartsWith("+") || v.StartsWith("-") ? cur.Size + sz : sz;
                        else if (a.Groups[1].Value.Equals("color", StringComparison.OrdinalIgnoreCase))
                            try { cur.Color = ColorTranslator.FromHtml(v); } catch (Exception) { }
                    }
            }
            if (pos < text.Length) runs.Add(new Run { Text = System.Net.WebUtility.HtmlDecode(text.Substring(pos)), Font = new Font(baseFont.FontFamily, Math.Max(1f, cur.Size), cur.Style), Color = cur.Color });
            return runs;
        }

        /// <summary>Draws marked-up text in a rectangle, runs after one another, wrapping at the right edge.</summary>
        public static void Draw(Graphics g, string text, Font font, Color color, Rectangle r, bool wrap)
        {
            var runs = Parse(text, font, color);
            int x = r.X, y = r.Y, lineH = font.Height;
            const TextFormatFlags f = TextFormatFlags.NoPrefix | TextFormatFlags.NoPadding | TextFormatFlags.SingleLine;
            foreach (var run in runs)
            {
                if (run.Break) { x = r.X; y += lineH; lineH = font.Height; continue; }
                foreach (var piece in Pieces(run.Text))
                {
                    var sz = TextRenderer.MeasureText(g, piece, run.Font, new Size(int.MaxValue, int.MaxValue), f);
                    if (wrap && x > r.X && x + sz.Width > r.Right) { x = r.X; y += lineH; lineH = run.Font.Height; if (piece == " ") continue; }
                    TextRenderer.DrawText(g, piece, run.Font, new Point(x, y), run.Color, f);
                    x += sz.Width;
                    lineH = Math.Max(lineH, run.Font.Height);
                }
                run.Font.Dispose();
            }
        }

        /// <summary>Words and spaces; each CJK character stands alone so such text can wrap anywhere.</summary>
        private static IEnumerable<string> Pieces(string s)
        {
            int start = 0;
            for (int i = 0; i < s.Length; i++)
            {
                bool cjk = s[i] >= 0x2E80;
                if (s[i] == ' ' || cjk)
                {
                    if (i > start) yield return s.Substring(start, i - start);
                    yield return s[i].ToString();
                    start = i + 1;
                }
            }
            if (start < s.Length) yield return s.Substring(start);
        }
    }
}
