/*
 * Turns a list of entities into an XML tree by reflection: the root element is named pRoot and
 * each entity becomes an Item element whose attributes are its DBField properties. The DBKey
 * property is written first, then every other readable DBField property, with each value converted
 * by ToString and null written as an empty string. Attribute names are property names, or the
 * mapped database names when pUseDatabaseName is set and a database name exists. ToXElementString
 * renders the same tree as indented text without an XML declaration.
 */
using System.Reflection;
using Lorvinix.DBProxy.DBArmor;
using System;
using System.Collections.Generic;
using System.Xml.Linq;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 采用反射机制，输出泛型数据行的类
    /// 用法：数据访问对象的专门用于数据输出的对象
    /// </summary>
    /// <typeparam name="T"></typeparam>
    public class DBOutput<T> where T : EntityBase, new()
    {
        private DbArmorBase<T> _armor;
        public DBOutput(DbArmorBase<T> pArmor)
        {
            _armor = pArmor;
        }

        /// <summary>
        /// 把一个DbArmor项大列表转成XML文件格式
        /// </summary>
        /// <param name="pLists">数据列表集合</param>
        /// <param name="pRoot">根节点的名称</param>
        /// <param name="pUseDatabaseName">否采用数据库名称输出</param>
        /// <returns></returns>
        public XElement ToXElement(List<T> pLists, string pRoot = "Result", bool pUseDatabaseName = false)
        {
            PropertyInfo[] propertys = typeof(T).GetProperties();
            if (propertys == null || propertys.Length == 0) throw new System.Exception("数据类型不对,无法输出");
            //写入语句
            XElement root = new XElement(pRoot);
            foreach (T t in pLists)
            {
                // Example: a key Id of 7 and a field Name holding null give an Item element with
                // Id="7" followed by Name="".
                XElement tvalues = new XElement("Item");
                //填充关键字段
                string kname = string.Empty;
                foreach (PropertyInfo p in propertys)
                {
                    // Takes the first readable property with both DBKey and DBField; any later key
                    // property is written as an ordinary attribute.
                    if (p.CanRead && p.IsDefined(typeof(DBKeyAttribute), true) && p.IsDefined(typeof(DBFieldAttribute), true))
                    {
                        DBFieldAttribute field = Attribute.GetCustomAttribute(p, typeof(DBFieldAttribute)) as DBFieldAttribute;
                        if (field != null)
                        {
                            string filedname = p.Name;
                            if (pUseDatabaseName && string.IsNullOrEmpty(field.mDBFiledName) == false)
                                filedname = field.mDBFiledName;
                            object v = p.GetValue(t, null);
                            tvalues.Add(new XAttribute(filedname, getValueString(v)));
                            kname = filedname;
                            break;
                        }
                    }
                }
                // The key is checked per entity, but the properties are the same for every item,
                // so a type without a DBKey property fails on the first item; an empty list
                // returns an empty root without any check.
                if (kname == string.Empty) throw new DBProxyException("Output.ToElement方法输出必须使用DBKey定义一个关键字段");

                //填充其他字段
                foreach (PropertyInfo p in propertys)
                {
                    if (p.CanRead && p.IsDefined(typeof(DBFieldAttribute), true))
                    {
                        DBFieldAttribute field = Attribute.GetCustomAttribute(p, typeof(DBFieldAttribute)) as DBFieldAttribute;
                        if (field != null)
                        {
                            string filedname = p.Name;
                            if (pUseDatabaseName && string.IsNullOrEmpty(field.mDBFiledName) == false)
                                filedname = field.mDBFiledName;
                            // The key is skipped by comparing output names, so Id is not written
                            // twice; two properties mapping to the same output name would add a
                            // duplicate attribute, which XElement rejects with an exception.
                            if (filedname != kname)
                            {
                                object v = p.GetValue(t, null);
                                tvalues.Add(new XAttribute(filedname, getValueString(v)));
                            }

                        }
                    }
                }
                root.Add(tvalues);
            }

            return root;
        }

        /// <summary>
        /// 获得数据项的字符串值
        /// 处理Null值的情况
        /// </summary>
        /// <param name="pValue">数据项</param>
        /// <returns></returns>
        private string getValueString(object pValue)
        {
            if (pValue == null) return "";
            return pValue.ToString();
        }

        /// <summary>
        /// 把一个DbArmor项大列表转成XML文件格式字符串
        /// </summary>
        /// <param name="pLists">数据列表集合</param>
        /// <param name="pRoot">根节点的名称</param>
        /// <param name="pUseDatabaseName">否采用数据库名称输出</param>
        /// <returns></returns>
        public string ToXElementString(List<T> pLists, string pRoot = "Result", bool pUseDatabaseName = false)
        {
            XElement ele = ToXElement(pLists, pRoot, pUseDatabaseName);
            if (ele != null)
                return XmlExtends.ToString(ele, false);
            return string.Empty;
        }
    }//end class
}
