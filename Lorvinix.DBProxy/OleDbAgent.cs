/*
 * Implements the generic agent for OLE DB connections, typically Access. The constructors fix the
 * database type to oleDb and, when given a connection or connection string, build the connection
 * manager. The sum, max and serial-number helpers use a scratch OleDbAgent only to produce SELECT
 * text from this agent's table name and conditions. They then run that text as a scalar on this
 * agent's own connection, with its transaction bound. The reader, non-query, scalar and fill
 * methods each open with connectionBegin, apply mCommandTimeout when positive, bind the
 * transaction and close with connectionEnd in a finally block. Errors are written to info and
 * mostly raised as DBProxyException.
 */
using System;
using System.Linq;
using System.Text;
using System.Data.OleDb;
using System.Data.Common;
using System.Data;
using Lorvinix.ShareModule;
namespace Lorvinix.DBProxy
{
    /*******************************************************************
    这是一个使用oleDb链接数据库的访问客户。
    这个客户一般用于访问Access数据库。
    说明:
    创建这个类来读取Access数据库中的记录。
    使用时：
    1。首先创建实例
    2。确定客户需求，进行sql语句操作。
    还可以使用指定方法进行读取。
    *******************************************************************/
    /// <summary>
    /// OleDb代理,用来执行具体的sql语句
    /// </summary>
    public class OleDbAgent : TAgent<OleDbCommand, OleDbConnection, OleDbDataAdapter, OleDbTransaction, OleDbDataReader>
    {
        /// <summary>
        /// Only tells the base class the database type; no connection manager is created, so agents
        /// built this way serve the methods below purely as SQL text builders.
        /// </summary>
        public OleDbAgent()
            : base(SupportDb.oleDb)
        {
        }
        /// <summary>
        /// 使用OleDbConnection进行创建单例
        /// </summary>
        /// <param name="connection"></param>
        public OleDbAgent(OleDbConnection connection)
            : this()
        {
            // Runs after this() has set the database type, so the manager is created for an agent
            // already marked as oleDb.
            createConnectionManager(SupportDb.oleDb, connection);
        }


        /// <summary>
        /// 使用字符连接对象驱动
        /// </summary>
        /// <param name="pConnectionString">连接字符</param>
        public OleDbAgent(String pConnectionString)
            : this()
        {

            // The connection manager builds its connection from the string rather than wrapping an
            // existing connection.
            createConnectionManager(SupportDb.oleDb, pConnectionString);
        }

        #region 重写方法
        public override void Dispose(IDataReader reader)
        {
            // The reader is closed before the agent is disposed, so it is not left open against a
            // connection the agent releases.
            closeReader(reader);
            this.Dispose();
        }
        #endregion

        #region 读取操作
        /// <summary>
        /// 读取指定表中的指定字段的合计值，对于表中没有记录的，返回0
        /// </summary>
        /// <param name="tableName">表的名称</param>
        /// <param name="fieldName">求和的字段名称</param>
        /// <returns>返回字段的合计值，没有记录时返回0</returns>
        public Double getFieldSum(String tableName, String fieldName)
        {
            // A null from getFieldSumB (rejected names) and a DBNull both come back as 0, so a
            // caller cannot tell a rejected name from an empty sum. Check info to tell them apart.
            Double myDouble = 0;
            Object Value=getFieldSumB(tableName, fieldName);
            if (Value == null||Convert.IsDBNull(Value))
            {
                return 0;
            }
            try
            {
                // getFieldSumB already turns an empty sum into a boxed Int32 0, which converts to
                // 0.0. Only InvalidCastException is wrapped here; other conversion exceptions pass
                // through unchanged.
                myDouble = Convert.ToDouble(Value);
            }
            catch (InvalidCastException ex)
            {
                info = ex.Message;
                throw new DBProxyException(ex.Message, ex);
            }
            return myDouble;
        }
       
