// Stand-in for Microsoft.Reporting.WinForms (ReportViewer), which can't be had here: lays an .rdlc report
// out plainly as positioned boxes (page header, body, page footer; text boxes, rectangles, lines, and
// Tablix / Table with static and detail rows) at 96 pixels an inch, paints them, and cuts them into pages.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Xml.Linq;

namespace Microsoft.Reporting.WinForms
{
    /// <summary>Reading RDL XML by local names, so every RDL schema version reads alike.</summary>
    internal static class Rdl
    {
        public static XElement child(XElement e, string name)
        {
            return e?.Elements().FirstOrDefault(c => c.Name.LocalName == name);
        }

        public static IEnumerable<XElement> children(XElement e, string name)
        {
            return e == null ? Enumerable.Empty<XElement>() : e.Elements().Where(c => c.Name.LocalName == name);
        }

        public static string text(XElement e, string name)
        {
            return child(e, name)?.Value;
        }

        /// <summary>An RDL size ("1in", "2.5cm", "10mm", "12pt", "1pc"; a bare number is inches) in pixels at 96 an inch.</summary>
        public static float size(string value, float fallback = 0)
        {
            if (string.IsNullOrWhiteSpace(value)) return fallback;
            value = value.Trim();
            int i = 0;
            while (i < value.Length && (char.IsDigit(value[i]) || value[i] == '.' || value[i] == '-')) i++;
            if (!float.TryParse(value.Substring(0, i), NumberStyles.Float, CultureInfo.InvariantCulture, out float n)) return fallback;
            switch (value.Substring(i).Trim().ToLowerInvariant())
            {
                case "cm": return n * 96f / 2.54f;
                case "mm": return n * 96f / 25.4f;
                case "pt": return n * 96f / 72f;
                case "pc": return n * 16f;
                default: return n * 96f;
            }
        }
    }

    internal sealed class ReportBox
    {
        public RectangleF Bounds;
        public string Text;
        public object Value;
        public string FontFamily = "Arial";
        public float FontSize = 10f;
        public FontStyle FontStyle = FontStyle.Regular;
        public Color Color = Color.Black;
        public Color Back = Color.Empty;
        public Color BorderColor = Color.Empty;
        public StringAlignment Align = StringAlignment.Near;
        public StringAlignment VAlign = StringAlignment.Near;
        public bool IsLine;
        public string Format;
        public const float Padding = 2f * 96f / 72f;

        public Font font()
        {
            try { return new Font(FontFamily, FontSize, FontStyle); }
            catch (ArgumentException) { return new Font(System.Drawing.FontFamily.GenericSansSerif, FontSize, FontStyle); }
        }
    }

    internal sealed class ReportLayout
    {
        public readonly List<ReportBox> Boxes = new List<ReportBox>();
        public float Width;
        public float Height;

        /// <summary>A layout that only shows a message, for a report that could not be processed.</summary>
        public static ReportLayout message(string text)
        {
            var layout = new ReportLayout { Width = 600, Height = 60 };
            layout.Boxes.Add(new ReportBox { Bounds = new RectangleF(10, 10, 580, 40), Text = text, Color = Color.DarkRed });
            return layout;
        }

        public void paint(Graphics g)
        {
            g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias;
            foreach (ReportBox b in Boxes)
            {
                RectangleF r = b.Bounds;
                if (b.IsLine)
                {
                    using (var pen = new Pen(b.BorderColor.IsEmpty ? Color.Black : b.BorderColor))
                        g.DrawLine(pen, r.Left, r.Top, r.Right, r.Bottom);
                    continue;
                }
                if (!b.Back.IsEmpty)
                    using (var brush = new SolidBrush(b.Back)) g.FillRectangle(brush, r);
                if (!string.IsNullOrEmpty(b.Text))
                {
                    using (Font f = b.font())
                    using (var brush = new SolidBrush(b.Color))
                    using (var format = new StringFormat { Alignment = b.Align, LineAlignment = b.VAlign, Trimming = StringTrimming.Word })
                    {
                        RectangleF inner = RectangleF.Inflate(r, -ReportBox.Padding, -ReportBox.Padding);
                        g.DrawString(b.Text, f, brush, inner, format);
                    }
                }
                if (!b.BorderColor.IsEmpty)
                    using (var pen = new Pen(b.BorderColor)) g.DrawRectangle(pen, r.X, r.Y, r.Width, r.Height);
            }
        }

