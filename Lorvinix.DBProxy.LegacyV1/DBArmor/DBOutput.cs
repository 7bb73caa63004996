/*
 * Turns a list of entities into an XML element tree, with one Item element per entity and one
 * attribute per readable property marked DBField. Each item's key property, the one marked with
 * both DBKey and DBField, is written first, followed by the remaining fields in reflection order.
 * Property names become attribute names unless pUseDatabaseName asks for the non-empty database
 * column name from the attribute instead. ToXElementString renders that same tree as indented
 * text.
 */
using Lorvinix.Contracts.DBProxy.V1;
using System;
using System.Collections.Generic;
using System.Xml.Linq;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 快速构建XML对象
    /// </summary>
    public class DBOutput<T> where T : EntityBase, new()
    {
        DbArmorBase<T> _armor;

        public DBOutput(DbArmorBase<T> pArmor)
        {
            this._armor = pArmor;
        }

        /// <summary>
        /// 输出XML对象
        /// </summary>
        /// <param name="pRoot">根</param> 
        public XElement ToXElement(List<T> pLists, string pRoot = "Result", bool pUseDatabaseName = false)
        {
            // Example: an entity with Id = 5 (DBKey, plus DBField with database name "ID") and
            // Name = null (DBField) gives <Result><Item ID="5" Name="" /></Result> when
            // pUseDatabaseName is true. An empty list gives only the root element and skips the
            // key check.
            var type = typeof(T);
            var properties = type.GetProperties();
            // A type with no public properties cannot yield any attribute, so it is rejected
            // before any output is built.
            if (properties == null || properties.Length == 0)
            {
                throw new Exception("The data type is incorrect and cannot be output");
            }

            XElement root = new XElement(pRoot);
            foreach (var item in pLists)
            {
                XElement node = new XElement("Item");
                String dbkey = string.Empty;

                // First pass: only the first readable property marked with both DBKey and DBField
                // is written. Its resolved name is remembered, and the break stops the search
                // after that one key.
                foreach (var property in properties)
                {
                    if (property.CanRead == true)
                    {
                        //判断必须被标注为数据库字段
                        if (property.IsDefined(typeof(DBKeyAttribute), true) && property.IsDefined(typeof(DBFieldAttribute), true))
                        {
                            var attr = Attribute.GetCustomAttribute(property, typeof(DBFieldAttribute)) as DBFieldAttribute;
                            if (attr != null)
                            {
                                string _Name = property.Name;
                                if (pUseDatabaseName == true)
                                {
                                    if (string.IsNullOrEmpty(attr.mDBFiledName) == false)
                                    {
                                        _Name = attr.mDBFiledName;
                                    }
                                }
                                var value = property.GetValue(item, null);
                                node.Add(new XAttribute(_Name, getValueString(value)));
                                dbkey = _Name;
                                break;
                            }
                        }                        
                    }
                }
                // Each item must have a key property; otherwise a DBProxyException ends the whole
                // call and no partial tree is returned.
                if (dbkey == string.Empty)
                {
                    throw new DBProxyException("The output.toelement method Output must define a key field using DBKey");
                }

                // Second pass: writes the other DBField properties. The check compares resolved
                // names, so the key attribute is not written a second time.
                foreach (var property in properties)
                {
                    if (property.CanRead == true)
                    {
                        //判断必须被标注为数据库字段
                        if (property.IsDefined(typeof(DBFieldAttribute), true))
                        {
                            var attr = Attribute.GetCustomAttribute(property, typeof(DBFieldAttribute)) as DBFieldAttribute;
                            if (attr != null)
                            {
                                string _Name = property.Name;
                                if (pUseDatabaseName==true)
                                {
                                    if (string.IsNullOrEmpty(attr.mDBFiledName)==false)
                                    {
                                        _Name = attr.mDBFiledName;
                                    } 
                                }

                                if (_Name != dbkey)
                                {
                                    var value = property.GetValue(item, null);
                                    node.Add(new XAttribute(_Name, getValueString(value)));
                                }                                
                            }
                        } 
                    }
                }
                root.Add(node);
            }

            return root;
        }

        /// <summary>
        /// 获取正确的字符串
        /// </summary>
        string getValueString(object pValue)
        {
            // A null value becomes an empty attribute instead of being left out, so every field
            // appears on each item.
            if (pValue == null)
            {
                return "";
            }
            else
            {
                return pValue.ToString();
            }
        }

        public string ToXElementString(List<T> pLists, string pRoot = "Result", bool pUseDatabaseName = false)
        {
            XElement str = ToXElement(pLists, pRoot, pUseDatabaseName);
            if (str != null)
            {
                // SaveOptions.None keeps the indented formatting that XElement.ToString applies.
                return str.ToString(SaveOptions.None);
            }
            else
            {
                return string.Empty;
            }
        }

    }
}
