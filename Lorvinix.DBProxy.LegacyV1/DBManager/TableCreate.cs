/*
 * Turns a class whose public properties are marked with DBFieldAttribute into a SQL Server CREATE
 * TABLE script. TableClass reads the type and its DBTableAttribute once, in its constructor, and
 * keeps one FieldEntity for each marked property. TableCreate walks that list to build the script
 * in this order: session SET options, the CREATE TABLE with its columns, the primary key and
 * unique constraints, then DEFAULT constraints and a nonclustered index. Nullability is held in
 * each field attribute's _AllowNull. Both getCreateSql and getSqlFieldByDataType write it while a
 * column is being emitted, so the order of those writes decides whether the column is NULL or NOT
 * NULL.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using Lorvinix.Contracts.DBProxy.V1;

namespace Lorvinix.DBProxy.DBManager
{
    #region	SQL 创建表


    /// <summary>
    /// Pairs one reflected property with the database attributes found on it. The key, index and
    /// unique members stay null when the property lacks that attribute, and the generator tests
    /// them for null to decide which constraints the column joins.
    /// </summary>
    public class FieldEntity
    {
        public DBFieldAttribute mFieldAttr;
        public System.Reflection.PropertyInfo mFieldInfo;

        /// <summary>
        /// This is the column name used in all generated SQL: mDBFiledName when it is non-empty,
        /// otherwise the property name. For example, a property Age with mDBFiledName null gives
        /// the column Age.
        /// </summary>
        public string mFieldName
        {
            get
            {
                return string.IsNullOrEmpty(mFieldAttr.mDBFiledName) ? mFieldInfo.Name : mFieldAttr.mDBFiledName;
            }
        }

        public DBKeyAttribute mDBKey;
        public DBIndexAttribute mDBIndex;
        public DBUniqueAttribute mUnique;
    }

    /// <summary>
    /// Holds one mapped type. Its table name and description come from DBTableAttribute, and the
    /// constructor fills mDBFieldList at once, so the list is complete as soon as the object
    /// exists.
    /// </summary>
    public class TableClass
    {
        public string mDescribe { get; set; }
        public string mTableName { get; set; }

        public string mClassName { get; set; }


        private DBTableAttribute _tableAttr;
        private Type _classType;
        #region 重写方法
        public override string ToString()
        {
            // Pads the table name to 40 characters before the description. For example, Users (5
            // characters) is followed by 35 spaces; a name of 40 characters or more gets no
            // padding.
            return this.mTableName + new string(' ', Math.Max(0, 40 - this.mTableName.Length)) + this.mDescribe;
        }
        #endregion
        public string mSql { get; set; }
        /// <summary>
        /// Fields are kept in the order GetProperties returned them. TableCreate uses this order
        /// for the columns and for the key, unique and index column lists.
        /// </summary>
        public List<FieldEntity> mDBFieldList = new List<FieldEntity>();

        public TableClass(Type pType, DBTableAttribute pTableAttr)
        {
            this.mTableName = pTableAttr.mTableName;
            this.mClassName = pType.Name;
            this.mDescribe = pTableAttr.mTableDesction;
            this._tableAttr = pTableAttr;
            this._classType = pType;
            this.loadField(pType, pTableAttr);
        }
        /// <summary>
        /// 加载字段
        /// </summary>
        /// <param name="pType"></param>
        /// <param name="pTableAttr"></param>
        private void loadField(Type pType, DBTableAttribute pTableAttr)
        {
            // With no binding flags only public properties are returned, so a non-public property
            // is never mapped even if it carries DBFieldAttribute.
            var tempPropertyes = pType.GetProperties();
            // A type with no public properties leaves mDBFieldList empty.
            if (tempPropertyes == null || tempPropertyes.Length == 0)
            {
                return;
            }
            foreach (var pItem in tempPropertyes)
            {
                // Only properties marked with DBFieldAttribute become fields; key, index or unique
                // attributes on an unmarked property are ignored.
                if (pItem.IsDefined(typeof(DBFieldAttribute), true))
                {
                    var entity = Attribute.GetCustomAttribute(pItem, typeof(DBFieldAttribute)) as DBFieldAttribute;
                    FieldEntity field = new FieldEntity();
                    if (pItem.IsDefined(typeof(DBKeyAttribute), true))
                    {
                        field.mDBKey = Attribute.GetCustomAttribute(pItem, typeof(DBKeyAttribute)) as DBKeyAttribute;
                    }
                    if (pItem.IsDefined(typeof(DBIndexAttribute), true))
                    {
                        field.mDBIndex = Attribute.GetCustomAttribute(pItem, typeof(DBIndexAttribute)) as DBIndexAttribute;
                    }
                    if (pItem.IsDefined(typeof(DBUniqueAttribute), true))
                    {
                        field.mUnique = Attribute.GetCustomAttribute(pItem, typeof(DBUniqueAttribute)) as DBUniqueAttribute;
                    }
                    field.mFieldAttr = entity;
                    field.mFieldInfo = pItem;
                    this.mDBFieldList.Add(field);
                }
            }
        }
    }

    /// <summary>
    /// Produces the script for one TableClass, working on the field list that the constructor takes
    /// from it.
    /// </summary>
    public class TableCreate
    {
        private TableClass _table;
        private List<FieldEntity> _fields;

        /// <summary>
        ///  生成表
        /// </summary>
        /// <param name="pExecute">是否执行</param>
        /// <returns></returns>
        public string getCreateSql(bool pExecute = false)
        {
            // ret holds the final script. altersql collects the DEFAULT constraints that must run
            // after the table exists, indexsql holds the index, and onlykeyIndex holds the unique
            // constraint until it is added to the table body.
            var ret = new StringBuilder();
            var altersql = new StringBuilder();
            var indexsql = new StringBuilder();
            var onlykeyIndex = new StringBuilder();
            // One Random supplies the suffixes of the primary key and unique constraint names, so
            // the names vary from run to run, e.g. PK_Users_37 one time and PK_Users_82 the next.
            Random r = new Random();
            ret.AppendLine("SET ANSI_NULLS ON");
            // With pExecute false the output is a script for tools that split batches at GO. With
            // pExecute true each GO becomes an empty line, because GO is a client-side separator
            // and is not valid T-SQL when the text is sent as a command.
            if (!pExecute)
            {
                ret.AppendLine("GO");
            }
            else
            {
                ret.AppendLine();
            }
            ret.AppendLine("SET QUOTED_IDENTIFIER ON");
            if (!pExecute)
            {
                ret.AppendLine("GO");
            }
            else
            {
                ret.AppendLine();
            }

            ret.AppendLine("SET ANSI_PADDING ON");
            if (!pExecute)
            {
                ret.AppendLine("GO");
            }
            else
            {
                ret.AppendLine();
            }
            // The table always goes in the dbo schema; table and column names are put in brackets
            // and otherwise inserted as given.
            ret.AppendFormat("CREATE TABLE [dbo].[{0}](", this._table.mTableName).AppendLine();

            // These lists are filled during the column pass and are used afterwards to build the
            // primary key, the unique constraint and the index.
            List<FieldEntity> mKeyFields = new List<FieldEntity>();
            List<FieldEntity> mIndexFields = new List<FieldEntity>();
            List<FieldEntity> mOnlyFields = new List<FieldEntity>();
            foreach (var item in this._fields)
            {

                // Key and unique fields are forced to NOT NULL before the type is mapped. Nullable
                // property types (int?, DateTime? and so on) set _AllowNull back to true inside
                // getSqlFieldByDataType, which runs after this, so such a property still comes out
                // NULL, unless it is a key, forced again after the mapping.
                if (item.mDBKey != null)
                {
                    item.mFieldAttr._AllowNull = false;
                }
                if (item.mUnique != null)
                {
                    item.mFieldAttr._AllowNull = false;
                }
                ret.AppendFormat("[{0}] ", item.mFieldName);
                // Pads the name to 20 characters with at least one space: Name (4 characters) gets
                // 16 spaces, and a 25-character name gets 1.
                ret.Append(new string(' ', Math.Max(1, 20 - item.mFieldName.Length)));
                // The type is written in brackets, e.g. [nvarchar], and a size suffix may follow.
                // This call sets _AllowNull to true for the nullable property types it recognizes.
                ret.AppendFormat(" [{0}]", this.getSqlFieldByDataType(item));
                if (item.mDBKey != null)
                {
                    // Setting key columns to NOT NULL again overrides the true that the mapping
                    // gives nullable types, so every primary key column stays NOT NULL.
                    item.mFieldAttr._AllowNull = false;
                }
                // Size suffixes test the exact property type, so nullable types such as char? or
                // decimal? get no suffix.
                if (item.mFieldInfo.PropertyType == typeof(string))
                {
                    // An mLength of int.MaxValue asks for (Max). Such a column cannot be a key;
                    // the exception is thrown before any SQL is returned.
                    if (item.mFieldAttr.mLength == int.MaxValue)
                    {
                        if (item.mDBKey != null)
                        {
                            throw new DBCreateException("The MAX field cannot be used as a key field");
                        }
                        ret.AppendFormat("(Max) ");
                    }
                    else
                    {
                        // A string with no length is 100 wide. For example, a string property Name
                        // gives [Name], 16 spaces, then [nvarchar](100) NOT NULL.
                        ret.AppendFormat("({0}) ", item.mFieldAttr.mLength ?? 100);
                    }
                    // A string column whose nullability was never set becomes an explicit NOT
                    // NULL, which also gives it a DEFAULT constraint below.
                    if (!item.mFieldAttr._AllowNull.HasValue)
                    {
                        item.mFieldAttr._AllowNull = false;
                    }
                }

                else if (item.mFieldInfo.PropertyType == typeof(byte[]))
                {
                    // Without a length, byte[] becomes varbinary(100) and char becomes nchar(1).
                    ret.AppendFormat("({0}) ", item.mFieldAttr.mLength ?? 100);
                }
                else if (item.mFieldInfo.PropertyType == typeof(char))
                {
                    ret.AppendFormat("({0}) ", item.mFieldAttr.mLength ?? 1);
                }
                else if (item.mFieldInfo.PropertyType == typeof(decimal))
                {
                    // A missing decimal precision defaults to 1. For example, a length of 18 with
                    // mDecimalPlace 2 gives (18,2). The base type "decimal" is written with this
                    // suffix either way.
                    ret.AppendFormat("({0},{1}) ", item.mFieldAttr.mLength ?? 1, item.mFieldAttr.mDecimalPlace);
                }
                // Identity needs a non-nullable 16, 32 or 64-bit integer type, signed or unsigned;
                // byte, int? and every other type throw. The column is forced to NOT NULL and
                // starts at 1 with a step of 1.
                if (item.mFieldAttr.mAutoIdentity)
                {
                    if (item.mFieldInfo.PropertyType != typeof(Int64) &&
                  item.mFieldInfo.PropertyType != typeof(Int32) &&
                  item.mFieldInfo.PropertyType != typeof(Int16) &&
                  item.mFieldInfo.PropertyType != typeof(UInt64) &&
                  item.mFieldInfo.PropertyType != typeof(UInt32) &&
                  item.mFieldInfo.PropertyType != typeof(UInt16))
                    {
                        throw new DBCreateException("The self-growing field must be of an Integer type");
                    }
                    item.mFieldAttr._AllowNull = false;
                    ret.Append(" IDENTITY(1,1) ");
                }
                // A value still unset at this point gives NOT NULL, as mAllowNull reads it.
                ret.Append((item.mFieldAttr._AllowNull ?? false) ? " NULL " : " NOT NULL ");
                // All unique fields join one shared UNIQUE constraint rather than getting one
                // constraint each.
                if (item.mUnique != null)
                {
                    mOnlyFields.Add(item);
                }
                // Every column line ends with a comma, including the last one; any constraint
                // clauses come after it.
                ret.AppendLine(",");

                if (item.mDBKey != null)
                    mKeyFields.Add(item);
                if (item.mDBIndex != null)
                {
                    mIndexFields.Add(item);
                }
                // Each column explicitly set to NOT NULL, except identity columns, gets a default
                // named DF_table_column, e.g. DF_Users_Name with N'' when mAutoDefaultValue is
                // set. A column whose _AllowNull is still unset is written NOT NULL but gets no
                // default, because only an explicit false qualifies.
                if (
                    item.mFieldAttr._AllowNull == false
                    && !item.mFieldAttr.mAutoIdentity
                    )
                {
                    altersql
                        .AppendFormat("ALTER TABLE [dbo].[{0}] ADD  CONSTRAINT [DF_{0}_{1}]  DEFAULT ({2}) FOR [{1}]",
                        _table.mTableName,
                        item.mFieldName,
                        getDefaultValueByDataType(item)
                        ).AppendLine();
                }
            }
            // All key fields form a single clustered primary key, in field order.
            if (mKeyFields.Count > 0)
            {
                ret.AppendFormat("CONSTRAINT [PK_{0}_{1}] PRIMARY KEY CLUSTERED", _table.mTableName, r.Next(1, 100));
                ret.AppendLine("(");
                for (int i = 0; i < mKeyFields.Count; i++)
                {
                    ret.AppendFormat("[{0}] ASC", mKeyFields[i].mFieldName);
                    // The last column of the list ends its line without a comma.
                    if (i == mKeyFields.Count - 1)
                    {
                        ret.AppendLine();
                    }
                    else
                    {
                        ret.AppendLine(",");
                    }
                }
                // No newline is written here; the comma or the empty line chosen next ends this
                // line.
                ret.Append(")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]");

            }
            if (mOnlyFields.Count > 0)
            {
                // A separating comma is needed only when a primary key clause comes before the
                // unique one.
                if (mKeyFields.Count > 0)
                {
                    ret.AppendLine(",");
                }
                onlykeyIndex
                    .AppendFormat("CONSTRAINT [UQ__{0}__{1}] UNIQUE NONCLUSTERED  ",
                     _table.mTableName,
                     r.Next(1, 1000));
                onlykeyIndex.AppendLine("(");
                for (int i = 0; i < mOnlyFields.Count; i++)
                {
                    onlykeyIndex.AppendFormat("[{0}] ASC", mOnlyFields[i].mFieldName);
                    if (i == mOnlyFields.Count - 1)
                    {
                        onlykeyIndex.AppendLine();
                    }
                    else
                    {
                        onlykeyIndex.AppendLine(",");
                    }
                }
                onlykeyIndex.AppendFormat(")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]");
                ret.AppendLine(onlykeyIndex.ToString());
            }
            else
            {
                // With no unique fields, this ends the primary key line, or writes an empty line
                // when there is no key.
                ret.AppendLine("");
            }

            ret.AppendLine(") ON [PRIMARY]");
            if (!pExecute)
            {
                ret.AppendLine("GO");
            }
            else
            {
                ret.AppendLine();
            }

            ret.AppendLine("SET ANSI_PADDING OFF");
            if (!pExecute)
            {
                ret.AppendLine("GO");
            }
            else
            {
                ret.AppendLine();
            }
            // The DEFAULT constraints come after CREATE TABLE because ALTER TABLE needs the table
            // to exist.
            ret.AppendLine(altersql.ToString());
            // All index fields form one composite nonclustered index, each column ascending or
            // descending according to its DBIndexAttribute.mASC.
            if (mIndexFields.Count > 0)
            {
                if (!pExecute)
                {
                    indexsql.AppendLine("GO");
                }
                else
                {
                    // In execute mode the spacer goes straight into ret, ahead of the index text.
                    ret.AppendLine();
                }
                // The index name takes its 1 to 99 suffix from a new Random, separate from the one
                // used for the key and unique names.
                indexsql.AppendFormat("CREATE NONCLUSTERED INDEX [IX_{0}_{1}] ON [dbo].[{0}] ",
                    _table.mTableName,
                     new Random().Next(1, 100));
                indexsql.AppendLine("(");
                for (int i = 0; i < mIndexFields.Count; i++)
                {
                    indexsql.AppendFormat("[{0}] {1}",
                        mIndexFields[i].mFieldName,
                        mIndexFields[i].mDBIndex.mASC ? "ASC" : "DESC");
                    if (i == mIndexFields.Count - 1)
                    {
                        indexsql.AppendLine();
                    }
                    else
                    {
                        indexsql.AppendLine(",");
                    }
                }
                indexsql.AppendLine(")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]");
                if (!pExecute)
                {
                    indexsql.AppendLine("GO");
                }
                else
                {
                    indexsql.AppendLine();
                }
                ret.AppendLine(indexsql.ToString());
            }

            return ret.ToString();
        }

        /// <summary>
        /// Takes the TableClass's own list rather than a copy, so the _AllowNull values that
        /// getCreateSql writes change the attribute objects held by that TableClass.
        /// </summary>
        public TableCreate(TableClass pTable)
        {
            _table = pTable;
            _fields = pTable.mDBFieldList;
        }

        /// <summary>
        ///获取默认设置
        /// </summary>
        /// <param name="pField"></param>
        /// <returns></returns>
        private string getDefaultValueByDataType(FieldEntity pField)
        {
            // mAutoDefaultValue chooses a literal for each type. A type that no branch matches,
            // such as sbyte, falls through and returns mDefaultValue unchanged.
            if (pField.mFieldAttr.mAutoDefaultValue)
            {
                // A nullable type (a key column kept NOT NULL) takes its value type's default.
                Type lType = Nullable.GetUnderlyingType(pField.mFieldInfo.PropertyType) ?? pField.mFieldInfo.PropertyType;
                if (lType == typeof(string))
                {
                    return "N''";
                }
                else if (lType.IsEnum)
                {
                    return "0";
                }
                else if (lType == typeof(DateTime))
                {
                    return "getdate()";
                }
                else if (lType == typeof(Guid))
                {
                    return "newid()";
                }
                else if (lType == (typeof(long)))
                {
                    return "0";
                }
                else if (lType == (typeof(Int32)))
                {
                    return "0";
                }
                else if (lType == (typeof(Int16)))
                {
                    return "0";
                }
                else if (lType == (typeof(byte)))
                {
                    return "0";
                }
                else if (lType == (typeof(double)))
                {
                    return "0.0";
                }
                else if (lType == (typeof(float)))
                {
                    return "0.0";
                }
                else if (lType == (typeof(decimal)))
                {
                    return "0.0";
                }
                else if (lType == (typeof(bool)))
                {
                    return "0";
                }
                else if (lType == (typeof(char)))
                {
                    return "N''";
                }
                else if (lType == typeof(UInt64) || lType == typeof(UInt32) || lType == typeof(UInt16))
                {
                    return "0";
                }
                else if (lType == typeof(byte[]))
                {
                    return "0x";
                }
            }
            else
            {
                // Without the auto flag, mDefaultValue is used as written. String and char values
                // are wrapped, so abc gives N'abc'; other values go in unquoted, so 5 gives
                // DEFAULT (5). A null value formats as empty text.
                if (pField.mFieldInfo.PropertyType == typeof(string) ||
                    pField.mFieldInfo.PropertyType == (typeof(char)))
                {
                    return string.Format("N'{0}'", pField.mFieldAttr.mDefaultValue);
                }
                else
                {
                    return string.Format("{0}", pField.mFieldAttr.mDefaultValue);
                }
            }
            // Reached only when mAutoDefaultValue is set and no branch matched the type.
            return pField.mFieldAttr.mDefaultValue;
        }
        /// <summary>
        /// 获取数据库字段类型
        /// </summary>
        /// <param name="pField"></param>
        /// <returns></returns>
        private string getSqlFieldByDataType(FieldEntity pField)
        {

            // Unsigned types map to the signed type of the same width, e.g. UInt32 to int.
            if (pField.mFieldInfo.PropertyType == typeof(UInt16))
            {
                return getSqlFieldByType(typeof(Int16), false);
            }
            else if (pField.mFieldInfo.PropertyType == typeof(UInt32))
            {
                return getSqlFieldByType(typeof(Int32), false);
            }
            else if (pField.mFieldInfo.PropertyType == typeof(UInt64))
            {
                return getSqlFieldByType(typeof(Int64), false);
            }
            else if (pField.mFieldInfo.PropertyType == typeof(Int32?))
            {
                // Each nullable type listed here sets _AllowNull to true, overriding what
                // getCreateSql set before, and then maps its value type.
                pField.mFieldAttr._AllowNull = true;
                return getSqlFieldByType(typeof(Int32), false);
            }
            else if (pField.mFieldInfo.PropertyType == typeof(DateTime?))
            {
                pField.mFieldAttr._AllowNull = true;
                return getSqlFieldByType(typeof(DateTime), false);
            }
            else if (pField.mFieldInfo.PropertyType == typeof(bool?))
            {
                pField.mFieldAttr._AllowNull = true;

                return getSqlFieldByType(typeof(bool), false);
            }
            else if (pField.mFieldInfo.PropertyType == typeof(long?))
            {
                pField.mFieldAttr._AllowNull = true;

                return getSqlFieldByType(typeof(long), false);
            }
            else if (pField.mFieldInfo.PropertyType == typeof(double?))
            {
                pField.mFieldAttr._AllowNull = true;
                // mNeedPrecision chooses money over float for double?, and smallmoney over real
                // for float?.
                if (pField.mFieldAttr.mNeedPrecision)
                {
                    return getSqlFieldByType(typeof(double), true);
                }
                else
                {
                    return getSqlFieldByType(typeof(double));
                }
            }
            else if (pField.mFieldInfo.PropertyType == typeof(float?))
            {
                pField.mFieldAttr._AllowNull = true;
                if (pField.mFieldAttr.mNeedPrecision)
                {
                    return getSqlFieldByType(typeof(float), true);
                }
                else
                {
                    return getSqlFieldByType(typeof(float));
                }
            }
            else if (pField.mFieldInfo.PropertyType == typeof(short?))
            {
                pField.mFieldAttr._AllowNull = true;

                // short?, byte? and Guid? pass no precision flag, which changes nothing because
                // their types have no alternative mapping.
                return getSqlFieldByType(typeof(short));
            }
            else if (pField.mFieldInfo.PropertyType == typeof(byte?))
            {
                pField.mFieldAttr._AllowNull = true;

                return getSqlFieldByType(typeof(byte));
            }
            else if (pField.mFieldInfo.PropertyType == typeof(Guid?))
            {
                pField.mFieldAttr._AllowNull = true;

                return getSqlFieldByType(typeof(Guid));
            }
            else if (pField.mFieldInfo.PropertyType == typeof(decimal?))
            {
                pField.mFieldAttr._AllowNull = true;
                // decimal? always maps to money, whatever mLength or mDecimalPlace say, while
                // non-nullable decimal gets decimal(p,s).
                return "money";
            }
            else if (Nullable.GetUnderlyingType(pField.mFieldInfo.PropertyType) != null)
            {
                // Other nullable types (enum, char, unsigned) map by their value type.
                pField.mFieldAttr._AllowNull = true;
                Type lUnderlying = Nullable.GetUnderlyingType(pField.mFieldInfo.PropertyType);
                // Unsigned value types are narrowed to signed ones in the same way as the
                // non-nullable cases above.
                if (lUnderlying == typeof(UInt16)) { lUnderlying = typeof(Int16); }
                else if (lUnderlying == typeof(UInt32)) { lUnderlying = typeof(Int32); }
                else if (lUnderlying == typeof(UInt64)) { lUnderlying = typeof(Int64); }
                return getSqlFieldByType(lUnderlying, pField.mFieldAttr.mNeedPrecision);
            }
            else if (pField.mFieldAttr.mNeedPrecision)
            {
                // For non-nullable types mNeedPrecision only changes the result for double and
                // float.
                return getSqlFieldByType(pField.mFieldInfo.PropertyType, true);
            }
            else
            {
                return getSqlFieldByType(pField.mFieldInfo.PropertyType, false);
            }

        }
        //映射数据类型
        private string getSqlFieldByType(Type pType, bool pUseBeta = false)
        {

            // Enums map through their underlying integral type, so an int-based enum becomes int.
            // Any type no branch matches, such as sbyte or uint, falls to nvarchar.
            if (pType.IsEnum)
            {
                return getSqlFieldByType(Enum.GetUnderlyingType(pType));
            }
            else if (pType == typeof(int))
            {
                return "int";
            }
            else if (pType == typeof(string))
            {
                return "nvarchar";
            }
            else if (pType == typeof(char))
            {
                return "nchar";
            }
            else if (pType == typeof(DateTime))
            {
                return "datetime";
            }
            else if (pType == typeof(bool))
            {
                return "bit";
            }
            else if (pType == typeof(Int64))
            {
                return "bigint";
            }
            else if (pType == typeof(byte[]))
            {
                return "varbinary";
            }
            else if (pType == typeof(double))
            {
                // The flag chooses the money types: double gives money or float, and float gives
                // smallmoney or real.
                if (pUseBeta)
                {
                    return "money";
                }
                else
                {
                    return "float";
                }
            }
            else if (pType == typeof(float))
            {
                if (pUseBeta)
                {
                    return "smallmoney";
                }
                else
                {
                    return "real";
                }
            }
            else if (pType == typeof(Int16))
            {
                return "smallint";
            }
            else if (pType == typeof(Byte))
            {
                return "tinyint";
            }
            else if (pType == typeof(Guid))
            {
                return "uniqueidentifier";
            }
            else if (pType == typeof(decimal))
            {
                return "decimal";
            }
            else
                return "nvarchar";
        }
    }
    #endregion
}
