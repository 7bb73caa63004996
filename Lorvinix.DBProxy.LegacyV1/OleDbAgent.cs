/*
 * Provides an OleDb agent for Access and similar sources on the generic TAgent base, adding scalar
 * helpers for sums, maxima, prefixed maxima and counts. Each query method brackets its work with
 * dbExecuteBegin and dbExecuteEnd, calling the end only when the begin reported success. Each one
 * also binds its command to any current transaction through mConnectionManager. The aggregate
 * helpers build their SQL with a second, throwaway OleDbAgent that is used only for createSelect,
 * then run that SQL on this agent's connection. Depending on the method, failures are wrapped in
 * DBProxyException, returned as failure results, or returned as message text.
 */
using System;
using System.Text;
using System.Data;
using System.Data.OleDb;
using System.Data.Common;
using Lorvinix.ShareModule;
using Lorvinix.Contracts.Share;
using Lorvinix.Contracts.DBProxy.V1;
using Lorvinix.DBProxy;

namespace Lorvinix.DBProxy
{
    /// <summary>
    /// OleDbAgent is a database proxy for Access, Excel and other data sources directly supported by the OleDb connection, encapsulating the common database operation interface
    /// </summary>
    public class OleDbAgent : TAgent<OleDbCommand, OleDbConnection, OleDbDataAdapter, OleDbTransaction, OleDbDataReader, OleDbException>
    {
        #region New constructor 

        public OleDbAgent()
            : base(Lorvinix.Contracts.DBProxy.V1.SupportDb.OleDB)
        {

        }
        public OleDbAgent(OleDbConnection connection) : this()
        {

            this.createConnectionManager(Lorvinix.Contracts.DBProxy.V1.SupportDb.OleDB, connection);

        }

        public OleDbAgent(string pConnectionString) : this()
        {
            this.createConnectionManager(Lorvinix.Contracts.DBProxy.V1.SupportDb.OleDB, pConnectionString);

        }
        #endregion
        #region Public method
        /// <summary>
        /// Close the Reader and connection
        /// </summary>
        /// <param name="reader">The Reader where the connection needs to be closed</param>
        public override void Dispose(IDataReader reader)
        {
            closeReader(reader);
            Dispose();
        }



        protected override OleDbCommand getCommand(string pSql, System.Data.Common.DbConnection pConnection)
        {
            // The command is built on the agent's own connection field; a connection that is not
            // an OleDbConnection becomes null through the as cast.
            return new OleDbCommand(pSql, this.connection as OleDbConnection);
        }
        #endregion
        #region The method of obtaining a field for some databases that do not support sql
        /// <summary>
        /// Get the sum of the values of a field (double)
        /// </summary>
        /// <param name="tableName">Table name</param>
        /// <param name="fieldName">Field name</param>
        /// <returns>The sum of the values of the fields</returns>
        public double getFieldSum(string tableName, string fieldName)
        {
            double iCount = 0;
            object ival = this.getFieldSumB(tableName, fieldName);
            // Both a null from getFieldSumB and a database NULL give 0. A null also signals a
            // rejected name, so a rejected table or field name is not raised here, and info then
            // holds the reason.
            if (ival == null || Convert.IsDBNull(ival)) return (0);
            try
            {
                // A value that cannot be cast to double is reported as a DBProxyException carrying
                // the cast error. Other conversion errors, such as FormatException for non-numeric
                // text, are not caught.
                iCount = Convert.ToDouble(ival);

            }
            catch (InvalidCastException e)
            {
                info = e.Message;
                throw new DBProxyException(info, e);
            }
            return iCount;
        }
        /// <summary>
        /// Get the sum of the values of a field (decimal)
        /// </summary>
        /// <param name="tableName">Table name</param>
        /// <param name="fieldName">Field name</param>
        /// <returns>The sum of the values of the fields</returns>
        public decimal getFieldSumC(string tableName, string fieldName)
        {
            decimal iCount;
            iCount = 0;
            object ival = this.getFieldSumB(tableName, fieldName);
            if (ival == null || Convert.IsDBNull(ival)) return (0);
            try
            {
                // Follows the same null and error rules as getFieldSum, but converts the sum to
                // decimal instead of double.
                iCount = Convert.ToDecimal(ival);

            }
            catch (InvalidCastException e)
            {
                info = e.Message;
                throw new DBProxyException(info, e);
            }
            return iCount;
        }
        /// <summary>
        /// Get the sum of the values of a field
        /// </summary>
        /// <param name="tableName">Table name</param>
        /// <param name="fieldName">Field name</param>
        /// <returns>The sum of the values of the fields</returns>
        public object getFieldSumB(string tableName, string fieldName)
        {
            // A name is refused when str2Sql would change it. The method then returns null with
            // the reason in info instead of throwing.
            if (this.str2Sql(tableName) != tableName || this.str2Sql(fieldName) != fieldName)
            {
                info = "The argument passed in contains harmful characters and execution cannot continue";
                return (null);
            }
            object result;
            // This begin result decides below whether dbExecuteEnd runs, so each end is paired
            // with this call's own begin.
            SuccessFailResult<int> sfrOpenOrNOt = this.dbExecuteBegin();
            // This second agent only builds the SELECT text: it shares this agent's conditions,
            // takes the table name and is never opened. The command itself runs on this agent's
            // connection.
            OleDbAgent OleDbAgent1 = new OleDbAgent();
            // With fieldName Amount, the select list is sum(Amount) as sumValue.
            OleDbAgent1.addSelect("sum(" + fieldName + ") as sumValue");
            OleDbAgent1.conditions = this.conditions;
            OleDbAgent1.objectName = tableName;
            OleDbCommand command = new OleDbCommand(OleDbAgent1.createSelect(), this.connection as OleDbConnection);
            command.CommandType = CommandType.Text;
            // In ADO.NET, a command on a connection with an open transaction must carry that
            // transaction; bindTransactionIfExist attaches it when there is one.
            this.mConnectionManager.bindTransactionIfExist(command);

