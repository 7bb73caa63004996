/*
 * Runs SQL Server administration commands and generates table-creation scripts over ADO.NET.
 * SqlManager and SQLUserManager open a new connection on each call, run one or more commands
 * against system views or login and user DDL, and close the connection in a finally block, so no
 * connection is held after a call returns. TableClass reads a mapped type by reflection into a
 * list of FieldEntity entries. TableCreate walks that same list to build a CREATE TABLE script
 * with default constraints and a nonclustered index, and writes each field's nullability back as
 * it goes. FireEventArgs carries a count and a progress value for event handlers.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Data.SqlClient;
using System.Data;
using System.Reflection;
using Lorvinix.DBProxy.DBArmor;

namespace Lorvinix.DBProxy.DBManager
{
    /// <summary>
    /// Sql server数据库管理类
    /// </summary>
    [Obsolete("功能逐步转移到SQLDBManager")]
    public class SqlManager
    {
        /// <summary>
        /// 此类产品的唯一一个实例
        /// </summary>
        private static SqlManager _one;
        /// <summary>
        /// 获取本类产品
        /// </summary>
        public static SqlManager getOne
        {
            // Creates the shared instance on the first read; later reads return the same object.
            // The public constructor still allows separate instances to be made.
            get
            {
                if (_one == null)
                    _one = new SqlManager();
                return _one;
            }
        }

        /// <summary>
        ///  构造器
        /// </summary>
        public SqlManager()
        {
        }


        /// <summary>
        /// Returns the server session id of a connection opened with the given string. The
        /// connection is closed before the method returns, so the id names a session this method no
        /// longer holds.
        /// </summary>
        public int getMySPID(string pConnectionString)
        {
            using (SqlConnection connection = new SqlConnection(pConnectionString))
            {
                try
                {
                    connection.Open();
                    connection.ChangeDatabase("master");

                    SqlCommand cmd = new SqlCommand();
                    // @@SPID is the server's id for the session of this connection.
                    cmd.CommandText = "SELECT @@SPID";
                    cmd.Connection = connection;
                    return Convert.ToInt32(cmd.ExecuteScalar());
                }
                finally
                {
                    // 保证连接关闭
                    if (connection.State == ConnectionState.Open)
                        connection.Close();
                }
            }
        }

        /// <summary>
        /// 获取数据库进程数
        /// </summary>
        /// <param name="pConnectionStrnign"></param>
        /// <param name="dbName"></param>
        /// <returns></returns>
        public int getDBProcess(string pConnectionString, string dbName)
        {
            using (SqlConnection connection = new SqlConnection(pConnectionString))
            {
                try
                {
                    connection.Open();
                    // Switches to master, where the sysprocesses and sysdatabases compatibility
                    // views are joined on dbid to find the sessions of the named database.
                    connection.ChangeDatabase("master");

                    SqlCommand cmd = new SqlCommand();
                    cmd.Connection = connection;
                    // Counts one row per session whose dbid belongs to the named database; for
                    // example, three sessions connected to it give 3. The name is passed as a
                    // parameter, not formatted into the text.
                    cmd.CommandText = "SELECT Count(spid) FROM sysprocesses ,sysdatabases WHERE sysprocesses.dbid=sysdatabases.dbid AND sysdatabases.Name=@dbName";
                    // A null name is sent as an empty string rather than as DBNull.
                    cmd.Parameters.AddWithValue("@dbName", dbName ?? string.Empty);
                    return Convert.ToInt32(cmd.ExecuteScalar());
                }
                finally
                {
                    // 保证连接关闭
                    if (connection.State == ConnectionState.Open)
                        connection.Close();
                }
            }
        }

        /// <summary>
        /// 杀死数据库进程
        /// </summary>
        /// <param name="dbName"></param>
        public void killDBProcess(string pConnectionString, string dbName)
        {
            using (SqlConnection connection = new SqlConnection(pConnectionString))
            {
                try
                {
                    connection.Open();
                    connection.ChangeDatabase("master");

                    SqlCommand cmd = new SqlCommand();
                    cmd.CommandText = "SELECT @@SPID";
                    cmd.Connection = connection;
                    // Reads the id of this connection's own session first so that the loop below
                    // can skip it, because SQL Server rejects KILL on the current session.
                    short SPID = Convert.ToInt16(cmd.ExecuteScalar());

                    cmd.CommandText = "SELECT spid FROM sysprocesses ,sysdatabases WHERE sysprocesses.dbid=sysdatabases.dbid AND sysdatabases.Name=@dbName";
                    cmd.Parameters.AddWithValue("@dbName", dbName ?? string.Empty);
                    // All ids are collected and the reader is closed before any KILL runs, because
                    // without MARS the same connection cannot run another command while a reader
                    // is open.
                    SqlDataReader dr = cmd.ExecuteReader();
                    List<short> spidList = new List<short>();
                    while (dr.Read())
                    {
                        // GetInt16 matches the smallint type of the spid column.
                        spidList.Add(dr.GetInt16(0));
                    }
                    dr.Close();

                    // With no matching session there is nothing to end.
                    if (spidList.Count == 0)
                        return;

                    for (int index = 0; index < spidList.Count; index++)
                    {
                        // Example: matching sessions 52, 57 and 61, with own id 57, issue KILL 52
                        // and KILL 61 only.
                        if (spidList[index] != SPID)
                        {
                            // The id is a number read from the server as a short, so the formatted
                            // command text holds only digits after KILL.
                            cmd.CommandText = string.Format("KILL {0}", spidList[index]);
                            // Each KILL runs in turn on the same connection. The first failure
                            // throws and leaves the later sessions untouched, and the finally
                            // block still closes the connection.
                            cmd.ExecuteNonQuery();
                        }
                    }
                }
                finally
                {
                    // 保证连接关闭
                    if (connection.State == ConnectionState.Open)
                        connection.Close();
                }
            }
        }
    }

    /// <summary>
    /// 数据库创建用户，密码设置
    /// </summary>
    public class SQLUserManager
    {
        /// <summary>
        /// Connection string used for every command of this class except the old-password check in
        /// modifySQLUserPassword.
        /// </summary>
        public string mConnectionString { get; set; }

        /// <summary>
        /// Database named as InitialCatalog in the connection string; addSQLUser makes it the new
        /// login's default database.
        /// </summary>
        public string mDBName { get; set; }
        /// <summary>
        /// 创建SQL数据库连接
        /// </summary>
        /// <param name="pConnectionStringBuilder"></param>
        public SQLUserManager(SqlConnectionStringBuilder pConnectionStringBuilder)
        {
            mConnectionString = pConnectionStringBuilder.ConnectionString;
            mDBName = pConnectionStringBuilder.InitialCatalog;
        }

        /// <summary>
        /// 构造函数
        /// </summary>
        /// <param name="pConnectionString"></param>
        public SQLUserManager(string pConnectionString)
            : this(new SqlConnectionStringBuilder(pConnectionString))
        {

        }

        /// <summary>
        /// 将名称转为带方括号的标识符
        /// </summary>
        /// <param name="pName"></param>
        /// <returns></returns>
        private static string quoteName(string pName)
        {
            // Wraps a name as a bracketed identifier and doubles any closing bracket so it cannot
            // end the identifier early. For example, a]b becomes [a]]b], and null becomes [].
            return "[" + (pName ?? string.Empty).Replace("]", "]]") + "]";
        }

        /// <summary>
        /// 转义字符串中的单引号
        /// </summary>
        /// <param name="pValue"></param>
        /// <returns></returns>
        private static string quoteString(string pValue)
        {
            // Doubles single quotes for use inside a quoted T-SQL string literal, so it's becomes
            // it''s; null becomes an empty string. It adds no surrounding quotes, so the caller
            // must supply them.
            return (pValue ?? string.Empty).Replace("'", "''");
        }


        /// <summary>
        /// 在SQL中添加用户
        /// </summary>
        /// <param name="pUserName"></param>
        /// <param name="pPasssword"></param>
        public void addSQLUser(string pUserName, string pPasssword)
        {
            using (SqlConnection connection = new SqlConnection(mConnectionString))
            {
                try
                {
                    // The connection opens on InitialCatalog, and that is the database where
                    // CREATE USER below places the database user.
                    connection.Open();

                    SqlCommand cmd = new SqlCommand();
                    cmd.Connection = connection;
                    // Step one creates the server login with its password and default database.
                    // The login and database names go through quoteName, and the password goes
                    // through quoteString inside its quotes.
                    cmd.CommandText = string.Format("create login {0} with password = '{1}' , default_database={2}", quoteName(pUserName), quoteString(pPasssword), quoteName(mDBName));
                    cmd.ExecuteNonQuery();


                    // Step two maps a database user of the same name to that login. It needs the
                    // login to exist, so it must come after step one.
                    cmd.CommandText = string.Format("create user {0} for login {0} with default_schema=dbo", quoteName(pUserName));
                    cmd.ExecuteNonQuery();

                    // Step three adds the user to db_owner. sp_addrolemember takes the member name
                    // as a string, so quoteString is used here instead of quoteName. No
                    // transaction wraps the three steps, so a failure at step two or three leaves
                    // the objects from the earlier steps in place.
                    cmd.CommandText = string.Format("exec sp_addrolemember 'db_owner', '{0}'", quoteString(pUserName));
                    cmd.ExecuteNonQuery();
                }
                finally
                {
                    // 保证连接关闭
                    if (connection.State == ConnectionState.Open)
                        connection.Close();
                }
            }
        }

        /// <summary>
        /// 移除sql用户
        /// </summary>
        /// <param name="pUserName"></param>
        public void removeSQLUser(string pUserName)
        {
            using (SqlConnection connection = new SqlConnection(mConnectionString))
            {
                try
                {
                    connection.Open();

                    SqlCommand cmd = new SqlCommand();
                    cmd.Connection = connection;
                    // The database user is dropped before the login, which reverses the order of
                    // creation.
                    cmd.CommandText = string.Format("drop user {0}", quoteName(pUserName));
                    cmd.ExecuteNonQuery();

                    cmd.CommandText = string.Format("drop login {0}", quoteName(pUserName));
                    cmd.ExecuteNonQuery();
                }
                finally
                {
                    // 保证连接关闭
                    if (connection.State == ConnectionState.Open)
                        connection.Close();
                }
            }
        }

        /// <summary>
        /// Checks the old password by opening a SQL-authenticated connection as the user, then
        /// changes the password over the class's own connection string. A wrong old password makes
        /// the first Open throw, so no ALTER LOGIN runs.
        /// </summary>
        public void modifySQLUserPassword(string pUserName, string pOldPassword, string pNewPassword)
        {
            SqlConnectionStringBuilder sb = new SqlConnectionStringBuilder(this.mConnectionString);
            sb.UserID = pUserName;
            sb.Password = pOldPassword;
            // Integrated security is turned off so the server checks the supplied user id and old
            // password, not the Windows identity.
            sb.IntegratedSecurity = false;

            using (SqlConnection connection = new System.Data.SqlClient.SqlConnection(sb.ConnectionString))
            {
                try
                {
                    connection.Open();
                    // The connection is closed right after the check because the same
                    // SqlConnection object is reused, and its ConnectionString can only be changed
                    // while it is closed.
                    connection.Close();

                    connection.ConnectionString = mConnectionString;
                    // Reopened with the configured credentials, which run the ALTER LOGIN; the
                    // user's own credentials are not used for that statement.
                    connection.Open();

                    SqlCommand cmd = new SqlCommand();
                    cmd.Connection = connection; ;
                    // No OLD_PASSWORD clause is sent. The old password is used only by the
                    // connection check above.
                    cmd.CommandText = string.Format("alter login {0} with password='{1}'", quoteName(pUserName), quoteString(pNewPassword));
                    cmd.ExecuteNonQuery();
                }
                finally
                {
                    // 保证连接关闭
                    if (connection.State == ConnectionState.Open)
                        connection.Close();
                }
            }
        }

        /// <summary>
        /// 获取当前用户
        /// </summary>
        /// <returns></returns>
        public string getSystemUser()
        {
            using (SqlConnection connection = new SqlConnection(mConnectionString))
            {
                try
                {
                    connection.Open();

                    SqlCommand cmd = new SqlCommand();
                    cmd.Connection = connection;
                    cmd.CommandText = string.Format("select system_user");
                    // SYSTEM_USER returns the login name of this connection; ExecuteScalar yields
                    // that single value, which is converted to a string.
                    return cmd.ExecuteScalar().ToString();
                }
                finally
                {
                    // 保证连接关闭
                    if (connection.State == ConnectionState.Open)
                        connection.Close();
                }
            }
        }
    }

    /// <summary>
    /// Holds a mapped type's table name, description and column fields, all read once in the
    /// constructor from the table attribute and the type's properties.
    /// </summary>
    public class TableClass
    {
        /// <summary>
        /// 属性
        /// </summary>
        private DBTableAttribute _tableAttr;
        /// <summary>
        /// 类类型
        /// </summary>
        private Type _classType;
        /// <summary>
        /// 数据表描述
        /// </summary>
        public string mDescribe { get; set; }
        /// <summary>
        /// 数据表名称
        /// </summary>
        public string mTableName { get; set; }
        /// <summary>
        /// 数据表映射类名称
        /// </summary>
        public string mClassName { get; set; }
        public string mSql { get; set; }

        public override string ToString()
        {
            // Pads the table name to 40 characters so that descriptions line up in a list. For
            // example, Users (5 characters) gets 35 spaces, and a name of 40 or more characters
            // gets none.
            return mTableName + new string(' ', Math.Max(0, 40 - mTableName.Length)) + mDescribe;
        }

        /// <summary>
        /// 数据表字段集合
        /// </summary>
        public List<FieldEntity> mDBFieldList = new List<FieldEntity>();
        /// <summary>
        /// 构造函数
        /// </summary>
        /// <param name="pType"></param>
        /// <param name="pTableAttr"></param>
        public TableClass(Type pType, DBTableAttribute pTableAttr)
        {
            // The table name and description come from the attribute, and the class name comes
            // from the type itself.
            mTableName = pTableAttr.mTableName;
            mClassName = pType.Name;
            mDescribe = pTableAttr.mTableDesction;

            _tableAttr = pTableAttr;
            _classType = pType;

            // Fills mDBFieldList, which TableCreate later uses by reference.
            loadField(pType, pTableAttr);
        }
        /// <summary>
        /// 加载字段
        /// </summary>
        /// <param name="pType"></param>
        /// <param name="pTableAttr"></param>
        private void loadField(Type pType, DBTableAttribute pTableAttr)
        {
            // GetProperties is called without binding flags, so only public instance properties
            // are seen.
            PropertyInfo[] methods = pType.GetProperties();

            if (methods == null || methods.Length == 0)
                return;
            foreach (PropertyInfo p in methods)
            {
                // A property without DBFieldAttribute is not a column and is skipped.
                if (!p.IsDefined(typeof(DBFieldAttribute), true)) // 如果非字段字段信息
                    continue;
                DBFieldAttribute fieldAttr = Attribute.GetCustomAttribute(p, typeof(DBFieldAttribute)) as DBFieldAttribute;

                FieldEntity field = new FieldEntity();
                // The key, index and unique markers are optional, and each stays null on the
                // FieldEntity when absent. TableCreate tests them for null to decide which
                // constraints to emit.
                if (p.IsDefined(typeof(DBKeyAttribute), true))
                {
                    field.mDBKey = Attribute.GetCustomAttribute(p, typeof(DBKeyAttribute)) as DBKeyAttribute;
                }
                if (p.IsDefined(typeof(DBIndexAttribute), true))
                {
                    field.mDBIndex = Attribute.GetCustomAttribute(p, typeof(DBIndexAttribute)) as DBIndexAttribute;
                }

                if (p.IsDefined(typeof(DBUniqueAttribute), true))
                {
                    field.mUnique = Attribute.GetCustomAttribute(p, typeof(DBUniqueAttribute)) as DBUniqueAttribute;
                }

                field.mFieldAttr = fieldAttr;
                field.mFieldInfo = p;
                // Fields are added in the order GetProperties returns them, and TableCreate keeps
                // that order for the columns of the script.
                mDBFieldList.Add(field);
            }
        }
    }

    /// <summary>
    /// 生成创建一个数据库脚本
    /// </summary>
    public class TableCreate
    {
        /// <summary>
        /// 数据表
        /// </summary>
        private TableClass _table;
        /// <summary>
        /// 数据表字段列表
        /// </summary>
        private List<FieldEntity> _fields;

        /// <summary>
        /// 构造函数
        /// </summary>
        /// <param name="pTable"></param>
        public TableCreate(TableClass pTable)
        {
            _table = pTable;
            // This is the table's own list object, not a copy, so getCreateSql writes nullability
            // back into these same entries.
            _fields = pTable.mDBFieldList;
        }

        /// <summary>
        /// Builds the script in this order: session SET options; CREATE TABLE with one line per
        /// column; an optional clustered primary key; one unique constraint over all unique
        /// columns; one DEFAULT constraint per qualifying NOT NULL column; and one nonclustered
        /// index over all indexed columns. With pExecute false, batches are separated by GO for
        /// script tools. With pExecute true, GO lines are left out, since GO is a client-side
        /// separator that the server does not accept in command text.
        /// </summary>
        public string getCreateSql(bool pExecute = false)
        {
            StringBuilder sb = new StringBuilder();// 数据库表脚本

            StringBuilder sbDefault = new StringBuilder();// 创建约束
            StringBuilder sbIndex = new StringBuilder();// 创建索引
            StringBuilder sbConstraint = new StringBuilder();// 多字段组成的唯一性限制
            // A single Random per call supplies the numeric suffixes of the primary key and unique
            // constraint names, so these names vary between runs.
            Random r = new Random();
            sb.AppendLine("SET ANSI_NULLS ON");
            if (!pExecute)
                sb.AppendLine("GO");
            else
                sb.AppendLine();
            sb.AppendLine("SET QUOTED_IDENTIFIER ON");

            if (!pExecute)
                sb.AppendLine("GO");
            else
                sb.AppendLine();
            sb.AppendLine("SET ANSI_PADDING ON");
            if (!pExecute)
                sb.AppendLine("GO");
            else
                sb.AppendLine();
            sb.AppendFormat("CREATE TABLE [dbo].[{0}](", _table.mTableName).AppendLine();

            // Columns are sorted into these lists during the column loop and emitted after it as
            // the composite key, the unique constraint and the index.
            List<FieldEntity> mKeyFieldList = new List<FieldEntity>();
            List<FieldEntity> mIndexFieldList = new List<FieldEntity>();
            List<FieldEntity> mUniqueFieldList = new List<FieldEntity>();
            foreach (var item in _fields)
            {
                // 存在关键字 或 唯一性限制的独立字段
                // 则不允许为Null
                if (item.mDBKey != null)
                {
                    // Key and unique columns are set to NOT NULL before the type is mapped.
                    item.mFieldAttr._AllowNull = false;
                }
                if (item.mUnique != null)
                {
                    item.mFieldAttr._AllowNull = false;
                }
                sb.AppendFormat("[{0}] ", item.mFieldName);// 字段

                // Pads the name so the type starts near column 20 for readability; a name of 19 or
                // more characters still gets one space.
                sb.Append(new string(' ', Math.Max(1, 20 - item.mFieldName.Length)));
                // The type mapping sets _AllowNull to true for nullable property types, which
                // overwrites the value set just above.
                sb.AppendFormat(" [{0}]", getSqlFieldByDataType(item));// 类型
                // Applied again after the mapping so that a key column stays NOT NULL even when
                // its type is nullable. For example, an int? key is NULL after
                // getSqlFieldByDataType and NOT NULL again here. Unique columns have no second
                // step, so a unique int? column ends up NULL.
                if (item.mDBKey != null)
                    item.mFieldAttr._AllowNull = false;


                if (item.mFieldInfo.PropertyType == typeof(string))
                {
                    // int.MaxValue marks nvarchar(Max), and such a column cannot be a key. Any
                    // other length is used as given; with no length the default is 100, so a
                    // string with no length becomes nvarchar(100).
                    if (item.mFieldAttr.mLength == int.MaxValue)
                    {
                        if (item.mDBKey != null)
                        {
                            throw new DBCreateException("MAX字段不能作为关键字段");
                        }
                        sb.AppendFormat("(Max) ");
                    }
                    else
                        sb.AppendFormat("({0}) ", item.mFieldAttr.mLength ?? 100);
                    // A string column whose nullability was never set is made NOT NULL explicitly,
                    // which also qualifies it for a default constraint below.
                    if (!item.mFieldAttr._AllowNull.HasValue)
                    {
                        item.mFieldAttr._AllowNull = false;
                    }
                }
                else if (item.mFieldInfo.PropertyType == typeof(byte[]))
                {
                    // byte[] becomes varbinary(n), with n defaulting to 100.
                    sb.AppendFormat("({0}) ", item.mFieldAttr.mLength ?? 100);
                }
                else if (item.mFieldInfo.PropertyType == typeof(char))
                {
                    // char becomes nchar(n), with n defaulting to 1.
                    sb.AppendFormat("({0}) ", item.mFieldAttr.mLength ?? 1);
                }
                else if (item.mFieldInfo.PropertyType == typeof(decimal))
                {
                    // A non-nullable decimal takes precision from mLength (default 1) and scale
                    // from mDecimalPlace, for example decimal(18,2). decimal? maps to money, does
                    // not match typeof(decimal) here, and so gets no size.
                    sb.AppendFormat("({0},{1}) ", item.mFieldAttr.mLength ?? 1, item.mFieldAttr.mDecimalPlace);
                }
                if (item.mFieldAttr.mAutoIdentity)
                {
                    // Only 16, 32 and 64 bit integer types may be identity columns; byte and every
                    // other type throw. Unsigned types pass this check because they map to signed
                    // SQL types.
                    if (item.mFieldInfo.PropertyType != typeof(long)
                        && item.mFieldInfo.PropertyType != typeof(int)
                        && item.mFieldInfo.PropertyType != typeof(short)
                        && item.mFieldInfo.PropertyType != typeof(ulong)
                        && item.mFieldInfo.PropertyType != typeof(uint)
                        && item.mFieldInfo.PropertyType != typeof(ushort))
                    {
                        throw new DBCreateException("自增长字段必须是整形类型");
                    }
                    item.mFieldAttr._AllowNull = false;
                    // IDENTITY(1,1) starts at 1 and increases by 1.
                    sb.Append(" IDENTITY(1,1) ");
                }
                // An unset _AllowNull counts as false, so a column is NOT NULL unless something
                // set it to true.
                sb.Append(item.mFieldAttr._AllowNull.GetValueOrDefault(false) ? " NULL " : " NOT NULL ");

                if (item.mUnique != null)
                {
                    mUniqueFieldList.Add(item);
                }

                // Every column line ends with a comma, and the key or unique constraint, if any,
                // follows as the next table element.
                sb.AppendLine(",");
                if (item.mDBKey != null)
                {
                    mKeyFieldList.Add(item);
                }
                if (item.mDBIndex != null)
                {
                    mIndexFieldList.Add(item);
                }

                // The test needs _AllowNull to be exactly false. A non-string column whose
                // nullability was never set is written NOT NULL above but gets no default here.
                // For a table Users with column Name, the result is constraint DF_Users_Name.
                if (item.mFieldAttr._AllowNull == false && !item.mFieldAttr.mAutoIdentity)
                {
                    sbDefault.AppendFormat("ALTER TABLE [dbo].[{0}] ADD  CONSTRAINT [DF_{0}_{1}]  DEFAULT ({2}) FOR [{1}]", _table.mTableName, item.mFieldName, getDefaultValueByDataType(item)).AppendLine();

                }
            }
            if (mKeyFieldList.Count > 0)
            {
                // All key columns form one clustered primary key, in list order; the name suffix
                // is a random number from 1 to 99.
                sb.AppendFormat("CONSTRAINT [PK_{0}_{1}] PRIMARY KEY CLUSTERED", _table.mTableName, r.Next(1, 100));
                sb.AppendLine("(");
                for (int indexKey = 0; indexKey < mKeyFieldList.Count; indexKey++)
                {
                    sb.AppendFormat("[{0}] ASC", mKeyFieldList[indexKey].mFieldName);
                    if (indexKey == mKeyFieldList.Count - 1)
                        sb.AppendLine();
                    else
                        sb.AppendLine(",");
                }
                sb.Append(")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]");
            }
            if (mUniqueFieldList.Count > 0)
            {
                // A comma separates the primary key from the unique constraint when both are
                // present.
                if (mKeyFieldList.Count > 0)
                {
                    sb.AppendLine(",");
                }
                // All unique columns share one composite UNIQUE constraint rather than one
                // constraint each; its name suffix is from 1 to 999.
                sbConstraint.AppendFormat("CONSTRAINT [UQ__{0}__{1}] UNIQUE NONCLUSTERED  ", _table.mTableName, r.Next(1, 1000));
                sbConstraint.AppendLine("(");
                for (int indexKey = 0; indexKey < mUniqueFieldList.Count; indexKey++)
                {
                    sbConstraint.AppendFormat("[{0}] ASC", mUniqueFieldList[indexKey].mFieldName);
                    if (indexKey == mUniqueFieldList.Count - 1)
                        sbConstraint.AppendLine();
                    else
                        sbConstraint.AppendLine(",");
                }
                sbConstraint.AppendFormat(")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]");
                sb.AppendLine(sbConstraint.ToString());
            }
            else
            {
                sb.AppendLine("");
            }
            sb.AppendLine(") ON [PRIMARY]");
            if (!pExecute)
                sb.AppendLine("GO");
            else
                sb.AppendLine();
            sb.AppendLine("SET ANSI_PADDING OFF");
            if (!pExecute)
                sb.AppendLine("GO");
            else
                sb.AppendLine();
            // The default constraints come after the CREATE TABLE batch because each one names the
            // table, which must already exist.
            sb.AppendLine(sbDefault.ToString());
            if (mIndexFieldList.Count > 0)
            {
                if (!pExecute)
                    sbIndex.AppendLine("GO");
                else
                    sb.AppendLine();
                // All indexed columns go into one composite index, each with ASC or DESC taken
                // from its index attribute. This name uses a separate Random, with a suffix from 1
                // to 99.
                sbIndex.AppendFormat("CREATE NONCLUSTERED INDEX [IX_{0}_{1}] ON [dbo].[{0}] ", _table.mTableName,
                    new Random().Next(1, 100));
                sbIndex.AppendLine("(");
                for (int indexIndex = 0; indexIndex < mIndexFieldList.Count; indexIndex++)
                {
                    sbIndex.AppendFormat("[{0}] {1}", mIndexFieldList[indexIndex].mFieldName,
                        mIndexFieldList[indexIndex].mDBIndex.mASC ? "ASC" : "DESC");
                    if (indexIndex == mIndexFieldList.Count - 1)
                        sbIndex.AppendLine();
                    else
                        sbIndex.AppendLine(",");
                }
                sbIndex.AppendLine(")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]");
                if (!pExecute)
                    sbIndex.AppendLine("GO");
                else
                    sbIndex.AppendLine();
                sb.AppendLine(sbIndex.ToString());

            }
            return sb.ToString();
        }

        /// <summary>
        /// 根据数据类型获取默认值
        /// </summary>
        /// <param name="pField"></param>
        /// <returns></returns>
        private string getDefaultValueByDataType(FieldEntity pField)
        {
            // 自定义默认值
            if (pField.mFieldAttr.mAutoDefaultValue)
            {
                // A nullable type (a key column kept NOT NULL) takes its value type's default.
                Type lType = Nullable.GetUnderlyingType(pField.mFieldInfo.PropertyType) ?? pField.mFieldInfo.PropertyType;
                // Each known type gets a zero-like literal: an empty N'' for string and char, the
                // current time for DateTime, a new GUID for Guid, 0 or 0.0 for numbers, bools and
                // enums, and an empty binary 0x for byte[].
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
                else if (lType == typeof(ulong) || lType == typeof(uint) || lType == typeof(ushort))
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
                // A given default is used as written and is quoted as N'...' only for string and
                // char. For example, a string default abc gives N'abc', and an int default 5 gives
                // 5.
                if (pField.mFieldInfo.PropertyType == typeof(string)
                    || pField.mFieldInfo.PropertyType == typeof(char))
                {
                    return string.Format("N'{0}'", pField.mFieldAttr.mDefaultValue);
                }
                else
                    return string.Format("{0}", pField.mFieldAttr.mDefaultValue);
            }
            // Reached only for auto-default types not listed above, for example a nullable type
            // of an unlisted value type. Here it returns mDefaultValue as is.
            return pField.mFieldAttr.mDefaultValue;
        }

        /// <summary>
        /// 根据字段数据类型获取相应的SQL数据类型
        /// </summary>
        /// <param name="pField"></param>
        /// <returns></returns>
        private string getSqlFieldByDataType(FieldEntity pField)
        {
            // Unsigned types map to the signed SQL type of the same width, for example uint to
            // int.
            if (pField.mFieldInfo.PropertyType == typeof(ushort))
            {
                return getSqlFieldByType(typeof(Int16), false);
            }
            else if (pField.mFieldInfo.PropertyType == typeof(uint))
            {
                return getSqlFieldByType(typeof(Int32), false);
            }
            else if (pField.mFieldInfo.PropertyType == typeof(ulong))
            {
                return getSqlFieldByType(typeof(Int64), false);
            }
            else if (pField.mFieldInfo.PropertyType == typeof(int?))
            {
                // Each nullable type listed here sets _AllowNull to true as a side effect, then
                // maps its value type.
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
                // mNeedPrecision selects money over float for double, and smallmoney over real for
                // float.
                if (pField.mFieldAttr.mNeedPrecision)
                {
                    return getSqlFieldByType(typeof(double), true);
                }
                else
                    return getSqlFieldByType(typeof(double), false);
            }
            else if (pField.mFieldInfo.PropertyType == typeof(float?))
            {
                pField.mFieldAttr._AllowNull = true;
                if (pField.mFieldAttr.mNeedPrecision)
                {
                    return getSqlFieldByType(typeof(float), true);
                }
                else
                    return getSqlFieldByType(typeof(float), false);
            }
            else if (pField.mFieldInfo.PropertyType == typeof(short?))
            {
                pField.mFieldAttr._AllowNull = true;
                return getSqlFieldByType(typeof(short), false);
            }
            else if (pField.mFieldInfo.PropertyType == typeof(byte?))
            {
                pField.mFieldAttr._AllowNull = true;
                return getSqlFieldByType(typeof(byte), false);
            }
            else if (pField.mFieldInfo.PropertyType == typeof(Guid?))
            {
                pField.mFieldAttr._AllowNull = true;
                return getSqlFieldByType(typeof(Guid), false);
            }
            else if (pField.mFieldInfo.PropertyType == typeof(decimal?))
            {
                pField.mFieldAttr._AllowNull = true;
                // decimal? maps straight to money, so it has no precision or scale.
                return "money";
            }
            else if (Nullable.GetUnderlyingType(pField.mFieldInfo.PropertyType) != null)
            {
                // Other nullable types (enum, char, unsigned) map by their value type.
                pField.mFieldAttr._AllowNull = true;
                // Any other nullable type, such as an enum, char or unsigned type, uses its value
                // type; unsigned types are narrowed to the signed type of the same width, as
                // above.
                Type lUnderlying = Nullable.GetUnderlyingType(pField.mFieldInfo.PropertyType);
                if (lUnderlying == typeof(ushort)) { lUnderlying = typeof(Int16); }
                else if (lUnderlying == typeof(uint)) { lUnderlying = typeof(Int32); }
                else if (lUnderlying == typeof(ulong)) { lUnderlying = typeof(Int64); }
                return getSqlFieldByType(lUnderlying, pField.mFieldAttr.mNeedPrecision);
            }
            else
            {
                // Non-nullable types pass through unchanged, with mNeedPrecision deciding the
                // money choice for double and float.
                if (pField.mFieldAttr.mNeedPrecision)
                {
                    return getSqlFieldByType(pField.mFieldInfo.PropertyType, true);
                }
                else
                    return getSqlFieldByType(pField.mFieldInfo.PropertyType, false);
            }

        }

        /// <summary>
        /// 根据.net的数据类型获取相应的SQL数据类型
        /// </summary>
        /// <param name="pType"></param>
        /// <param name="pUseBeta"></param>
        /// <returns></returns>
        private string getSqlFieldByType(Type pType, bool pUseBeta = false)
        {
            if (pType.IsEnum)
            {
                // An enum maps to the SQL type of its underlying integer, so an int-based enum
                // becomes int. Any type not listed below, such as sbyte, falls back to nvarchar.
                return getSqlFieldByType(Enum.GetUnderlyingType(pType), false);
            }
            else if (pType == typeof(Int32))
            {
                return "int";
            }
            else if (pType == typeof(String))
            {
                return "nvarchar";
            }
            else if (pType == typeof(Char))
            {
                return "nchar";
            }
            else if (pType == typeof(DateTime))
            {
                return "datetime";
            }
            else if (pType == typeof(Boolean))
            {
                return "bit";
            }
            else if (pType == typeof(Int64))
            {
                return "bigint";
            }
            else if (pType == typeof(Byte[]))
            {
                return "varbinary";
            }
            else if (pType == typeof(Double))
            {
                if (pUseBeta)
                {
                    return "money";
                }
                else
                    return "float";
            }
            else if (pType == typeof(Single))
            {
                if (pUseBeta)
                {
                    return "smallmoney";
                }
                else
                    return "real";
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
            else if (pType == typeof(Decimal))
            {
                return "decimal";
            }
            else
                return "nvarchar";
        }
    }

    /// <summary>
    /// 数据库触发器参数
    /// </summary>
    public class FireEventArgs : EventArgs
    {
        /// <summary>
        /// 数量
        /// </summary>
        public Int32 count;
        /// <summary>
        /// 进度
        /// </summary>
        public Int32 progress;
        /// <summary>
        /// 构造函数
        /// </summary>
        /// <param name="count"></param>
        /// <param name="progress"></param>
        public FireEventArgs(Int32 count, Int32 progress)
        {
            // count and progress are stored as given, with no range check.
            this.count = count;
            this.progress = progress;
        }
    }
}