        /// <summary>
        /// 读取指定表中的指定字段的合计值，对于表中没有记录的，返回0
        /// </summary>
        /// <param name="tableName">表的名称</param>
        /// <param name="fieldName">求和的字段名称</param>
        /// <returns>返回字段的合计值，没有记录时返回0</returns>
        public Decimal getFieldSumC(String tableName, String fieldName)
        {
            // new Decimal() is zero, so this result matches Decimal.Zero whenever the conversion
            // below is skipped.
            Decimal myDecimal = new Decimal();
            Object Value=getFieldSumB(tableName, fieldName);
            if ( Value== null || Convert.IsDBNull(Value))
            {
                return Decimal.Zero;
            }
            try
            {
                myDecimal = Convert.ToDecimal(Value);
            }
            catch (InvalidCastException ex)
            {
                info= ex.Message;
                throw new DBProxyException(info, ex);
            }
            return myDecimal;
        }
        /// <summary>
        /// 读取指定表中的指定字段的合计值，对于表中没有记录的，返回0
        /// </summary>
        /// <param name="tableName">表的名称</param>
        /// <param name="fieldName">求和的字段名称</param>
        /// <returns>返回字段的合计值，没有记录时返回0</returns>
        public Object getFieldSumB(String tableName, String fieldName)
        {
            // A name is accepted only when str2Sql hands it back unchanged. Otherwise the method
            // sets info and returns null instead of throwing.
            if (str2Sql(tableName) != tableName || str2Sql(fieldName) != fieldName)
            {
                info = "传入的参数含有有害字符，执行不能继续";
                return null;
            }
            // Opens the agent's connection; this method itself never calls connectionEnd.
            connectionBegin();
            OleDbCommand myComm;
            Object myValue;
            // The scratch agent is never connected; it only renders SQL. With fieldName "Amount"
            // and tableName "Orders", the select item is "sum(Amount) as sumValue" over Orders,
            // filtered by this agent's current conditions.
            OleDbAgent myOde = new OleDbAgent();
            myOde.addSelect("sum(" + fieldName + ") as sumValue");
            myOde.conditions = conditions;
            myOde.objectName = tableName;
            myComm = new OleDbCommand(myOde.createSelect(), connection as OleDbConnection);
            myComm.CommandType = CommandType.Text;
            // Binding goes through this agent's mConnectionManager, so the sum runs within
            // whatever transaction state that manager holds.
            mConnectionManager.bindTransaction(myComm);
            try
            {
                myValue = myComm.ExecuteScalar();
                // SQL SUM over no matching rows yields NULL, which OLE DB returns as DBNull. This
                // returns a boxed Int32 0 in that case, so callers never receive DBNull.
                if (Convert.IsDBNull(myValue) || myValue == null)
                {
                    return 0;
                }
                return myValue;
            }
            catch (OleDbException ex)
            {
                info = "返回记录数时出现错误：" + ex.Message;
                throw new DBProxyException(info, ex);
            }
        }
        /// <summary>
        /// 取表中所有记录的fieldName的最大值
        /// </summary>
        /// <param name="tableName">表名称</param>
        /// <param name="fieldName"></param>
        /// <returns></returns>
        public Int32 getFieldMax(String tableName, String fieldName)
        {
            // Null from rejected names and DBNull from no matching rows both give 0.
            // Convert.ToInt32 rounds non-integral maxima, so 41.6 becomes 42.
            Object myValue = getFieldMaxB(tableName, fieldName);
            try
            {
                if (Convert.IsDBNull(myValue) || myValue == null)
                {
                    return 0;
                }
                return Convert.ToInt32(myValue);
            }
            catch (InvalidCastException ex)
            {
                info = ex.Message;
                throw new DBProxyException(info, ex);

            }
        }
       
        /// <summary>
        /// 取表中所有记录的fieldName的最大值
        /// </summary>
        /// <param name="tableName">表名称</param>
        /// <param name="fieldName"></param>
        /// <returns></returns>
        public Object getFieldMaxB(String tableName, String fieldName)
        {
            // Same name check as getFieldSumB: a rejected name sets info and returns null.
            if (str2Sql(tableName) != tableName || str2Sql(fieldName) != fieldName)
            {
                info = "传入的参数含有有害字符，执行不能继续";
                return null;
            }
            connectionBegin();
            OleDbCommand myComm;
            Object myValue;
            OleDbAgent myOde = new OleDbAgent();
            myOde.addSelect("max(" + fieldName + ") as maxValue");
            myOde.conditions = conditions;
            myOde.objectName = tableName;
            myComm = new OleDbCommand(myOde.createSelect(), connection as OleDbConnection);
            myComm.CommandType = CommandType.Text;
            mConnectionManager.bindTransaction(myComm);
            try
            {
                // Unlike getFieldSumB, the raw scalar is returned, so an empty table or no
                // matching rows yields DBNull rather than 0.
                myValue = myComm.ExecuteScalar();
                return myValue;
            }
            catch (OleDbException ex)
            {
                info = "返回记录数时出现错误：" + ex.Message;
                throw new DBProxyException(info, ex);
            }
        }
       