        /// <summary>Cuts the layout into page-high slices (top, bottom), not through a text box where it can help it.</summary>
        public List<KeyValuePair<float, float>> pages(float pageHeight)
        {
            var result = new List<KeyValuePair<float, float>>();
            float top = 0;
            while (top < Height)
            {
                float cut = top + pageHeight;
                if (cut >= Height)
                {
                    cut = Height;
                }
                else
                {
                    bool moved = true;
                    while (moved)
                    {
                        moved = false;
                        foreach (ReportBox b in Boxes)
                        {
                            RectangleF r = b.Bounds;
                            if (b.IsLine || string.IsNullOrEmpty(b.Text) || r.Top <= top + 0.5f || r.Top >= cut - 0.5f || r.Bottom <= cut + 0.5f) continue;
                            cut = r.Top;
                            moved = true;
                        }
                    }
                }
                result.Add(new KeyValuePair<float, float>(top, cut));
                top = cut;
            }
            if (result.Count == 0) result.Add(new KeyValuePair<float, float>(0, Math.Max(1, Height)));
            return result;
        }
    }

    /// <summary>Page size and margins in pixels at 96 an inch, from the report's Page and the device info.</summary>
    internal sealed class PageSetup
    {
        public float Width = 8.5f * 96, Height = 11f * 96;
        public float Left = 48, Top = 48, Right = 48, Bottom = 48;

        public static PageSetup fromDefinition(XElement root)
        {
            XElement section = Rdl.child(Rdl.child(root, "ReportSections"), "ReportSection");
            XElement page = Rdl.child(section, "Page") ?? Rdl.child(root, "Page");
            var setup = new PageSetup();
            string get(string name) => Rdl.text(page, name) ?? Rdl.text(root, name);
            setup.Width = Rdl.size(get("PageWidth"), setup.Width);
            setup.Height = Rdl.size(get("PageHeight"), setup.Height);
            setup.Left = Rdl.size(get("LeftMargin"), setup.Left);
            setup.Top = Rdl.size(get("TopMargin"), setup.Top);
            setup.Right = Rdl.size(get("RightMargin"), setup.Right);
            setup.Bottom = Rdl.size(get("BottomMargin"), setup.Bottom);
            return setup;
        }

        /// <summary>Device info: &lt;DeviceInfo&gt; with PageWidth, PageHeight, MarginTop/Left/Right/Bottom (e.g. "0.15in").</summary>
        public void applyDeviceInfo(string deviceInfo)
        {
            if (string.IsNullOrWhiteSpace(deviceInfo)) return;
            foreach (XElement e in XElement.Parse(deviceInfo).Elements())
            {
                switch (e.Name.LocalName)
                {
                    case "PageWidth": Width = Rdl.size(e.Value, Width); break;
                    case "PageHeight": Height = Rdl.size(e.Value, Height); break;
                    case "MarginLeft": Left = Rdl.size(e.Value, Left); break;
                    case "MarginTop": Top = Rdl.size(e.Value, Top); break;
                    case "MarginRight": Right = Rdl.size(e.Value, Right); break;
                    case "MarginBottom": Bottom = Rdl.size(e.Value, Bottom); break;
                }
            }
        }
    }

    /// <summary>Evaluates the report definition against its data into a ReportLayout.</summary>
    internal sealed class LayoutBuilder
    {
        private readonly XElement _root;
        private readonly ReportData _data;
        private readonly ReportLayout _layout = new ReportLayout();
        private readonly Bitmap _measureImage = new Bitmap(1, 1);
        private readonly Graphics _measure;

        public LayoutBuilder(XElement root, ReportData data)
        {
            _root = root;
            _data = data;
            _measure = Graphics.FromImage(_measureImage);
        }

        public ReportLayout build()
        {
            try
            {
                XElement section = Rdl.child(Rdl.child(_root, "ReportSections"), "ReportSection") ?? _root;
                XElement page = Rdl.child(section, "Page") ?? Rdl.child(_root, "Page") ?? _root;
                var scope = new EvalContext(_data, _data.DefaultDataSet);
                float y = 0;
                // The page header and footer are laid out once, above and below the body, so after
                // pages() cuts the layout the header shows only on the first page and the footer
                // only on the last; ReportViewer prints them on each page of the report.
                foreach (XElement part in new[] { Rdl.child(page, "PageHeader"), Rdl.child(section, "Body"), Rdl.child(page, "PageFooter") })
                {
                    if (part == null) continue;
                    y += Math.Max(Rdl.size(Rdl.text(part, "Height")), items(part, 0, y, scope));
                }
                _layout.Height = y;
                _layout.Width = Math.Max(Rdl.size(Rdl.text(section, "Width")), _layout.Boxes.Select(b => b.Bounds.Right).DefaultIfEmpty(0).Max());
                return _layout;
            }
            finally
            {
                _measure.Dispose();
                _measureImage.Dispose();
            }
        }

