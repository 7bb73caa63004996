/*
 * Writes an XElement to an indented string with no XML declaration, through an XmlWriter over a
 * StringBuilder; the using block flushes the writer before the text is read.
 */
using System.Text;
using System.Xml.Linq;
using System.Xml;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// xml相关的扩增方法
    /// </summary>
    public static class XmlExtends
    {
        /// <summary>
        /// 用于把XElement对象按格式输出
        /// </summary>
        /// <param name="node"></param>
        /// <param name="check">是否检查字符</param>
        /// <returns></returns>
        public static string ToString(this XElement node,bool check)
        {
            StringBuilder stringBuilder = new StringBuilder();
            XmlWriterSettings xmlWriterSettings = new XmlWriterSettings();
            // With check false, characters that XML does not allow are not rejected with an
            // exception by the writer.
            xmlWriterSettings.CheckCharacters = check;

            xmlWriterSettings.OmitXmlDeclaration = true;
            xmlWriterSettings.Indent = true;
            using (XmlWriter xmlWriter = XmlWriter.Create(stringBuilder, xmlWriterSettings))
            {
                node.WriteTo(xmlWriter);
            }
            return stringBuilder.ToString();
        }
    }
}