        /// <summary>
        /// 获得唯一流水号，确保一致性
        /// </summary>
        /// <param name="tableName"></param>
        /// <param name="fieldName"></param>
        /// <param name="prefix">前缀</param>
        /// <returns></returns>
        public Object getMaxSN(String tableName, String fieldName, String prefix)
        {
            // Unlike the other aggregates, this query does not use the agent's current conditions.
            // Its only filter is the prefix condition added below.
            if (str2Sql(tableName) != tableName || str2Sql(fieldName) != fieldName)
            {
                info = "传入的参数含有有害字符，执行不能继续";
                return null;
            }
            connectionBegin();
            OleDbCommand myComm;
            Object myValue;
            OleDbAgent myOde = new OleDbAgent();
            myOde.addSelect("max(" + fieldName + ") as maxValue");
            // Matches fieldName with Like against prefix followed by "%". With prefix "AB", values
            // "AB0007" and "AB0012" match, and max returns "AB0012", the largest matching value.
            myOde.addConditionB(fieldName, prefix + "%", CompareType.Like, LogicType.none, "前缀一致");
            myOde.objectName = tableName;
            myComm = new OleDbCommand(myOde.createSelect(), connection as OleDbConnection);
            myComm.CommandType = CommandType.Text;
            mConnectionManager.bindTransaction(myComm);
            try
            {
                myValue = myComm.ExecuteScalar();
                return myValue;
            }
            catch (OleDbException ex)
            {
                info = "返回记录数时出现错误：" + ex.Message;
                throw new DBProxyException(info, ex);
            }
        }

        #endregion

        #region 主要操作方法
        /// <summary>
        /// 读取指定表中符合当前条件的记录总数
        /// </summary>
        /// <returns>符合特定条件的记录总数</returns>
        public override int getCount()
        {
            // Counts rows of objectName under the current conditions, built through a scratch
            // agent in the same way as the sum helpers.
            int affectRecord = 0;
            OleDbAgent AgentA = new OleDbAgent();
            connectionBegin();
            AgentA.addSelect("count(*) as countNum");
            AgentA.conditions = conditions;
            AgentA.objectName = objectName;
            OleDbCommand myComm = new OleDbCommand(AgentA.createSelect(), connection as OleDbConnection);
            myComm.CommandType = CommandType.Text;
            // A timeout of zero or less leaves the provider's default command timeout in place.
            if (mCommandTimeout > 0)
                myComm.CommandTimeout = mCommandTimeout;
            mConnectionManager.bindTransaction(myComm);
            try
            {
                // The (int) cast unboxes, so the scalar must be exactly an Int32. Any other boxed
                // type throws InvalidCastException, which the catch below does not handle.
                affectRecord = (int)myComm.ExecuteScalar();
            }
            catch (OleDbException oleErr)
            {
                info = "返回记录数时出现错误：" + oleErr.Message;
                throw new DBProxyException(info);
            }
            return affectRecord;

        }
        /// <summary>
        /// 读取表中分页记录。使用传入的tableName，并将格式化为OleDbDataReader
        /// </summary>
        /// <param name="tableName"></param>
        /// <returns></returns>
        public OleDbDataReader readPage(string tableName)
        {
            // Sets objectName on this agent permanently, so later calls without a table name keep
            // using this table.
            this.objectName = tableName;
            return readPage() as OleDbDataReader;
        }
        /// <summary>
        /// Returns the named column from the first row only, or null when there are no rows. The
        /// finally block closes the reader on every path, including exceptions.
        /// </summary>
        public override Object readValue(String pFieldName)
        {
            OleDbDataReader reader = null;
            try
            {
                reader = read() as OleDbDataReader;
                if (reader != null && reader.HasRows)
                {
                    reader.Read();
                    // GetOrdinal throws IndexOutOfRangeException when pFieldName is not a column
                    // of the result.
                    Object returnValue = reader.GetValue(reader.GetOrdinal(pFieldName));
                    return returnValue;
                }
                return null;
            }
            finally
            {
                closeReader(reader);
            }
        }
        /// <summary>
        /// 读取表中记录。使用传入的tableName，并将格式化为OleDbDataReader
        /// </summary>
        /// <param name="tableName"></param>
        /// <returns></returns>
        public OleDbDataReader read(string tableName)
        {
            // Like readPage, this leaves objectName set to tableName for later calls.
            this.objectName = tableName;
            return read() as OleDbDataReader;
        }