        /// <summary>Lays out the ReportItems of a container; items below one that grew move down with it. Returns the height used.</summary>
        private float items(XElement container, float x, float y, EvalContext scope)
        {
            var grown = new List<KeyValuePair<float, float>>();
            float bottom = 0;
            foreach (XElement item in Rdl.child(container, "ReportItems")?.Elements().OrderBy(e => Rdl.size(Rdl.text(e, "Top"))) ?? Enumerable.Empty<XElement>())
            {
                float top = Rdl.size(Rdl.text(item, "Top")), left = Rdl.size(Rdl.text(item, "Left"));
                float width = Rdl.size(Rdl.text(item, "Width")), height = Rdl.size(Rdl.text(item, "Height"));
                float shift = grown.Where(g => g.Key <= top + 0.5f).Sum(g => g.Value);
                float used = reportItem(item, new RectangleF(x + left, y + top + shift, width, height), scope);
                if (used > height) grown.Add(new KeyValuePair<float, float>(top + height, used - height));
                bottom = Math.Max(bottom, top + shift + used);
            }
            return bottom;
        }

        private float reportItem(XElement item, RectangleF r, EvalContext scope)
        {
            switch (item.Name.LocalName)
            {
                case "Textbox":
                    return textbox(item, r, scope).Bounds.Height;
                case "Tablix":
                case "Table":
                    return table(item, r.X, r.Y, scope);
                case "Rectangle":
                    ReportBox frame = styled(item, r, scope);
                    _layout.Boxes.Add(frame);
                    frame.Bounds.Height = Math.Max(r.Height, items(item, r.X, r.Y, scope));
                    return frame.Bounds.Height;
                case "Line":
                    ReportBox line = styled(item, r, scope);
                    line.IsLine = true;
                    _layout.Boxes.Add(line);
                    return r.Height;
                // Items such as Image, Chart or Subreport become a gray box with the element's
                // name in brackets here, where ReportViewer renders the item itself.
                default:
                    _layout.Boxes.Add(new ReportBox { Bounds = r, Text = "[" + item.Name.LocalName + "]", Color = Color.Gray, BorderColor = Color.Gray });
                    return r.Height;
            }
        }

        /// <summary>Style values of an element's Style (later ones given override earlier); "=..." values are evaluated.</summary>
        private static Dictionary<string, string> styles(EvalContext scope, params XElement[] owners)
        {
            var result = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
            foreach (XElement owner in owners)
            {
                XElement style = Rdl.child(owner, "Style");
                if (style == null) continue;
                foreach (XElement s in style.Elements())
                {
                    string name = s.Name.LocalName, value = s.Value;
                    if (name == "Border")
                    {
                        string borderColor = Rdl.text(s, "Color");
                        if (borderColor != null) result["BorderColor"] = borderColor;
                        name = "BorderStyle";
                        value = Rdl.text(s, "Style");
                    }
                    else if (name == "BorderStyle" || name == "BorderColor")
                    {
                        value = Rdl.text(s, "Default");
                    }
                    if (value == null) continue;
                    if (value.StartsWith("="))
                    {
                        Expr e = ReportExpression.compile(value);
                        try { value = e == null ? null : ReportExpression.str(e(scope)); }
                        catch (ReportDataException) { throw; }
                        catch (Exception) { value = null; }
                    }
                    if (value != null) result[name] = value;
                }
            }
            return result;
        }