            try
            {
                result = command.ExecuteScalar();
                // When no rows match, the sum is a database NULL, which is returned as a boxed 0.
                if (Convert.IsDBNull(result) || result == null)
                {

                    return 0;
                }
                else
                {
                    return result;
                }
            }
            catch (OleDbException e)
            {
                info = "An error occurred while returning the number of records：" + e.Message;
                throw new DBProxyException(info, e);
            }
            finally
            {
                // Because this runs in finally, the matching end also happens when the query
                // throws.
                if (sfrOpenOrNOt.mResult == EMSuccessFail.success) this.dbExecuteEnd(false);
            }
        }
        /// <summary>
        /// Returns the maximum value of the field
        /// </summary>
        /// <param name="tableName">Table name</param>
        /// <param name="fieldName">Field name</param>
        /// <returns>The maximum value of the field</returns>
        public int getFieldMax(string tableName, string fieldName)
        {
            object myObj = this.getFieldMaxB(tableName, fieldName);

            try
            {
                // A rejected name (null from getFieldMaxB) and a NULL maximum both give 0.
                if (Convert.IsDBNull(myObj) || myObj == null)
                {

                    return 0;
                }
                else
                {
                    // Convert.ToInt32 rounds a fractional maximum. It raises OverflowException for
                    // values outside the int range and FormatException for non-numeric text;
                    // neither exception is caught here.
                    return Convert.ToInt32(myObj);
                }
            }
            catch (InvalidCastException e)
            {
                info = e.Message;
                throw new DBProxyException(info, e);
            }

        }
        /// <summary>
        /// Returns the maximum value of the field
        /// </summary>
        /// <param name="tableName">Table name</param>
        /// <param name="fieldName">Field name</param>
        /// <returns>The maximum value of the field</returns>
        public object getFieldMaxB(string tableName, string fieldName)
        {
            // Uses the same name check as getFieldSumB.
            if (this.str2Sql(tableName) != tableName || this.str2Sql(fieldName) != fieldName)
            {
                info = "The argument passed in contains harmful characters and execution cannot continue";
                return (null);
            }
            object result;
            SuccessFailResult<int> sfrOpenOrNOt = this.dbExecuteBegin();
            OleDbAgent OleDbAgent1 = new OleDbAgent();
            OleDbAgent1.addSelect("max(" + fieldName + ") as maxValue");
            OleDbAgent1.conditions = this.conditions;
            OleDbAgent1.objectName = tableName;
            OleDbCommand command = new OleDbCommand(OleDbAgent1.createSelect(), this.connection as OleDbConnection);
            command.CommandType = CommandType.Text;
            this.mConnectionManager.bindTransactionIfExist(command);