        public override IDataReader executeReader(String strReader)
        {
            CommandBehavior cb = CommandBehavior.Default;
            // connectionBegin may change cb through ref. The reader is then opened with whatever
            // behaviour it chose.
            connectionBegin(
                ref cb);
            OleDbCommand myComm;
            myComm = new OleDbCommand(strReader, connection as OleDbConnection);
            if (mCommandTimeout > 0)
                myComm.CommandTimeout = mCommandTimeout;
            myComm.CommandType = CommandType.Text;
            mConnectionManager.bindTransaction(myComm);
            try
            {
                OleDbDataReader myReader;
                myReader = myComm.ExecuteReader(cb);
                // With CommandBehavior.CloseConnection, closing the returned reader closes the
                // connection. The flag is set before connectionEnd runs in the finally block.
                if (cb == CommandBehavior.CloseConnection)
                    mCloseConnectionByReader = true;
                return myReader;
            }
            finally
            {
                connectionEnd();
            }
        }



        #region 方法

        /// <summary>
        /// 生成日期格式的字符串
        /// </summary>
        /// <param name="pSP"></param>
        /// <param name="pWhere"></param>
        protected override void createDateTimeWhere(StringBuilder pWhere, ConditionParameter pSP)
        {
            // The comparison text from pSP comes first, then the date literal built from mValue1.
            // mValue1 must convert with Convert.ToDateTime.
            pWhere.Append(pSP.getCompareString());
            pWhere.Append(getDateTimeFormatForDB(Convert.ToDateTime(pSP.mValue1)));

        }
        /// <summary>
        /// 将日期格式化为Access中的日期格式.
        /// </summary>
        /// <param name="pDateTime"></param>
        /// <returns></returns>
        protected override string getDateTimeFormatForDB(DateTime pDateTime)
        {
            // ToString("G") uses the current culture's short date and long time pattern, so the
            // text inside CDate depends on the thread culture.
            return " CDate(\"" + pDateTime.ToString("G") + "\")";
        }
        /// <summary>
        /// 语句分割符
        /// </summary>
        protected override string sqlStringBreakChar
        {
            // Separator used between SQL statements, here a semicolon.
            get { return ";"; }
        }