        private ReportBox styled(XElement item, RectangleF r, EvalContext scope, params XElement[] more)
        {
            var owners = new List<XElement> { item };
            owners.AddRange(more);
            Dictionary<string, string> s = styles(scope, owners.ToArray());
            var box = new ReportBox { Bounds = r };
            string v;
            if (s.TryGetValue("FontFamily", out v)) box.FontFamily = v;
            if (s.TryGetValue("FontSize", out v)) box.FontSize = Rdl.size(v, 10f * 96 / 72) * 72f / 96f;
            if (s.TryGetValue("FontWeight", out v) && (v.IndexOf("Bold", StringComparison.OrdinalIgnoreCase) >= 0 || v == "Heavy" || v == "Black")) box.FontStyle |= FontStyle.Bold;
            if (s.TryGetValue("FontStyle", out v) && v == "Italic") box.FontStyle |= FontStyle.Italic;
            if (s.TryGetValue("Color", out v)) box.Color = color(v, box.Color);
            if (s.TryGetValue("BackgroundColor", out v)) box.Back = color(v, Color.Empty);
            if (s.TryGetValue("BorderStyle", out v) && v != "None") box.BorderColor = color(s.TryGetValue("BorderColor", out string bc) ? bc : null, Color.Black);
            if (item.Name.LocalName == "Line" && box.BorderColor.IsEmpty) box.BorderColor = Color.Black;
            if (s.TryGetValue("TextAlign", out v))
                box.Align = v == "Center" ? StringAlignment.Center : v == "Right" ? StringAlignment.Far : v == "Left" ? StringAlignment.Near : box.Align;
            if (s.TryGetValue("VerticalAlign", out v))
                box.VAlign = v == "Middle" ? StringAlignment.Center : v == "Bottom" ? StringAlignment.Far : StringAlignment.Near;
            if (s.TryGetValue("Format", out v)) box.Format = v;
            return box;
        }

        private static Color color(string value, Color fallback)
        {
            if (string.IsNullOrEmpty(value)) return fallback;
            try { return ColorTranslator.FromHtml(value.Replace("Grey", "Gray")); }
            catch (Exception) { return fallback; }
        }

        /// <summary>A text box: its value (2008+ paragraphs and text runs, or the 2005 Value) evaluated, formatted and measured.</summary>
        private ReportBox textbox(XElement tb, RectangleF r, EvalContext scope, bool add = true)
        {
            List<XElement> paragraphs = Rdl.children(Rdl.child(tb, "Paragraphs"), "Paragraph").ToList();
            List<List<XElement>> runs = paragraphs.Select(p => Rdl.children(Rdl.child(p, "TextRuns"), "TextRun").ToList()).ToList();
            XElement firstParagraph = paragraphs.FirstOrDefault();
            XElement firstRun = runs.SelectMany(x => x).FirstOrDefault();
            ReportBox box = styled(tb, r, scope, firstParagraph, firstRun);
            string fmt = box.Format;
            if (paragraphs.Count == 0)
            {
                box.Text = value(Rdl.text(tb, "Value"), scope, fmt, out box.Value);
            }
            else
            {
                box.Text = string.Join("\n", runs.Select(p => string.Concat(p.Select(run =>
                    value(Rdl.text(run, "Value"), scope, styles(scope, run).TryGetValue("Format", out string f) ? f : fmt, out box.Value)))));
                if (runs.Sum(p => p.Count) != 1) box.Value = box.Text;
            }
            bool general = !styles(scope, tb, firstParagraph, firstRun).ContainsKey("TextAlign");
            if (general && (ReportExpression.isNumber(box.Value) || box.Value is DateTime)) box.Align = StringAlignment.Far;
            if (!string.IsNullOrEmpty(box.Text) && r.Width > 2 * ReportBox.Padding)
            {
                using (Font f = box.font())
                {
                    SizeF needed = _measure.MeasureString(box.Text, f, (int)(r.Width - 2 * ReportBox.Padding));
                    box.Bounds.Height = Math.Max(r.Height, (float)Math.Ceiling(needed.Height) + 2 * ReportBox.Padding);
                }
            }
            if (add) _layout.Boxes.Add(box);
            return box;
        }

        private static string value(string expression, EvalContext scope, string fmt, out object raw)
        {
            raw = null;
            Expr e = ReportExpression.compile(expression);
            if (e == null) return expression;
            try
            {
                raw = e(scope);
                return ReportExpression.format(raw, fmt);
            }
            catch (ReportDataException)
            {
                throw;
            }
            catch (Exception)
            {
                return "#Error";
            }
        }

        private sealed class TableRow
        {
            public float Height;
            public bool Detail;
            public readonly List<KeyValuePair<XElement, int>> Cells = new List<KeyValuePair<XElement, int>>();
        }

