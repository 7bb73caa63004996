/*
 * Turns a TableClass's field list into a SQL Server script that creates the table in the dbo
 * schema, followed by default constraints and at most one nonclustered index. getCreateSql walks
 * the fields once and writes each column definition. Along the way it collects keys, unique
 * fields, indexed fields and default constraints into separate lists and builders, which are
 * appended after the column list. Column types come from getSqlFieldByDataType, which maps the CLR
 * property type through getSqlFieldByType, and defaults come from getDefaultValueByDataType.
 * Several of these steps read and write the nullability flag on each field attribute, so their
 * order inside the loop decides whether a column is NULL or NOT NULL.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;


namespace Lorvinix.DBProxy.DBManager
{
    /// <summary>
    /// CREATE TABLE [dbo].[Table_1](
    ///    [id] [bigint] IDENTITY(1,1) NOT NULL,
    ///    [NAME] [nvarchar](10) NULL,
    ///    [PWD] [nvarchar](50) NULL,
    ///    [sex] [int] NULL,
    ///    [isdel] [bit] NOT NULL
    ///  CONSTRAINT [PK_Table_1] PRIMARY KEY CLUSTERED 
    ///    (
    ///       [id] ASC
    ///    )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]
    ///    CONSTRAINT [UQ__Table_1__44C3FC49] UNIQUE NONCLUSTERED
    ///    (
    ///       [NAME] ASC
    ///    )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]
    ///    CONSTRAINT [UQ__Table_1__45B82082] UNIQUE NONCLUSTERED
    ///    (
    ///       [isdel] ASC
    ///    )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]
    ///  ) ON [PRIMARY]
    /// GO
    /// SET ANSI_PADDING OFF
    /// GO
    /// ALTER TABLE [dbo].[Table_1] ADD  CONSTRAINT [DF_Table_1_NAME]  DEFAULT (N'') FOR [NAME]
    /// GO
    /// ALTER TABLE [dbo].[Table_1] ADD  CONSTRAINT [DF_Table_1_PWD]  DEFAULT (N'') FOR [PWD]
    /// GO
    /// ALTER TABLE [dbo].[Table_1] ADD  CONSTRAINT [DF_Table_1_sex]  DEFAULT ((0)) FOR [sex]
    /// GO
    /// ALTER TABLE [dbo].[Table_1] ADD  CONSTRAINT [DF_Table_1_isdel]  DEFAULT ((0)) FOR [isdel]
    /// GO
    /// SET ANSI_PADDING OFF
    /// GO
    /// </summary>
    public class TableCreate
    {
        TableClass _table;
        List<FieldEntity> _fields;

        public TableCreate(TableClass pTable)
        {
            _table = pTable;
            // Shares the TableClass's list, so nullability flags set during generation stay on
            // those field attributes after the call.
            _fields = pTable.mDBFieldList;

        }

        /// <summary>
        /// With pExecute false, batches are separated by GO lines for script tools; with true, a
        /// blank line is written instead, since GO is not a statement the server accepts.
        /// </summary>
        public string getCreateSql(bool pExecute = false)
        {
            StringBuilder lSB = new StringBuilder();

            StringBuilder lDefaultValue = new StringBuilder();

            StringBuilder lIndex = new StringBuilder();

            StringBuilder lKey = new StringBuilder();

            // One generator supplies the random suffixes of the primary key and unique constraint
            // names, so these names differ between calls.
            Random lRandom = new Random();

            // These SET options apply to the session that runs the script; ANSI_PADDING is
            // switched off again after the table is created.
            lSB.AppendLine("SET ANSI_NULLS ON");
            if (!pExecute) { lSB.AppendLine("GO"); } else { lSB.AppendLine(); }

            lSB.AppendLine("SET QUOTED_IDENTIFIER ON");
            if (!pExecute) { lSB.AppendLine("GO"); } else { lSB.AppendLine(); }

            lSB.AppendLine("SET ANSI_PADDING ON");
            if (!pExecute) { lSB.AppendLine("GO"); } else { lSB.AppendLine(); }
            lSB.AppendFormat("CREATE TABLE [dbo].[{0}](", _table.mTableName).AppendLine();

            List<FieldEntity> lKeys = new List<FieldEntity>();

            List<FieldEntity> lIndexs = new List<FieldEntity>();

            List<FieldEntity> lUnique = new List<FieldEntity>();

            foreach (FieldEntity lItem in _fields)
            {
                // Key and unique columns are forced NOT NULL before the type mapping. The mapping
                // can set a nullable type back to NULL, and only key columns are reset after it.
                if (lItem.mDBKey != null)
                {
                    lItem.mFieldAttr._AllowNull = false;
                }

                if (lItem.mUnique != null)
                {
                    lItem.mFieldAttr._AllowNull = false;
                }

                // Pads the name to 20 characters for alignment, with at least one space; e.g. Id
                // gets 18 spaces.
                lSB.AppendFormat("[{0}] ", lItem.mFieldName);
                lSB.Append(new string(' ', Math.Max(1, 20 - lItem.mFieldName.Length)));
                // The type name is bracketed, e.g. [int], and any length or precision follows
                // below.
                lSB.AppendFormat(" [{0}]", getSqlFieldByDataType(lItem));
                // A nullable type set NULL just above; a key column stays NOT NULL.
                if (lItem.mDBKey != null) { lItem.mFieldAttr._AllowNull = false; }

                // Strings take (Max) when the length is int.MaxValue, and otherwise the given
                // length, or 100 when it is unset; e.g. an unset length gives [nvarchar](100).
                if (lItem.mFieldInfo.PropertyType == typeof(string)) 
                {
                    if (lItem.mFieldAttr.mLength == int.MaxValue)
                    {
                        // A key column cannot be MAX, so generation stops with a
                        // DBCreateException.
                        if (lItem.mDBKey != null) { throw new DBCreateException("MAX字段不能作为关键字段"); }
                        lSB.AppendFormat("(Max) ");
                    }
                    else
                    {
                        lSB.AppendFormat("({0}) ", lItem.mFieldAttr.mLength ?? 100); 
                    }

                    // A string column whose nullability was never set becomes NOT NULL here.
                    if (!lItem.mFieldAttr._AllowNull.HasValue) { lItem.mFieldAttr._AllowNull = false; }
                }
                else if (lItem.mFieldInfo.PropertyType == typeof(byte[])) { lSB.AppendFormat("({0}) ", lItem.mFieldAttr.mLength ?? 100); }
                else if (lItem.mFieldInfo.PropertyType == typeof(char)) { lSB.AppendFormat("({0}) ", lItem.mFieldAttr.mLength ?? 1); }
                else if (lItem.mFieldInfo.PropertyType == typeof(decimal)) { lSB.AppendFormat("({0},{1}) ", lItem.mFieldAttr.mLength ?? 1, lItem.mFieldAttr.mDecimalPlace); }

                // Identity is allowed only on the six integral types listed; any other type,
                // including a nullable one, throws. Identity columns are always NOT NULL and are
                // numbered from 1 in steps of 1.
                if (lItem.mFieldAttr.mAutoIdentity)
                {
                    if (lItem.mFieldInfo.PropertyType != typeof(long)
                        && lItem.mFieldInfo.PropertyType != typeof(int)
                        && lItem.mFieldInfo.PropertyType != typeof(short)
                        && lItem.mFieldInfo.PropertyType != typeof(ulong)
                        && lItem.mFieldInfo.PropertyType != typeof(uint)
                        && lItem.mFieldInfo.PropertyType != typeof(ushort))
                    {
                        throw new DBCreateException("自增长字段必须是整形类型");
                    }
                    lItem.mFieldAttr._AllowNull = false;
                    lSB.Append(" IDENTITY(1,1) ");
                }

                // Only an explicit true yields NULL; a flag left unset on a non-string column is
                // written NOT NULL.
                lSB.Append(lItem.mFieldAttr._AllowNull == true ? " NULL " : " NOT NULL ");

                if(lItem.mUnique != null) 
                {
                    lUnique.Add(lItem);
                }

                lSB.AppendLine(",");

                // Keys and indexed fields are only collected here; their clauses are written after
                // the column loop.
                if (lItem.mDBKey != null) { lKeys.Add(lItem); }
                
                if (lItem.mDBIndex != null) { lIndexs.Add(lItem); }

                // A default constraint, named DF_table_column, is added only when the flag is
                // explicitly false and the column is not an identity. A column whose flag is unset
                // gets none.
                if (lItem.mFieldAttr._AllowNull == false && !lItem.mFieldAttr.mAutoIdentity)
                {
                    lDefaultValue.AppendFormat("ALTER TABLE [dbo].[{0}] ADD  CONSTRAINT [DF_{0}_{1}]  DEFAULT ({2}) FOR [{1}]"
                        , _table.mTableName
                        , lItem.mFieldName
                        , getDefaultValueByDataType(lItem)).AppendLine();
                }
            }

            // All key fields form one clustered primary key in field order, e.g. two keys give
            // ([A] ASC, [B] ASC).
            if (lKeys.Count > 0)
            {
                // The name is PK_ and the table name, plus a random number from 1 to 99.
                lSB.AppendFormat("CONSTRAINT [PK_{0}_{1}] PRIMARY KEY CLUSTERED", _table.mTableName, lRandom.Next(1, 100));
                lSB.AppendLine("(");
                for (int i = 0; i < lKeys.Count; i++)
                {
                    lSB.AppendFormat("[{0}] ASC", lKeys[i].mFieldName);
                    if (i == lKeys.Count - 1) { lSB.AppendLine(); }
                    else { lSB.AppendLine(","); }
                }
                lSB.Append(")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]");
            }

            // All unique fields share one constraint, suffixed with a random number from 1 to 999;
            // a comma separates it from a preceding primary key.
            if (lUnique.Count > 0)
            {
                if (lKeys.Count > 0) { lSB.AppendLine(","); }
                lKey.AppendFormat("CONSTRAINT [UQ__{0}__{1}] UNIQUE NONCLUSTERED  ", _table.mTableName, lRandom.Next(1,1000));
                lKey.AppendLine("(");
                for (int i = 0; i < lUnique.Count; i++)
                {
                    lKey.AppendFormat("[{0}] ASC", lUnique[i].mFieldName);
                    if (i == lUnique.Count - 1) { lKey.AppendLine(); }
                    else { lKey.AppendLine(","); }
                }
                lKey.AppendFormat(")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]");
                lSB.AppendLine(lKey.ToString());
            }
            else
            {
                // Ends the line after the last column or after the primary key clause.
                lSB.AppendLine("");
            }

            lSB.AppendLine(") ON [PRIMARY]");
            if (!pExecute) { lSB.AppendLine("GO"); } else { lSB.AppendLine(); }
            lSB.AppendLine("SET ANSI_PADDING OFF");
            if (!pExecute) { lSB.AppendLine("GO"); } else { lSB.AppendLine(); }
            // Default constraints follow the CREATE TABLE batch because they alter the table it
            // creates.
            lSB.AppendLine(lDefaultValue.ToString());

            // All indexed fields go into a single index, named with a random number from 1 to 99,
            // and each takes the direction given by its index attribute.
            if (lIndexs.Count > 0)
            {
                if (!pExecute) { lIndex.AppendLine("GO"); } else { lSB.AppendLine(); }
                lIndex.AppendFormat("CREATE NONCLUSTERED INDEX [IX_{0}_{1}] ON [dbo].[{0}] ", _table.mTableName, new Random().Next(1, 100));
                lIndex.AppendLine("(");
                for (int i = 0; i < lIndexs.Count; i++)
                {
                    lIndex.AppendFormat("[{0}] {1}", lIndexs[i].mFieldName, lIndexs[i].mDBIndex.mASC ? "ASC" : "DESC");
                    if (i == lIndexs.Count - 1) { lIndex.AppendLine(); }
                    else { lIndex.AppendLine(","); }
                }
                lIndex.AppendLine(")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]");
                if (!pExecute) { lIndex.AppendLine("GO"); } else { lIndex.AppendLine(); }

                lSB.AppendLine(lIndex.ToString());
               
            }

            return lSB.ToString();
        }

        /// <summary>
        /// With automatic defaults on, returns a literal for the property's type; otherwise returns
        /// the attribute's default text, wrapped as N'...' for string and char.
        /// </summary>
        private string getDefaultValueByDataType(FieldEntity pField)
        {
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
                else if (lType == typeof(long))
                {
                    return "0";
                }
                else if (lType == typeof(int))
                {
                    return "0";
                }
                else if (lType == typeof(short))
                {
                    return "0";
                }
                else if (lType == typeof(byte))
                {
                    return "0";
                }
                else if (lType == typeof(double))
                {
                    return "0.0";
                }
                else if (lType == typeof(float))
                {
                    return "0.0";
                }
                else if (lType == typeof(decimal))
                {
                    return "0.0";
                }
                else if (lType == typeof(bool))
                {
                    return "0";
                }
                else if (lType == typeof(char))
                {
                    return "N''";
                }
                else if (lType == typeof(ulong)
                    || lType == typeof(uint)
                    || lType == typeof(ushort))
                {
                    return "0";
                }
                else if (lType == typeof(byte[]))
                {
                    // 0x is an empty binary literal.
                    return "0x";
                }
            }
            else
            {
                if (pField.mFieldInfo.PropertyType == typeof(string) || pField.mFieldInfo.PropertyType == typeof(char))
                {
                    return string.Format("N'{0}'", pField.mFieldAttr.mDefaultValue);
                }
                else 
                {
                    // Other defaults are inserted as written, e.g. 5 gives DEFAULT (5).
                    return string.Format("{0}", pField.mFieldAttr.mDefaultValue);
                }
            }
            // Reached only when automatic defaults are on and no branch above matched the type;
            // the raw default text is returned unchanged.
            return pField.mFieldAttr.mDefaultValue;
        }

        /// <summary>
        /// Unsigned integers map to the signed type of the same size. Nullable types also set the
        /// field's nullability to true, which getCreateSql later reverts for key columns.
        /// </summary>
        private string getSqlFieldByDataType(FieldEntity pField)
        {
            if (pField.mFieldInfo.PropertyType == typeof(UInt16))
            {
                return getSqlFieldByType(typeof(Int16));
            }
            else if (pField.mFieldInfo.PropertyType == typeof(UInt32))
            {
                return getSqlFieldByType(typeof(Int32));
            }
            else if (pField.mFieldInfo.PropertyType == typeof(UInt64))
            {
                return getSqlFieldByType(typeof(Int64));
            }
            else if (pField.mFieldInfo.PropertyType == typeof(decimal))
            {
                return "decimal";
            }
            else if (pField.mFieldInfo.PropertyType == typeof(Nullable<int>))
            {
                pField.mFieldAttr._AllowNull = true;
                return getSqlFieldByType(typeof(Int32));
            }
            else if (pField.mFieldInfo.PropertyType == typeof(Nullable<DateTime>))
            {
                pField.mFieldAttr._AllowNull = true;
                return getSqlFieldByType(typeof(DateTime));
            }
            else if (pField.mFieldInfo.PropertyType == typeof(Nullable<bool>))
            {
                pField.mFieldAttr._AllowNull = true;
                return getSqlFieldByType(typeof(Boolean));
            }
            else if (pField.mFieldInfo.PropertyType == typeof(Nullable<long>))
            {
                pField.mFieldAttr._AllowNull = true;
                return getSqlFieldByType(typeof(Int64));
            }
            else if (pField.mFieldInfo.PropertyType == typeof(Nullable<double>))
            {
                pField.mFieldAttr._AllowNull = true;
                return getSqlFieldByType(typeof(Double), pField.mFieldAttr.mNeedPrecision);
            }
            else if (pField.mFieldInfo.PropertyType == typeof(Nullable<Single>))
            {
                pField.mFieldAttr._AllowNull = true;
                return getSqlFieldByType(typeof(Single), pField.mFieldAttr.mNeedPrecision);
            }
            else if (pField.mFieldInfo.PropertyType == typeof(Nullable<short>))
            {
                pField.mFieldAttr._AllowNull = true;
                return getSqlFieldByType(typeof(Int16));
            }
            else if (pField.mFieldInfo.PropertyType == typeof(Nullable<byte>))
            {
                pField.mFieldAttr._AllowNull = true;
                return getSqlFieldByType(typeof(Byte));
            }
            else if (pField.mFieldInfo.PropertyType == typeof(Nullable<Guid>))
            {
                pField.mFieldAttr._AllowNull = true;
                return getSqlFieldByType(typeof(Guid));
            }
            else if (pField.mFieldInfo.PropertyType == typeof(Nullable<decimal>))
            {
                pField.mFieldAttr._AllowNull = true;
                return getSqlFieldByType(typeof(Decimal));
            }
            else // 最后处理普通类型
            {
                // Nullable types not listed above, such as a nullable enum, are unwrapped here
                // with the same unsigned mapping.
                Type lUnderlying = Nullable.GetUnderlyingType(pField.mFieldInfo.PropertyType);
                if (lUnderlying != null)
                {
                    pField.mFieldAttr._AllowNull = true;
                    if (lUnderlying == typeof(UInt16)) { lUnderlying = typeof(Int16); }
                    else if (lUnderlying == typeof(UInt32)) { lUnderlying = typeof(Int32); }
                    else if (lUnderlying == typeof(UInt64)) { lUnderlying = typeof(Int64); }
                    return getSqlFieldByType(lUnderlying, pField.mFieldAttr.mNeedPrecision);
                }
                return getSqlFieldByType(pField.mFieldInfo.PropertyType, pField.mFieldAttr.mNeedPrecision);
            }
        }

        /// <summary>
        /// pUseBeta selects money and smallmoney in place of float and real. Enums map to their
        /// underlying integer type, e.g. an int-backed enum gives int, and any type not listed
        /// falls back to nvarchar.
        /// </summary>
        private string getSqlFieldByType(Type pType, bool pUseBeta = false)
        {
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
            else if (pType == typeof(long))
            {
                return "bigint";
            }
            else if (pType == typeof(byte[]))
            {
                return "varbinary";
            }
            else if (pType == typeof(double))
            {
                if (pUseBeta) { return "money"; }
                else { return "float"; }
            }
            else if (pType == typeof(float))
            {
                if (pUseBeta) { return "smallmoney"; }
                else { return "real"; }
            }
            else if (pType == typeof(short))
            {
                return "smallint";
            }
            else if (pType == typeof(byte))
            {
                return "tinyint";
            }
            else if (pType == typeof(Guid))
            {
                return "uniqueidentifier";
            }
            else if (pType == typeof(decimal))
            {
                // Nullable decimal maps to money; a plain decimal column is written as decimal,
                // with the length and scale added by getCreateSql.
                return "money";
            }

            return "nvarchar";
        }

    }
}
