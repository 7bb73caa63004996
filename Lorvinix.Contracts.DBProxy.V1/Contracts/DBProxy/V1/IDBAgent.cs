/*
 * Declares a SQL builder-and-executor contract. Its add methods pair with matching clear methods
 * for select fields, conditions, brackets, logic, parameters, orders, groups, key fields and raw
 * SQL strings. Create methods return SQL text, and execution methods cover select, insert, update,
 * delete, paging, counting, readers and batches. Connections and transactions enter through the
 * createConnectionManager and requestConnectionManager overloads and surface as
 * mConnectionManager, dbTran and mDBTranProxy. Return shapes vary: bare values, bool, void,
 * ISuccessFailResult, IYesNoResult and Task-wrapped results, so callers must check each overload's
 * type rather than assume one convention.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Data.Common;
using System.Threading;
using System.Threading.Tasks;
using Lorvinix.Contracts.Share;

namespace Lorvinix.Contracts.DBProxy.V1
{
    /// <summary>
    /// This interface does not extend IDisposable even though it declares Dispose. A variable typed
    /// IDBAgent is therefore released by calling Dispose directly, since a using statement on it
    /// will not compile.
    /// </summary>
    public interface IDBAgent
    {
        /// <summary>
        /// The indexer is keyed by string and typed object, so callers cast the values they read
        /// back; the setter lets them store values too.
        /// </summary>
        object this[string pKey] { get; set; }

        DbConnection connection { get; }


        string connectionString { get; }

        int currentPageSize { get; }

        DataSet dataSet { get; set; }

        /// <summary>
        /// DBACCount
        /// </summary>
        DbTransaction dbTran { get; }

        int mCommandTimeout { get; set; }

        /// <summary>
        /// This is the only member here typed IConnectionManager. The createConnectionManager
        /// overloads return just an ISuccessFailResult, so the manager itself is reached through
        /// this property.
        /// </summary>
        IConnectionManager mConnectionManager { get; }

        /// <summary>
        /// nHibernate分支使用的自定义DBTransaction
        /// </summary>
        ITransactionProxy mDBTranProxy { get; }

        /// <summary>
        /// Typed int, while createConnectionManager takes a SupportDb, so a SupportDb converts here
        /// by cast; for example, (int)SupportDb.mysql is 5.
        /// </summary>
        int mDBType { get; set; }

        /// <summary>
        /// 数据库操作表名HA
        /// </summary>
        string mObjectAlias { get; set; }

        string mSecondObjectAlias { get; set; }

        int mTopAmount { get; set; }

        string objectName { get; set; }

        bool pageBof { get; }

        int pageCount { get; }

        bool pageEof { get; }

        int pageNow { get; set; }

        int pageSize { get; set; }

        int recordCount { get; }

        string secondObjectName { get; set; }

        /// <summary>
        /// A non-generic ArrayList with only a getter. Entries come back as object and need a cast,
        /// and callers can still change the list's contents, since only the property reference is
        /// fixed.
        /// </summary>
        ArrayList sqlList { get; }

        /// <summary>
        /// The addBetweenConditionV1 and addConditionV1 overloads report through ISuccessFailResult
        /// and take the joining logic as a string pLogicFlag. The B2 and between2/3 forms take a
        /// LogicType instead. Each shorter overload drops pLogicFlag, pMessage or pDBFunction.
        /// </summary>
        ISuccessFailResult addBetweenConditionV1(string pName, object pBeginValue, object pEndValue);

        ISuccessFailResult addBetweenConditionV1(string pName, object pBeginValue, object pEndValue, string pLogicFlag);

        ISuccessFailResult addBetweenConditionV1(string pName, object pBeginValue, object pEndValue, string pLogicFlag, bool pDBFunction);

        ISuccessFailResult addBetweenConditionV1(string pName, object pBeginValue, object pEndValue, string pLogicFlag, string pMessage);

        ISuccessFailResult addBetweenConditionV1(string pName, object pBeginValue, object pEndValue, string pLogicFlag, string pMessage, bool pDBFunction);

        ISuccessFailResult addConditionV1(string pFieldName, CompareType pCompareType, object pValue);

        ISuccessFailResult addConditionV1(string pFieldName, CompareType pCompareType, object pValue, string pLogicFlag);

        ISuccessFailResult addConditionV1(string pName, CompareType pCompareType, object pValue, string pLogicFlag, string pMessage);

        /// <summary>
        /// These between overloads return nothing and take a ConditionParameterType, whose values
        /// Condition, Bracket, Logic and DBFunction are 2, 4, 8 and 16.
        /// </summary>
        void addBetweenCondition2(string pName, object pbeginValue, object pEndValue, ConditionParameterType pConditionType);

        void addBetweenCondition2(string pName, object pbeginValue, object pEndValue, LogicType pLogic, ConditionParameterType pConditionType);

        /// <summary>
        /// With the defaults, addBetweenCondition3(name, a, b) equals passing LogicType.And and
        /// pDBFunction false. Calls through IDBAgent take these defaults from this declaration, not
        /// from the implementing class.
        /// </summary>
        void addBetweenCondition3(string pName, object pbeginValue, object pEndValue, LogicType pLogic = LogicType.And, bool pDBFunction = false);

        /// <summary>
        /// 添加匹配条件
        /// </summary>
        /// <param name="fieldName">字段名</param>
        /// <param name="compareType">匹配条件</param>
        /// <param name="objValue">值</param>
        /// <returns></returns>
        bool addCondition2(string fieldName, CompareType compareType, object objValue);

        /// <summary>
        /// 添加匹配条件
        /// </summary>
        /// <param name="fieldName">字段名</param>
        /// <param name="compareType">匹配条件</param>
        /// <param name="objValue">值</param>
        /// <param name="strMsg">提示信息</param>
        /// <returns></returns>
        bool addCondition2(string fieldName, CompareType compareType, object objValue, string strMsg);

        /// <summary>
        /// Unlike addCondition2, these take an explicit LogicType, whose values are And 1, Or 2 and
        /// none 4.
        /// </summary>
        bool addConditionB2(string fieldName, CompareType compareType, object objValue, LogicType logicType);

        bool addConditionB2(string fieldName, CompareType compareType, object objValue, LogicType logicType, string strMsg);

        /// <summary>
        /// 新增一个条件字段
        /// </summary>
        /// <param name="strName">列名称</param>
        /// <param name="compare">Operation</param>
        /// <param name="objValue">Value</param>
        /// <returns>成功建立</returns>
        bool addDBCondition2(string strName, CompareType compare, object objValue, string strMsg);

        /// <summary>
        /// addGroup returns bool, while addOrder and the addSelect family return nothing.
        /// </summary>
        bool addGroup(string field);

        void addKeyField(string fieldName, bool pAutoIdentity);

        void addKeySelect(string fieldName);

        void addLogic(LogicType logicType);

        /// <summary>
        /// 增加MOD的查询条件，例如mod(id,2)=0
        /// </summary>
        /// <param name="pName"></param>
        /// <param name="pModValue"></param>
        /// <param name="pRemainderValue"></param>
        void addModCondition(string pName, int pModValue, int pRemainderValue, LogicType pLogic = LogicType.And, string pMessage = "");

        void addNotBetweenCondition2(string pName, object pbeginValue, object pEndValue, ConditionParameterType pConditionType);

        void addNotBetweenCondition2(string pName, object pbeginValue, object pEndValue, LogicType pLogic, ConditionParameterType pConditionType);

        void addNotBetweenCondition3(string pName, object pbeginValue, object pEndValue, LogicType pLogic = LogicType.And, bool pDBFunction = false);

        void addOrder(string field, bool isAsc);

        /// <summary>
        /// pIndex is a byte (0 to 255), the same type as DBOrderAttribute.mIndex, where smaller
        /// values take priority. The two-argument overload carries no index.
        /// </summary>
        void addOrder(string field, bool isAsc, byte pIndex);

        void addParameter(string strName, object objValue, int nLength, bool bNeed, string sMsg);

        void addParameter(string strName, object objValue, int nLength, bool bNeed, string sMsg, EMParameterType eType);

        void addParameterBool(string fieldName, bool objValue, string msg);

        void addParameterDateTime(string fieldName, DateTime objValue, string msg);

        /// <summary>
        /// DatabaseFunction defines only getDate (1), so eFunction is either getDate or an unnamed
        /// cast value.
        /// </summary>
        void addParameterDB(string fieldName, DatabaseFunction eFunction, string sMsg);

        void addParameterDB(string fieldName, object objValue);
        
        void addParameterDB(string fieldName, object objValue, string sMsg);

        void addParameterNumber(string fieldName, object objValue, string msg);

        void addParameterObject(string fieldName, object objValue, bool bNeed, string sMsg);

        void addParameterString(string fieldName, string objValue, int nLength, bool bNeed, string sMsg);

        void addSelect(string field);

        void addSelectAlias(string field, string alias);

        void addSelectAutoID(string fieldName);

        /// <summary>
        /// Each key in htKeyValue appears once under Dictionary rules and cannot be null, so a
        /// mapping for a database NULL cannot go in as a key.
        /// </summary>
        void addSelectCase(string field, Dictionary<object, string> htKeyValue, string alias);

        /// <summary>
        /// 增加字段的boolean
        /// </summary>
        /// <param name="field">字段名</param>
        /// <param name="trueString">true值</param>
        /// <param name="falseString">false值</param>
        /// <param name="alias">别名,为空将不使用别名</param>
        void addSelectForBool(string field, string trueString, string falseString, string alias);

        void addSelectFromTable(DataTable pTable);

        void addSelectGetName(string field, string sqlString);

        void addSelects(string fieldNames);

        void addSelects(string[] NameList);

        /// <summary>
        /// pStatistics runs from NONE (0) to GROUP (7) in EMSelectStatistics.
        /// </summary>
        void addSelectStatistics(string field, EMSelectStatistics pStatistics);

        void addSqlString(string strSql);

        void addSqlString(string pSql, bool isNew);

        void beginBracket();

        ISuccessFailResult beginTransaction();

        void clearAll();

        void clearCondition();

        void clearElement();

        void clearGroup();

        void clearKeyField();

        void clearOrder();

        void clearParameter();

        void clearSelect();

        void clearSqlString();

        ISuccessFailResult closeConnection();

        ISuccessFailResult closeReader(IDataReader reader);

        /// <summary>
        /// This defaults pCloseConnection to true, but IConnectionManager.commitMyTransactionProxy
        /// defaults it to false. C# fills an omitted optional argument from the static type's
        /// declaration, so the same call passes true through IDBAgent and false through
        /// IConnectionManager.
        /// </summary>
        ISuccessFailResult commitMyTransactionProxy(bool pCloseConnection = true);

        /// <summary>
        /// There is no default here, so every call states whether to close the connection.
        /// </summary>
        ISuccessFailResult commitTransaction(bool pCloseConnection);

        /// <summary>
        /// These overloads build from a DbConnection, a DbTransaction, a connection string or an
        /// ITransactionProxy. Each returns only an ISuccessFailResult, so the new manager is read
        /// afterwards from mConnectionManager.
        /// </summary>
        ISuccessFailResult createConnectionManager(SupportDb pDbType, DbConnection pConnection);

        ISuccessFailResult createConnectionManager(SupportDb pDbType, DbTransaction pTransaction);

        ISuccessFailResult createConnectionManager(SupportDb pDbType, string pConnectionString);

        ISuccessFailResult createConnectionManager(ITransactionProxy pTranProxy);

        string createDelete(string tableName);

        string createDeleteSecondTable();

        string createFrom();

        string createInsert(string tableName);

        string createPageSelect(string tableName);

        /// <summary>
        /// createPageSelectWR and createSelectWR wrap their SQL in
        /// ISuccessFailResult&lt;string&gt;, unlike createPageSelect and createSelect, which return
        /// the string bare.
        /// </summary>
        ISuccessFailResult<string> createPageSelectWR(string tableName);

        string createSelect();

        string createSelect(string tableName);

        string createSelectForCondition();

        ISuccessFailResult<string> createSelectWR();

        string createTruncateTable(string pTableName);

        /// <summary>
        /// Unlike createDelete and createInsert, this wraps its SQL in
        /// ISuccessFailResult&lt;string&gt;; pSecondObject defaults to false.
        /// </summary>
        ISuccessFailResult<string> createUpdate(bool pSecondObject = false);

        /// <summary>
        /// The synchronous delete forms return nothing, while each deleteAsync returns a Task of
        /// ISuccessFailResult.
        /// </summary>
        void delete();

        void delete(string tableName);

        Task<ISuccessFailResult> deleteAsync();

        Task<ISuccessFailResult> deleteAsync(string tableName);

        void deleteSecond();

        Task<ISuccessFailResult> deleteSecondAsync();

        void Dispose();

        void Dispose(IDataReader reader);

        ISuccessFailResult dropTable(string pTableName);

        Task<ISuccessFailResult> dropTableAsync(string pTableName);

        void endBracket();

        ISuccessFailResult executeMySqlList(bool pClearSqlString = false, bool disableTran = false);

        /// <summary>
        /// Only the async batch form takes a timeout, which defaults to 30 seconds; both forms
        /// default pClearSqlString and disableTran to false.
        /// </summary>
        Task<ISuccessFailResult> executeMySqlListAsync(bool pClearSqlString = false, bool disableTran = false,int pTimeoutSecond=30);

        ISuccessFailResult executeNonQuery(string strSql, bool pReturnIdentity = false);

        /// <summary>
        /// This overload and the next differ only in the type of their third optional parameter. A
        /// call that omits it fits both equally, so callers pick one by passing a CancellationToken
        /// or an int timeout.
        /// </summary>
        Task<ISuccessFailResult> executeNonQueryAsync(string strSql, bool pReturnIdentity = false, CancellationToken pCancellationToken=default);

        Task<ISuccessFailResult> executeNonQueryAsync(string strSql, bool pReturnIdentity = false, int pTimeoutSecond = 30);

        /// <summary>
        /// The DbDataReader returned here implements IDataReader, so it can be handed to
        /// closeReader or Dispose(IDataReader).
        /// </summary>
        DbDataReader executeReader(string strReader);

        Task<ISuccessFailResult<DbDataReader>> executeReaderAsync(string strReader, CancellationToken pCancellationToken = default);

        ISuccessFailResult<DbDataReader> executeReaderWR(string strReader);

        void executeSqlString(int index, bool pClearSqlString = false);

        string filterConditionSQL(string strSql);

        string filterParameterSQL(string strSql);

        bool flipFirstPage();

        bool flipLastPage();

        bool flipNextPage();

        bool flipPreviousPage();

        /// <summary>
        /// getCount returns a bare int, while getCountWR wraps the same kind of count in
        /// ISuccessFailResult&lt;int&gt;.
        /// </summary>
        int getCount();

        int getCount(string tableName);

        ISuccessFailResult<int> getCountWR();

        ISuccessFailResult<string> getIdentityField();

        ISuccessFailResult<object> getIdentity();

        Task<ISuccessFailResult<object>> getIdentityAsync();

        string getObjectNameForUse();

        string getSecondObjectNameForUse();

        int getSelectIndex(string pName);

        string getSqlString();

        bool hasSelectField(string fieldName);

        /// <summary>
        /// Returns IYesNoResult&lt;string&gt;, whereas getIdentityField returns
        /// ISuccessFailResult&lt;string&gt; for the same field name type.
        /// </summary>
        IYesNoResult<string> haveAndGetIdenityField();

        /// <summary>
        /// A bare insert() call binds to this overload with pReturnIdentity false, not to the
        /// string overload.
        /// </summary>
        void insert(bool pReturnIdentity = false);

        void insert(string pTableName);

        Task<ISuccessFailResult> insertAsync(bool pReturnIdentity = false);

        Task<ISuccessFailResult> insertAsync(string pTableName);

        ISuccessFailResult openConnection();

        DbDataReader getReader(string tableName);

        Task<ISuccessFailResult<DbDataReader>> readAsync(string tableName);

        DbDataReader readPage(string tableName);

        Task<ISuccessFailResult<DbDataReader>> readPageAsync(string tableName);

        object readValue(string pFieldName);

        object readValue(string pFieldName, object pDefaultValue);

        ISuccessFailResult requestConnectionManager(SupportDb pDbType, IConnectionManager pConnectionManager);

        /// <summary>
        /// This returns nothing and defaults to false, while commitMyTransactionProxy above returns
        /// a result and defaults to true.
        /// </summary>
        void rollbackMyTransactionProxy(bool pCloseConnection = false);

        /// <summary>
        /// Like commitTransaction, this has no default for pCloseConnection, but it returns void
        /// instead of a result.
        /// </summary>
        void rollbackTransaction(bool pCloseConnection);

        DataTable select();

        DataTable select(string tableName);

        void selectAndInsertTo(string pTableName);

        DataSet selectDS(string tableName);

        bool selectOne();

        bool selectOne(string tableName);

        DataTable selectPage(string tableName);

        DataSet selectPageDS(string tableName);

        string selectPageToTable(DataTable table1, string tableName);

        void selectToDSB(DataSet ds1, string tableName);

        string selectToTable(DataTable table1);

        string selectToTable(DataTable table1, string tableName);

        /// <summary>
        /// pJoinTarget defaults to innerJoin (1) and uses the same EMJoinTarget as
        /// DBTableAttribute.mJoinTarget.
        /// </summary>
        void setJoin(bool pJoin, string pSecondObjectName, EMJoinTarget pJoinTarget = EMJoinTarget.innerJoin);

        /// <summary>
        /// EMSqlPrefix defines only DISTINCT (1), and the string overload takes any other prefix
        /// text.
        /// </summary>
        void setSelectPrefix(EMSqlPrefix pPrefix);

        void setSelectPrefix(string pPrefix);

        IYesNoResult tableExist();

        IYesNoResult tableExist(string pTableName);

        void TruncateTable();

        void TruncateTable(string pTableName);

        Task<ISuccessFailResult> TruncateTableAsync();

        Task<ISuccessFailResult> TruncateTableAsync(string pTableName);

        /// <summary>
        /// update returns ISuccessFailResult, unlike the synchronous insert and delete, which
        /// return nothing.
        /// </summary>
        ISuccessFailResult update();

        ISuccessFailResult update(string pTableName);

        Task<ISuccessFailResult> updateAsync();

        Task<ISuccessFailResult> updateAsync(string pTableName);

        /// <summary>
        /// 获取指定字段最大值
        /// </summary>
        /// <param name="pFieldname"></param>
        /// <returns></returns>
        ISuccessFailResult<decimal> getMaxOfField(string pFieldname);

        /// <summary>
        /// 获取指定字段最小值
        /// </summary>
        /// <param name="pFieldname"></param>
        /// <returns></returns>
        ISuccessFailResult<decimal> getMinOfField(string pFieldname);

        /// <summary>
        /// 获取指定字段平均值
        /// </summary>
        /// <param name="pFieldname"></param>
        /// <returns></returns>
        ISuccessFailResult<decimal> getAvgOfField(string pFieldname);

        /// <summary>
        /// 获取指定字段最大值
        /// </summary>
        /// <param name="pFieldname"></param>
        /// <returns></returns>
        Task<ISuccessFailResult<decimal>> getMaxOfFieldAsync(string pFieldname);

        /// <summary>
        /// 获取指定字段最小值
        /// </summary>
        /// <param name="pFieldname"></param>
        /// <returns></returns>
        Task<ISuccessFailResult<decimal>> getMinOfFieldAsync(string pFieldname);

        /// <summary>
        /// 获取指定字段平均值
        /// </summary>
        /// <param name="pFieldname"></param>
        /// <returns></returns>
        Task<ISuccessFailResult<decimal>> getAvgOfFieldAsync(string pFieldname);
    }
}