            try
            {
                // Unlike getFieldSumB, this returns the raw scalar, so an empty match comes back
                // as DBNull rather than 0.
                result = command.ExecuteScalar() ;
            }
            catch (OleDbException e)
            {
                info = "An error occurred while returning the number of records：" + e.Message;
                throw new DBProxyException(info, e);
            }
            finally
            {
                if (sfrOpenOrNOt.mResult == EMSuccessFail.success) this.dbExecuteEnd(false);
            }
            return result;

        }
        /// <summary>
        /// Return the next serial number starting with a prefix
        /// </summary>
        /// <param name="tableName">Table name</param>
        /// <param name="fieldName">Field name</param>
        /// <param name="prefix">Prefix</param>
        /// <returns>Next serial number</returns>
        public object getMaxSN(string tableName, string fieldName, string prefix)
        {
            // Only the table and field names are checked; the prefix is passed to the condition as
            // a value.
            if (this.str2Sql(tableName) != tableName || this.str2Sql(fieldName) != fieldName)
            {
                info = "The argument passed in contains harmful characters and execution cannot continue";
                return (null);
            }
            object result;
            SuccessFailResult<int> sfrOpenOrNOt = this.dbExecuteBegin();
            OleDbAgent OleDbAgent1 = new OleDbAgent();
            // The result is the largest existing value matching the pattern prefix + "%", not a
            // new number. With prefix INV and stored values INV0041 and INV0042, it returns
            // INV0042, or DBNull when nothing matches.
            OleDbAgent1.addSelect("max(" + fieldName + ") as maxValue");
            // This builder gets only the LIKE condition, so the agent's own conditions do not
            // narrow the search.
            OleDbAgent1.addConditionB(fieldName, prefix + "%", CompareType.like, LogicType.and, "Consistent prefix");
            OleDbAgent1.objectName = tableName;
            OleDbCommand command = new OleDbCommand(OleDbAgent1.createSelect(), this.connection as OleDbConnection);
            command.CommandType = CommandType.Text;
            this.mConnectionManager.bindTransactionIfExist(command);

            try
            {
                result = command.ExecuteScalar();
            }
            catch (OleDbException e)
            {
                info = "An error occurred while returning the number of records：" + e.Message;
                throw new DBProxyException(info, e);
            }
            finally
            {
                if (sfrOpenOrNOt.mResult == EMSuccessFail.success) this.dbExecuteEnd(false);
            }
            return result;

        }
        #endregion
        #region OleDbAgent specific methods
        /// <summary>
        /// Returns the number of records
        /// </summary>
        /// <returns>The number of records</returns>
        public override int getCount()
        {
            int iCount = 0;
            OleDbAgent OleDbAgent1 = new OleDbAgent();
            SuccessFailResult<int> sfrOpenOrNOt = this.dbExecuteBegin();
            OleDbAgent1.addSelect("count(*) as countNum");
            // The count uses this agent's current conditions and object name, so it counts what a
            // select with the same settings would return.
            OleDbAgent1.conditions = this.conditions;
            OleDbAgent1.objectName = this.objectName;
            OleDbCommand command = new OleDbCommand(OleDbAgent1.createSelect(), this.connection as OleDbConnection);
            command.CommandType = CommandType.Text;
            // A timeout is set only when mCommandTimeout is positive; otherwise the provider
            // default stays.
            if (this.mCommandTimeout > 0) command.CommandTimeout = this.mCommandTimeout;
            this.mConnectionManager.bindTransactionIfExist(command);
            try
            {
                // The scalar is unboxed straight to int, so it must come back as a boxed Int32.
                iCount = (int)command.ExecuteScalar();
            }
            catch (OleDbException e)
            {
                info = "An error occurred while returning the number of records：" + e.Message;
                // The OleDb exception is not passed on here; only its message survives, in info
                // and in the new exception.
                throw new DBProxyException(info);
            }
            finally
            {
                if (sfrOpenOrNOt.mResult == EMSuccessFail.success) this.dbExecuteEnd(false);
            }
            return iCount;
        }
        /// <summary>
        /// Read the database and return the traverser
        /// </summary>
        /// <param name="tableName">Table name</param>
        /// <returns>IDataReader</returns>
        public OleDbDataReader readPage(string tableName)
        {
            // Setting objectName first means later calls on this agent also use this table.
            this.objectName = tableName;
            return this.readPage() as OleDbDataReader;
        }
        /// <summary>
        /// Read the database and return the traverser
        /// </summary>
        /// <param name="tableName">Table name</param>
        /// <returns>IDataReader</returns>
        public OleDbDataReader read(string tableName)
        {
            this.objectName = tableName;
            // A failed or empty reader result throws instead of returning null. A reader of
            // another type becomes null through the as cast.
            return this.getReader().throwIfFalseOrNothing().mValue as OleDbDataReader;
        }
        protected override string sqlStringBreakChar
        {
            get
            {
                // This agent reports a semicolon as its separator, where the MySQL agent uses a
                // line break.
                return ";";
            }
        }

