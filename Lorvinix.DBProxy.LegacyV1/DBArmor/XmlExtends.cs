/*
 * Renders an XElement as indented text without an XML declaration.
 */
using System.Text;
using System.Xml;
using System.Xml.Linq;

namespace Lorvinix.DBProxy.DBArmor
{
    public static class XmlExtends
    {
        /// <summary>
        /// The check flag sets CheckCharacters; false skips the writer's check for characters that
        /// are invalid in XML.
        /// </summary>
        public static string ToString(this XElement node, bool check)
        {
            var setting = new StringBuilder();
            using (var xw = XmlWriter.Create(setting, new XmlWriterSettings
            {
                CheckCharacters = check,
                OmitXmlDeclaration = true,
                Indent = true
            }))
            {
                node.WriteTo(xw);
            }
            // The builder is read only after disposal, which flushes the writer's buffered output.
            return setting.ToString();
        }

    }

}
