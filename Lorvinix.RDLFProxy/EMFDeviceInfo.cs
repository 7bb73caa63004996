using System.Globalization;
using System.Text;

namespace Lorvinix.RDLFProxy
{
    /// <summary>
    /// The device info of a page rendering (margins in inches, landscape A4 when asked), as the
    /// &lt;DeviceInfo&gt; text that LocalReport.Render and the viewer's export take (ToString).
    /// </summary>
    public class EMFDeviceInfo
    {
        public double MarginTop { get; set; } = 0.5;
        public double MarginLeft { get; set; } = 0.5;
        public double MarginRight { get; set; } = 0.5;
        public double MarginBottom { get; set; } = 0.5;
        /// <summary>Turns the page: the A4 sheet is laid out 11.69in wide and 8.27in high.</summary>
        public bool Landscape { get; set; }

        private static string inch(double value) => value.ToString("0.###", CultureInfo.InvariantCulture) + "in";

        public override string ToString()
        {
            var text = new StringBuilder("<DeviceInfo><OutputFormat>EMF</OutputFormat>");
            if (Landscape)
                text.Append("<PageWidth>11.69in</PageWidth><PageHeight>8.27in</PageHeight>");
            text.Append("<MarginTop>").Append(inch(MarginTop)).Append("</MarginTop>");
            text.Append("<MarginLeft>").Append(inch(MarginLeft)).Append("</MarginLeft>");
            text.Append("<MarginRight>").Append(inch(MarginRight)).Append("</MarginRight>");
            text.Append("<MarginBottom>").Append(inch(MarginBottom)).Append("</MarginBottom>");
            return text.Append("</DeviceInfo>").ToString();
        }
    }
}
