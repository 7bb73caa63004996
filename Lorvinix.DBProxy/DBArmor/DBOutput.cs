/*
 * Turns a list of entities into an XML element through reflection over T's public properties, with
 * one "Item" child per entity. Each item first gets the attribute of the first readable property
 * that carries both DBKey and DBField. It then gets one attribute for each other readable DBField
 * property. An attribute is named after its property, or after the DBField database name when
 * pUseDatabaseName is true and that name is non-empty. ToXElementString renders the result through
 * XmlExtends.ToString with character checking turned off.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.Xml;
using System.Xml.Linq;
using System.Reflection;

namespace Lorvinix.DBProxy.DBArmor
{
    public class DBOutput<T> where T : EntityBase, new()
    {
        DbArmorBase<T> _armor; //db存取工具

        public DBOutput(DbArmorBase<T> pArmor) {
            _armor = pArmor;
        }

        /// <summary>
        /// Throws if T has no public properties at all. The missing-key check runs per entity, so
        /// an empty pLists returns an empty root element without error.
        /// </summary>
        public XElement ToXElement(List<T> pLists, String pRoot = "Result",bool pUseDatabaseName = false) {
            Type mTypeName = typeof(T);
            PropertyInfo[] mInfos=mTypeName.GetProperties();
            if (mInfos == null || mInfos.Length == 0) {
                throw new Exception("数据类型不对,无法输出");
            }
            XElement mResult = new XElement(pRoot);
            foreach (EntityBase entity in pLists) {
                XElement mItem = new XElement("Item");                
                string mKeyName = string.Empty;
                foreach (PropertyInfo info in mInfos)
                {
                    // Because of the break below, only the first property in reflection order that
                    // carries both attributes is used as the key. IsDefined also looks at
                    // inherited attributes.
                    if (info.CanRead && info.IsDefined(typeof(DBKeyAttribute), true) && info.IsDefined(typeof(DBFieldAttribute), true))
                    {
                        DBFieldAttribute field = Attribute.GetCustomAttribute(info, typeof(DBFieldAttribute)) as DBFieldAttribute;
                        string mFieldName = info.Name;

                        if (field != null)
                        {
                            mFieldName = info.Name;
                            if (pUseDatabaseName == true)
                            {
                                if (!string.IsNullOrEmpty(field.mDBFiledName))
                                {
                                    mFieldName = field.mDBFiledName;
                                }
                            }
                            Object mValue = info.GetValue(entity,null);
                            mItem.Add(new XAttribute(mFieldName, getValueString(mValue)));
                            // Records the output name, not the property, so the second loop skips
                            // by name. Example: with key Id and pUseDatabaseName true, another
                            // field whose database name is "Id" is skipped as well.
                            mKeyName = mFieldName;
                            break;
                        }
                    }
                }
                if (mKeyName == string.Empty)
                {
                    throw new DBProxyException("Output.ToElement方法输出必须使用DBKey定义一个关键字段");
                }

                foreach (PropertyInfo info in mInfos) {
                    if (info.CanRead && info.IsDefined(typeof(DBFieldAttribute), true))
                    {
                        DBFieldAttribute field = Attribute.GetCustomAttribute(info, typeof(DBFieldAttribute)) as DBFieldAttribute;
                        string mFieldName = info.Name;

                        if (field != null)
                        {
                            mFieldName = info.Name;
                            if (pUseDatabaseName == true) {
                                if (!string.IsNullOrEmpty(field.mDBFiledName)) {
                                    mFieldName = field.mDBFiledName;
                                }
                            }
                            if (mFieldName != mKeyName) {
                                Object mValue = info.GetValue(entity,null);
                                mItem.Add(new XAttribute(mFieldName, getValueString(mValue)));
                            }
                        }
                    }                  
                }
                mResult.Add(mItem);                
            }
            return (mResult);
        }

        /// <summary>
        /// object转string，统一用于Output
        /// </summary>
        /// <param name="pValue"></param>
        /// <returns></returns>
        private string getValueString(object pValue)
        {
            // Null values become an empty string, so null and "" look the same in the output.
            if (null == pValue) {
                return ("");
            }
            return (pValue.ToString());
        }

        public string ToXElementString(List<T> pLists, String pRoot = "Result", bool pUseDatabaseName = false) {
            XElement mResult = ToXElement(pLists, pRoot, pUseDatabaseName);
            if (mResult != null)
            { 
                return(XmlExtends.ToString(mResult, false));
            }
            return (string.Empty);
        }
    }

    /// <summary>
    /// 可用于扩展
    /// 暂代替string(false),因为存在XElement中文乱码问题
    /// 这个是在XElement中的方法
    /// </summary>
    public static class XmlExtends
    {
        /// <summary>
        /// XmlWriter.Create with CheckCharacters false lets characters that are invalid in XML
        /// through instead of throwing. The writer is disposed, which flushes its buffer, before sb
        /// is read; reading sb inside the using block could miss buffered output.
        /// </summary>
        public static string ToString(this XElement node, bool check) 
        {
            StringBuilder sb = new StringBuilder();
            XmlWriterSettings settings = new XmlWriterSettings();
            settings.CheckCharacters = check;
            settings.OmitXmlDeclaration = true;
            settings.Indent = true;

            using (XmlWriter writer = XmlWriter.Create(sb, settings))
            {
                node.WriteTo(writer);
            }
            return sb.ToString();
        }
    }
}