        /// <summary>A Tablix (RDL 2008+) or Table (RDL 2005): static rows once, detail rows once a data row.</summary>
        private float table(XElement item, float x, float y, EvalContext outer)
        {
            var widths = new List<float>();
            var rows = new List<TableRow>();
            if (item.Name.LocalName == "Tablix")
            {
                XElement body = Rdl.child(item, "TablixBody");
                widths.AddRange(Rdl.children(Rdl.child(body, "TablixColumns"), "TablixColumn").Select(c => Rdl.size(Rdl.text(c, "Width"))));
                // A row under any member with a Group is repeated once per data row in this stub,
                // with no group expressions, sorting or group headers applied, and the column
                // hierarchy is not read at all; ReportViewer forms one instance per distinct group
                // value and expands column groups too.
                List<bool> detail = leafMembers(Rdl.child(Rdl.child(item, "TablixRowHierarchy"), "TablixMembers"), false);
                int index = 0;
                foreach (XElement row in Rdl.children(Rdl.child(body, "TablixRows"), "TablixRow"))
                {
                    var spec = new TableRow { Height = Rdl.size(Rdl.text(row, "Height")), Detail = index < detail.Count && detail[index] };
                    foreach (XElement cell in Rdl.children(Rdl.child(row, "TablixCells"), "TablixCell"))
                    {
                        XElement contents = Rdl.child(cell, "CellContents");
                        int.TryParse(Rdl.text(contents, "ColSpan"), out int span);
                        spec.Cells.Add(new KeyValuePair<XElement, int>(contents?.Elements().FirstOrDefault(e => e.Name.LocalName != "ColSpan" && e.Name.LocalName != "RowSpan"), Math.Max(1, span)));
                    }
                    rows.Add(spec);
                    index++;
                }
            }
            else
            {
                widths.AddRange(Rdl.children(Rdl.child(item, "TableColumns"), "TableColumn").Select(c => Rdl.size(Rdl.text(c, "Width"))));
                foreach (string part in new[] { "Header", "Details", "Footer" })
                {
                    foreach (XElement row in Rdl.children(Rdl.child(Rdl.child(item, part), "TableRows"), "TableRow"))
                    {
                        var spec = new TableRow { Height = Rdl.size(Rdl.text(row, "Height")), Detail = part == "Details" };
                        foreach (XElement cell in Rdl.children(Rdl.child(row, "TableCells"), "TableCell"))
                        {
                            int.TryParse(Rdl.text(cell, "ColSpan"), out int span);
                            spec.Cells.Add(new KeyValuePair<XElement, int>(Rdl.child(cell, "ReportItems")?.Elements().FirstOrDefault(), Math.Max(1, span)));
                        }
                        rows.Add(spec);
                    }
                }
            }

            string dataSet = Rdl.text(item, "DataSetName") ?? outer.Scope;
            var scope = new EvalContext(_data, dataSet);
            IList<object> data = rows.Any(r => r.Detail) ? _data.dataSet(dataSet).Rows : new List<object>();
            float cy = y;
            foreach (TableRow spec in rows)
            {
                if (!spec.Detail)
                    cy += tableRow(spec, widths, x, cy, scope);
                else
                    foreach (object row in data)
                        cy += tableRow(spec, widths, x, cy, new EvalContext(_data, dataSet, row, true));
            }
            return cy - y;
        }

        /// <summary>For each leaf row member in order: whether it (or a member above it) is a group, i.e. repeats a data row.</summary>
        private static List<bool> leafMembers(XElement members, bool grouped)
        {
            var result = new List<bool>();
            foreach (XElement m in Rdl.children(members, "TablixMember"))
            {
                bool g = grouped || Rdl.child(m, "Group") != null;
                XElement inner = Rdl.child(m, "TablixMembers");
                if (inner != null) result.AddRange(leafMembers(inner, g));
                else result.Add(g);
            }
            return result;
        }

        private float tableRow(TableRow spec, List<float> widths, float x, float y, EvalContext scope)
        {
            var boxes = new List<ReportBox>();
            int column = 0;
            float cx = x;
            foreach (KeyValuePair<XElement, int> cell in spec.Cells)
            {
                float w = widths.Skip(column).Take(cell.Value).Sum();
                var r = new RectangleF(cx, y, w, spec.Height);
                if (cell.Key != null && cell.Key.Name.LocalName == "Textbox") boxes.Add(textbox(cell.Key, r, scope, false));
                else if (cell.Key != null) boxes.Add(styled(cell.Key, r, scope));
                column += cell.Value;
                cx += w;
            }
            float height = boxes.Select(b => b.Bounds.Height).DefaultIfEmpty(spec.Height).Max();
            foreach (ReportBox b in boxes) b.Bounds.Height = height;
            _layout.Boxes.AddRange(boxes);
            return height;
        }
    }
}