        public override void executeNonQuery(String strSql)
        {
            connectionBegin();
            if (strSql.Length == 0)
            {
                throw new DBProxyException("执行语句不能为空.");
            }

            OleDbCommand myComm;
            myComm = new OleDbCommand(strSql, connection as OleDbConnection);
            if (mCommandTimeout > 0)
                myComm.CommandTimeout = mCommandTimeout;
            mConnectionManager.bindTransaction(myComm);
            try
            {
                // Only a handleOK result updates affectedRecord and info and may fetch the
                // identity. Any other result leaves them unchanged and raises no error.
                HandleResult<Int32> myResult = executeSqlStringInternel(strSql, myComm);
                if(myResult.mResult== EMHandleResult.handleOK)
                {
                    affectedRecord=myResult.mValue;
                    info ="执行成功,影响语句为"+ affectedRecord + "条";
                    if (myReturnIdentity)
                    {
                        // The identity lands in myIdentityResult; the returned bool is not used.
                        GetIdentity();
                    }
                }
               
            }
            catch (Exception ex)
            {
                // Every failure, including a DBProxyException raised inside, is wrapped again with
                // the SQL text attached.
                DBProxyException myEx = new DBProxyException("executeNonQuery执行出错:" + ex.Message, ex, strSql);
                throw myEx;
            }
            finally
            {
                connectionEnd();
            }
        }
        /// <summary>
        /// Called from executeNonQuery before that method's finally runs connectionEnd. The
        /// identity query therefore runs on the same connection as the insert that preceded it.
        /// </summary>
        private bool GetIdentity()
        {
            connectionBegin();
            StringBuilder Sb = new StringBuilder();
            // @@IDENTITY is the last identity made in this connection's session, so inserts from
            // other sessions do not change it.
            Sb.Append("select ").
              Append("@@IDENTITY");
            OleDbCommand myComm = new OleDbCommand(
                Sb.ToString(),
                connection as OleDbConnection);
            myComm.CommandType = CommandType.Text;
            mConnectionManager.bindTransaction(myComm);
            try
            {
                myIdentityResult = myComm.ExecuteScalar();
                return true;
            }
            finally
            {
                connectionEnd();
            }

        }
        protected override object executeSclar(string pSql)
        {
            // An empty statement is rejected before the connection is opened.
            if (pSql.Length == 0)
            {
                throw new DBProxyException("执行语句不能为空.");
            }
            connectionBegin();

            OleDbCommand myComm;
            myComm = new OleDbCommand(pSql, connection as OleDbConnection);
            if (mCommandTimeout > 0)
                myComm.CommandTimeout = mCommandTimeout;
            mConnectionManager.bindTransaction(myComm);
            try
            {

                return myComm.ExecuteScalar();

            }
            finally
            {
                connectionEnd();

            }
        }
        protected override DataSet executeSelectDS(String strSelectSql)
        {
            connectionBegin();
            OleDbCommand myComm;
            myComm = new OleDbCommand(strSelectSql, connection as OleDbConnection);
            if (mCommandTimeout > 0)
                myComm.CommandTimeout = mCommandTimeout;
            mConnectionManager.bindTransaction(myComm);
            OleDbDataAdapter myDa;
            myDa = new OleDbDataAdapter(myComm);
            try
            {
                // Fills the agent's shared dataSet under the table name objectName. ADO.NET Fill
                // adds rows to an existing table of that name, so repeated calls accumulate rows
                // unless a primary key lets them merge.
                myDa.Fill(dataSet, objectName);
                return dataSet;
            }
            finally
            {
                connectionEnd();
            }
        }
        protected override DataTable executeSelect(string sql)
        {
            connectionBegin();
            OleDbCommand myComm;
            myComm = new OleDbCommand(sql, connection as OleDbConnection);
            if (mCommandTimeout > 0)
                myComm.CommandTimeout = mCommandTimeout;
            mConnectionManager.bindTransaction(myComm);
            OleDbDataAdapter myDa = new OleDbDataAdapter(myComm);
            // A new table named objectName is created on each call. The adapter and command are
            // disposed in the finally block.
            DataTable myDt = new DataTable(objectName);
            try
            {
                myDa.Fill(myDt);
                return myDt;
            }
            finally
            {
                myDa.Dispose();
                myComm.Dispose();
                connectionEnd();
            }
        }

        /// <summary>
        /// OLE DB errors leave their message in info and are raised as DBProxyException.
        /// </summary>
        protected override void executeSelectToDS(DataSet ds1, String sql)
        {
            connectionBegin();
            OleDbCommand myComm;
            myComm = new OleDbCommand(sql, connection as OleDbConnection);
            if (mCommandTimeout > 0)
                myComm.CommandTimeout = mCommandTimeout;
            mConnectionManager.bindTransaction(myComm);
            OleDbDataAdapter myDa = new OleDbDataAdapter(myComm);
            DataTable myDt = new DataTable(objectName);

            try
            {
                // Rows go into the caller's ds1 under the table name objectName.
                myDa.Fill(ds1, objectName);
                return;
            }
            catch (OleDbException errDb)
            {
                info = "读取记录出错:" + errDb.Message;
                throw new DBProxyException(info, errDb);
            }
            finally
            {
                myDa.Dispose();
                myComm.Dispose();
                connectionEnd();
            }
        }

        protected override String executeSelectToTable(DataTable table1, String sql)
        {
            connectionBegin();
            OleDbCommand myComm;
            myComm = new OleDbCommand(sql, connection as OleDbConnection);
            if (mCommandTimeout > 0)
                myComm.CommandTimeout = mCommandTimeout;
            mConnectionManager.bindTransaction(myComm);
            OleDbDataAdapter myDa = new OleDbDataAdapter(myComm);
            // An existing table has its rows cleared before filling. With null, a new table is
            // filled inside this method only.
            if (table1 == null)
                table1 = new DataTable(objectName);
            else
                table1.Clear();
            try
            {
                // On success affectedRecord holds the number of rows Fill added and the method
                // returns an empty string. An OleDbException is not thrown; its message is
                // returned instead.
                affectedRecord = myDa.Fill(table1);
                return string.Empty;
            }
            catch (OleDbException errDb)
            {
                info = "读取记录出错:" + errDb.Message;
                return info;
            }
            finally
            {
                myDa.Dispose();
                myComm.Dispose();
                connectionEnd();
            }
        }

        #endregion
        #endregion
    }
}
