/*
 * Describes one database table from a class type and its table attribute: the table name, the
 * class name and a description. It also builds one FieldEntity for each public property that
 * carries a field attribute. This field list is built once in the constructor, and TableCreate
 * reads it to emit the CREATE TABLE script.
 */
using System;
using System.Collections.Generic;
using System.Linq;

using Lorvinix.DBProxy.DBArmor;
using System.Reflection;

namespace Lorvinix.DBProxy.DBManager
{
    public class TableClass
    {
        private DBTableAttribute _tableAttr;
        private Type _classType;

        public string mDescribe { get; set; }

        public string mTableName { get; set; }

        public string mClassName { get; set; }

        public string mSql { get; set; }

        public override string ToString()
        {
            // Pads the table name to 40 characters before the description, e.g. Users gets 35
            // spaces; a name of 40 or more characters gets none.
            return mTableName + new string(' ', Math.Max(0, 40 - mTableName.Length)) + mDescribe;
        }

        /// <summary>
        /// Filled in property order by loadField; this order becomes the column order of the
        /// generated table.
        /// </summary>
        public List<FieldEntity> mDBFieldList = new List<FieldEntity>();

        public TableClass(Type pType, DBTableAttribute pTableAttr)
        {
            mTableName = pTableAttr.mTableName;
            mClassName = pType.Name;
            mDescribe = pTableAttr.mTableDesction;
            _tableAttr = pTableAttr;
            _classType = pType;

            loadField(pType, pTableAttr);
            
        }

        private void loadField(Type pType, DBTableAttribute pTableAttr)
        {
            PropertyInfo[] lProperties = pType.GetProperties();
            if (lProperties == null || lProperties.Length == 0) { return; }
            foreach (PropertyInfo lItem in lProperties)
            {
                // Properties without a field attribute are not columns and are skipped.
                if (!lItem.IsDefined(typeof(DBFieldAttribute), true)) { continue; }
                DBFieldAttribute lAttr = Attribute.GetCustomAttribute(lItem, typeof(DBFieldAttribute)) as DBFieldAttribute;
                FieldEntity lField = new FieldEntity();
                // Key, index and unique attributes are optional and stay null when absent, which
                // is how TableCreate tells these columns apart.
                if (lItem.IsDefined(typeof(DBKeyAttribute), true))
                {
                    lField.mDBKey = Attribute.GetCustomAttribute(lItem, typeof(DBKeyAttribute)) as DBKeyAttribute;
                }

                if (lItem.IsDefined(typeof(DBIndexAttribute), true))
                {
                    lField.mDBIndex = Attribute.GetCustomAttribute(lItem, typeof(DBIndexAttribute)) as DBIndexAttribute;
                }

                if (lItem.IsDefined(typeof(DBUniqueAttribute), true))
                {
                    lField.mUnique = Attribute.GetCustomAttribute(lItem, typeof(DBUniqueAttribute)) as DBUniqueAttribute;
                }



                lField.mFieldAttr = lAttr;
                lField.mFieldInfo = lItem;
                mDBFieldList.Add(lField);
            }
        }

    }

}
