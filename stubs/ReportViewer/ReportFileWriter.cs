// Stand-in for Microsoft.Reporting.WinForms (ReportViewer), which can't be had here: writes a laid-out
// report as PDF (each page an image of the plain rendering), as an Excel sheet (SpreadsheetML 2003 XML,
// one row for each line of text boxes) and as PNG pages.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Security;
using System.Text;

namespace Microsoft.Reporting.WinForms
{
    internal static class ReportFileWriter
    {
        private const float Zoom = 2f;

        /// <summary>The page images (at twice 96 pixels an inch) and where each goes on its page.</summary>
        private static IEnumerable<Bitmap> pageImages(ReportLayout layout, PageSetup page)
        {
            float printWidth = page.Width - page.Left - page.Right, printHeight = page.Height - page.Top - page.Bottom;
            float scale = layout.Width > printWidth ? printWidth / layout.Width : 1f;
            foreach (KeyValuePair<float, float> slice in layout.pages(printHeight / scale))
            {
                int w = Math.Max(1, (int)Math.Ceiling(layout.Width * scale * Zoom));
                int h = Math.Max(1, (int)Math.Ceiling((slice.Value - slice.Key) * scale * Zoom));
                var bmp = new Bitmap(w, h);
                bmp.SetResolution(96 * Zoom, 96 * Zoom);
                using (Graphics g = Graphics.FromImage(bmp))
                {
                    g.Clear(Color.White);
                    g.PageUnit = GraphicsUnit.Pixel;
                    g.ScaleTransform(scale * Zoom, scale * Zoom);
                    g.TranslateTransform(0, -slice.Key);
                    layout.paint(g);
                }
                yield return bmp;
            }
        }

        public static IEnumerable<byte[]> pagePngs(ReportLayout layout, PageSetup page)
        {
            foreach (Bitmap bmp in pageImages(layout, page))
            {
                using (bmp)
                using (var ms = new MemoryStream())
                {
                    bmp.Save(ms, ImageFormat.Png);
                    yield return ms.ToArray();
                }
            }
        }

        /// <summary>
        /// Each page goes into the PDF as a single JPEG (quality 90) placed over the print area, so
        /// the text in it can't be selected or searched, unlike ReportViewer's PDF renderer, which
        /// writes the text itself with its fonts.
        /// </summary>
        public static byte[] pdf(ReportLayout layout, PageSetup page)
        {
            ImageCodecInfo jpeg = ImageCodecInfo.GetImageEncoders().First(c => c.FormatID == ImageFormat.Jpeg.Guid);
            var quality = new EncoderParameters(1);
            quality.Param[0] = new EncoderParameter(System.Drawing.Imaging.Encoder.Quality, 90L);
            var images = new List<KeyValuePair<Size, byte[]>>();
            foreach (Bitmap bmp in pageImages(layout, page))
            {
                using (bmp)
                using (var ms = new MemoryStream())
                {
                    bmp.Save(ms, jpeg, quality);
                    images.Add(new KeyValuePair<Size, byte[]>(bmp.Size, ms.ToArray()));
                }
            }

            // Points are 72 an inch; the layout is 96 an inch and the images twice that.
            string pt(float px) => (px * 0.75f).ToString("0.##", CultureInfo.InvariantCulture);
            var output = new MemoryStream();
            var offsets = new List<long>();
            void write(string s) { byte[] b = Encoding.ASCII.GetBytes(s); output.Write(b, 0, b.Length); }
            void obj(string body, byte[] stream = null)
            {
                offsets.Add(output.Position);
                write(offsets.Count + " 0 obj\n" + body);
                if (stream != null)
                {
                    write("\nstream\n");
                    output.Write(stream, 0, stream.Length);
                    write("\nendstream");
                }
                write("\nendobj\n");
            }

            write("%PDF-1.4\n");
            obj("<< /Type /Catalog /Pages 2 0 R >>");
            obj("<< /Type /Pages /Kids [" + string.Join(" ", images.Select((_, i) => (3 + 3 * i) + " 0 R")) + "] /Count " + images.Count + " >>");
            for (int i = 0; i < images.Count; i++)
            {
                Size size = images[i].Key;
                float w = size.Width / Zoom, h = size.Height / Zoom;
                obj("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 " + pt(page.Width) + " " + pt(page.Height) + "] /Resources << /XObject << /Im0 "
                    + (5 + 3 * i) + " 0 R >> >> /Contents " + (4 + 3 * i) + " 0 R >>");
                byte[] content = Encoding.ASCII.GetBytes("q " + pt(w) + " 0 0 " + pt(h) + " " + pt(page.Left) + " " + pt(page.Height - page.Top - h) + " cm /Im0 Do Q");
                obj("<< /Length " + content.Length + " >>", content);
                obj("<< /Type /XObject /Subtype /Image /Width " + size.Width + " /Height " + size.Height
                    + " /ColorSpace /DeviceRGB /BitsPerComponent 8 /Filter /DCTDecode /Length " + images[i].Value.Length + " >>", images[i].Value);
            }
            long xref = output.Position;
            write("xref\n0 " + (offsets.Count + 1) + "\n0000000000 65535 f \n");
            foreach (long o in offsets) write(o.ToString("0000000000") + " 00000 n \n");
            write("trailer\n<< /Size " + (offsets.Count + 1) + " /Root 1 0 R >>\nstartxref\n" + xref + "\n%%EOF\n");
            return output.ToArray();
        }

        /// <summary>Text boxes on one line (same top) make a row; each distinct left edge is a column.</summary>
        public static byte[] excel(ReportLayout layout, string sheetName)
        {
            List<ReportBox> boxes = layout.Boxes.Where(b => !b.IsLine && !string.IsNullOrEmpty(b.Text)).ToList();
            List<int> columns = boxes.Select(b => (int)Math.Round(b.Bounds.Left)).Distinct().OrderBy(l => l).ToList();
            var sb = new StringBuilder();
            sb.Append("<?xml version=\"1.0\" encoding=\"utf-8\"?>\n<?mso-application progid=\"Excel.Sheet\"?>\n");
            sb.Append("<Workbook xmlns=\"urn:schemas-microsoft-com:office:spreadsheet\" xmlns:ss=\"urn:schemas-microsoft-com:office:spreadsheet\">\n");
            string name = new string((sheetName ?? "Report").Where(ch => "[]:*?/\\".IndexOf(ch) < 0).Take(31).ToArray());
            sb.Append("<Worksheet ss:Name=\"" + SecurityElement.Escape(name.Length == 0 ? "Report" : name) + "\"><Table>\n");
            foreach (var line in boxes.GroupBy(b => (int)Math.Round(b.Bounds.Top)).OrderBy(g => g.Key))
            {
                sb.Append("<Row>");
                foreach (ReportBox b in line.OrderBy(b => b.Bounds.Left))
                {
                    int index = columns.IndexOf((int)Math.Round(b.Bounds.Left)) + 1;
                    bool number = ReportExpression.isNumber(b.Value) && string.IsNullOrEmpty(b.Format);
                    string data = number ? Convert.ToString(b.Value, CultureInfo.InvariantCulture) : b.Text;
                    sb.Append("<Cell ss:Index=\"" + index + "\"><Data ss:Type=\"" + (number ? "Number" : "String") + "\">" + SecurityElement.Escape(data) + "</Data></Cell>");
                }
                sb.Append("</Row>\n");
            }
            sb.Append("</Table></Worksheet></Workbook>\n");
            return new UTF8Encoding(false).GetBytes(sb.ToString());
        }
    }
}
