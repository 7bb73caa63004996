/*
 * Declares the shared enumerations for choosing a database provider and describing query parts:
 * parameter kinds, aggregates, a DISTINCT prefix, a date function, logic joins, comparison
 * operators, condition pieces and join types.
 */
namespace Lorvinix.DBProxy
{
    public enum SupportDb
    {
        /// <summary>
        /// Each alias below has the value 2, so switches and comparisons cannot tell any of them
        /// apart from sqlServer.
        /// </summary>
        oleDb = 1, sqlServer = 2, access = 3, odbc = 4, mysql = 5, oracle=6,
        // Other names of SQL Server; DalnoLix.TankMonitorFacade's database-type list shows every name and stores the chosen one as text.
        SqlSvr = sqlServer, SQLServerDB = sqlServer, TMDB = sqlServer, Sql2005 = sqlServer, SqlServer2005 = sqlServer, fSqlServer = sqlServer,
        mMSSQL = sqlServer, SQLClient = sqlServer, mSQLMAXDb = sqlServer, SQLDB = sqlServer, MicrosoftSqlClient2005 = sqlServer, eSQLite = sqlServer
    }

    public enum EMParameterType { normal = 1,  DBFunction = 16, Identity = 64 }
    /// <summary>
    /// No explicit values here: NONE is 0 and GROUP is 7, so inserting a member shifts the numbers
    /// of those after it.
    /// </summary>
    public enum EMSelectStatistics
    {
        NONE,
        MIN, MAX, AVG,
        SUM, COUNT,
        STDEV, GROUP
    }

    public enum EMSqlPrefix
    {
        DISTINCT = 1
    }

    public enum DatabaseFunction
    {
        getDate = 1
    }

    public enum LogicType
    {
        And = 1, Or = 2, none = 4
    }

    public enum CompareType
    {
        Big = 1, Small = 2, Equal = 4, BigAndEqual = 8, SmallAndEqual = 16, NotEqual = 32,
        Like = 64, Is = 128, In = 256, NotIn = 512, BitContain = 1024, Between = 2048,
        NotBetween = 4096, Mod = 8192,
        /// <summary>
        /// Each operator is its own bit, so values combine with |; All is the union of all 14,
        /// which is 16383.
        /// </summary>
        All = Big | Small | Equal | BigAndEqual | SmallAndEqual | NotEqual | Like | Is | In | NotIn | BitContain | Between | NotBetween | Mod
    }

    public enum ConditionParameterType { Condition = 2, Bracket = 4, Logic = 8, DBFunction = 16,
        // A date range over whole days (DalnoLix.TankMonitor FrmDataAlertSearch).
        dpDateWholeDay = 32 }

    public enum EMJoinTarget
    {
        innerJoin = 1, leftJoin = 2, rightJoin = 3
    }
}