        protected override string getDateTimeFormatForDB(DateTime pDateTime)
        {
            // Dates become a CDate(...) call around the value's general "G" text in the current
            // culture.
            return " CDate(\"" + pDateTime.ToString("G") + "\")";
        }
        #endregion
        #region Rewrite the method corresponding to DBAgent
        /// <summary>
        /// Get the primary key value of the newly inserted record in the database. Need to insert in the same database connection, cannot be properly obtained in a new connection
        /// </summary>
        /// <returns>The primary key value of the newly inserted record</returns>
        protected override SuccessFailResult<Object> getIdentityValue()
        {
            SuccessFailResult<int> sfrOpenOrNOt = this.dbExecuteBegin();
            StringBuilder stbSelectIdentity = new StringBuilder();
            // @@IDENTITY is the last identity made in this connection's session, so inserts from
            // other sessions do not change it.
            stbSelectIdentity.Append("select ").Append("@@IDENTITY");
            OleDbCommand command = new OleDbCommand(stbSelectIdentity.ToString(), this.connection as OleDbConnection);
            command.CommandType = CommandType.Text;
            this.mConnectionManager.bindTransactionIfExist(command);
            try
            {
                // The value is kept in myIdentityResult as well as returned. Errors become a
                // failure result rather than an exception.
                myIdentityResult = command.ExecuteScalar();
                return (SuccessFailResult<object>.createSuccess(this.myIdentityResult));
            }
            catch (Exception ex)
            {
                return (SuccessFailResult<object>.createExceptionFail(ex));
            }
            finally
            {
                if (sfrOpenOrNOt.isTrue()) this.dbExecuteEnd(false);
            }
        }
        protected override object executeSclar(string pSql)
        {
            // An empty statement is refused before any connection work. A null one fails on the
            // Length read with a NullReferenceException.
            if (pSql.Length == 0)
            {
                throw new DBProxyException("Execution statements cannot be empty.");
            }
            SuccessFailResult<int> sfrOpenOrNOt = this.dbExecuteBegin();
            OleDbCommand command = new OleDbCommand(pSql, this.connection as OleDbConnection);
            if (this.mCommandTimeout > 0) command.CommandTimeout = this.mCommandTimeout;
            this.mConnectionManager.bindTransactionIfExist(command);
            // Errors are not caught here, so provider exceptions reach the caller unwrapped, after
            // the end in finally has run.
            try
            {
                return command.ExecuteScalar();
            }
            finally
            {
                if (sfrOpenOrNOt.mResult == EMSuccessFail.success) this.dbExecuteEnd(false);
            }
        }
        protected override DataSet executeSelectDS(string strSelectSql)
        {
            SuccessFailResult<int> sfrOpenOrNOt = this.dbExecuteBegin();
            OleDbCommand command = new OleDbCommand(strSelectSql, this.connection as OleDbConnection);
            if (this.mCommandTimeout > 0) command.CommandTimeout = this.mCommandTimeout;
            this.mConnectionManager.bindTransactionIfExist(command);
            OleDbDataAdapter myDataAdapter = new OleDbDataAdapter(command);
            try
            {
                // Rows go into the agent's shared dataSet under a table named objectName, added to
                // any table of that name already there, and the same DataSet instance is returned.
                myDataAdapter.Fill(this.dataSet, this.objectName);
                return this.dataSet;
            }
            finally
            {
                if (sfrOpenOrNOt.mResult == EMSuccessFail.success) this.dbExecuteEnd(false);
            }
        }
        protected override DataTable executeSelect(string sql)
        {
            SuccessFailResult<int> sfrOpenOrNOt = this.dbExecuteBegin();
            OleDbCommand command = new OleDbCommand(sql, this.connection as OleDbConnection);
            if (this.mCommandTimeout > 0) command.CommandTimeout = this.mCommandTimeout;
            this.mConnectionManager.bindTransactionIfExist(command);
            OleDbDataAdapter myDataAdapter = new OleDbDataAdapter(command);
            // Each call gets a new table named after objectName, so earlier results are not mixed
            // in.
            DataTable dataTable = new DataTable(this.objectName);
            try
            {
                myDataAdapter.Fill(dataTable);
                return dataTable;
            }
            finally
            {
                // The adapter and command are disposed before the matching end, whether Fill
                // succeeded or threw.
                myDataAdapter.Dispose();
                command.Dispose();
                if (sfrOpenOrNOt.mResult == EMSuccessFail.success) this.dbExecuteEnd(false);
            }
        }


