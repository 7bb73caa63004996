/*
 * Turns a SupportDb value into a concrete DBAgent, and defines the MySQL agent. getDBAgent picks
 * an agent class for the requested source and, for the non-MySQL sources, writes the requested
 * value into mDBType. MySqlDbAgent builds on the generic TAgent base with the MySQL client types.
 * Its constructors first run the parameterless one, which passes SupportDb.MySQL to the base, and
 * then attach a connection manager built from a connection or a connection string. It also
 * assembles paged SELECT text and supplies its own statement separator and date literal form.
 */
using System;
using System.Text;
using System.Data;
using System.Data.Odbc;
using System.Data.OleDb;
using System.Data.SqlClient;
using Lorvinix.ShareModule;
using Lorvinix.Contracts.Share;
using Lorvinix.Contracts.DBProxy.V1;
using MySql.Data.MySqlClient;

namespace Lorvinix.DBProxy
{
    /// <summary>
    /// DBAgentFactory is a database proxy factory, which is used to generate database proxies of different sources.
    /// </summary>
    public class DBAgentFactory
    {
        /// <summary>
        /// The private constructor stops instances from being created, so getDBAgent is always
        /// called statically.
        /// </summary>
        private DBAgentFactory() { }
        /// <summary>
        /// Generate database proxies for different sources
        /// </summary>
        /// <param name="e1">The proxy type of the generated database</param>
        /// <returns></returns>
        public static DBAgent getDBAgent(SupportDb e1)
        {
            DBAgent dBProxy;
            switch (e1)
            {
                case SupportDb.OleDB:
                // OleDB and Acc share the OleDbAgent class. Because mDBType is overwritten below,
                // getDBAgent(SupportDb.Acc) yields an OleDbAgent whose mDBType is Acc, even though
                // its constructor passed OleDB to the base.
                case SupportDb.Acc:
                    dBProxy = new OleDbAgent();
                    break;
                case SupportDb.SQLServer:
                    dBProxy = new SqlAgent();
                    break;
                case SupportDb.ODBCJT:
                    dBProxy=new ODBCAgent ();
                break ;
                case SupportDb.MySQL:
                    dBProxy = new MySqlDbAgent();
                    // This branch returns at once, so the mDBType assignment below is not reached
                    // for MySQL.
                    return dBProxy;
                default:
                    throw (new DBProxyException("Specify the database proxy class to be generated."));
            }
            if (dBProxy != null)
            {
                dBProxy.mDBType = e1;
            }
            return dBProxy;
        }
    }

 
    public class MySqlDbAgent : TAgent<MySqlCommand, MySqlConnection, MySqlDataAdapter, MySqlTransaction, MySqlDataReader, MySqlException>
    {
        #region New constructor 

        public MySqlDbAgent():base(SupportDb.MySQL)
        { 
            
        }
        public MySqlDbAgent(MySqlConnection connection)
            : this()
        {
            
            this.createConnectionManager(SupportDb.MySQL, connection);

        }

        public MySqlDbAgent(string pConnectionString)
            : this()
        {
            this.createConnectionManager(SupportDb.MySQL, pConnectionString);

        }
        #endregion
        public override void Dispose(IDataReader reader)
        {
            this.closeReader(reader);
            this.Dispose();
        }


        public override SuccessFailResult<string> createSelectWR()
        {
            try
            {
                StringBuilder pSelect = new StringBuilder("SELECT");

                // A select prefix is used by one statement only: it is cleared after being
                // appended, so a later call that does not set it again gets none.
                if (!string.IsNullOrEmpty(this._selectPrefix))
                {
                    pSelect.Append(" ").Append(this._selectPrefix).Append(" ");
                    this._selectPrefix = string.Empty;
                }

                if (this.mySelectDict == null || this.mySelectDict.Count == 0)
                {
                    pSelect.Append(" * ");
                    pSelect.Append(" ").Append(" FROM ").Append(this.createFrom());
                }
                else
                {
                    var pSelectField = this.createSelectField();
                    pSelect.Append(pSelectField).Append(" FROM ").Append(this.createFrom());
                }

                // throwIfFalse turns a failure in any clause builder into an exception, which the
                // catch below converts into a failed result instead of letting it escape.
                this.createWhereSQL(true)
                   .throwIfFalse()
                        .trueNext(x => pSelect.Append(x.mValue));

                this.createGroupWR()
                  .throwIfFalse()
                       .trueNext(x => pSelect.Append(" ").Append(x.mValue).Append(" "));

                this.createOrderWR()
                   .throwIfFalse()
                        .trueNext(x => pSelect.Append(" ").Append(x.mValue).Append(" "));

                // The offset is page index times page size, so _PageIndex 2 with _PageSize 20
                // gives LIMIT 40,20, skipping 40 rows and returning up to 20.
                if (pageSize > 0)
                {
                    pSelect.Append(string.Format(" LIMIT {0},{1} ", _PageIndex * _PageSize, _PageSize));
                }

                pSelect.Append(";");
                return SuccessFailResult<string>.createSuccess(pSelect.ToString());
            }
            catch (Exception ex)
            {
                return SuccessFailResult<string>.createResultByException(ex);
            }
        }

        protected override MySqlCommand getCommand(string pSql, System.Data.Common.DbConnection pConnection)
        {
            // The command is built on the agent's own connection field; a connection that is not a
            // MySqlConnection becomes null through the as cast.
            return new MySqlCommand(pSql, connection as MySqlConnection);
        }
        protected override string sqlStringBreakChar
        {
            get
            {
                return "\r\n";
            }
        }

        protected override string getDateTimeFormatForDB(DateTime pDateTime)
        {
            // Dates become a CDate(...) call around the value formatted with the general "G"
            // pattern of the current culture.
            return " CDate(\"" + pDateTime.ToString("G") + "\")";
        }



    }
}