        protected override void executeSelectToDS(DataSet ds1, string sql)
        {
            SuccessFailResult<int> sfrOpenOrNOt = this.dbExecuteBegin();
            OleDbCommand command = new OleDbCommand(sql, this.connection as OleDbConnection);
            if (this.mCommandTimeout > 0) command.CommandTimeout = this.mCommandTimeout;
            this.mConnectionManager.bindTransactionIfExist(command);
            OleDbDataAdapter myDataAdapter = new OleDbDataAdapter(command);
            DataTable dataTable = new DataTable(this.objectName);
            try
            {
                // Fill adds a table named objectName to the caller's DataSet, or appends rows to
                // that table if it is already present.
                myDataAdapter.Fill(ds1, this.objectName);
            }
            catch (OleDbException e)
            {
                // An OleDb failure is recorded in info and raised as DBProxyException.
                this.info = "Error reading record:" + e.Message;
                throw new DBProxyException(this.info, e);
            }
            finally
            {
                myDataAdapter.Dispose();
                command.Dispose();
                if (sfrOpenOrNOt.mResult == EMSuccessFail.success) this.dbExecuteEnd(false);
            }
        }
        protected override string executeSelectToTable(DataTable table1, string sql)
        {
            SuccessFailResult<int> sfrOpenOrNOt = this.dbExecuteBegin();
            OleDbCommand command = new OleDbCommand(sql, this.connection as OleDbConnection);
            if (this.mCommandTimeout > 0) command.CommandTimeout = this.mCommandTimeout;
            this.mConnectionManager.bindTransactionIfExist(command);
            OleDbDataAdapter myDataAdapter = new OleDbDataAdapter(command);
            if (table1 == null)
                table1 = new DataTable(this.objectName);
            else
            {
                // An existing table is emptied first, so it holds only this query's rows.
                table1.Clear();
            }
            try
            {
                // On success, Fill's row count is stored in affectedRecord (for example, 5 for
                // five rows) and an empty string is returned.
                this.affectedRecord = myDataAdapter.Fill(table1);
                return string.Empty;

            }
            catch (OleDbException e)
            {
                // An OleDb error is not thrown. Its prefixed message is stored in info and
                // returned, so callers check for a non-empty result.
                this.info = "Error reading record:" + e.Message;
                return this.info;
            }
            finally
            {
                myDataAdapter.Dispose();
                command.Dispose();
                if (sfrOpenOrNOt.mResult == EMSuccessFail.success) this.dbExecuteEnd(false);
            }
        }
        #endregion
    }

}
