using System;
using System.Collections.Generic;
using System.Threading.Tasks;
using Lorvinix.ShareModule;

namespace Lorvinix.DBProxy
{
    /// <summary>
    /// DBAgent members in the forms that the callers (Lorvinix.DBProxy.LegacyV1's DBFacade, the DalnoLix data-access
    /// classes) call; each one hands on to the member of Lorvinix.DBProxy that does the work.
    /// </summary>
    public abstract partial class DBAgent
    {
        /// <summary>
        /// 指定表格名称,执行插入操作 (DBFacade.DBAccessFunction)
        /// </summary>
        public void insert(String pTableName, Boolean pReturnIdentity)
        {
            if (!string.IsNullOrEmpty(pTableName))
            {
                objectName = pTableName;
            }
            insert(pReturnIdentity);
        }

        /// <summary>
        /// 指定表格名称,创建更新语句 (DBFacade.DbAccessBase.submit)
        /// </summary>
        public string createUpdate(string tableName)
        {
            objectName = tableName;
            var tResult = createUpdate(false);
            if (tResult.mResult != EMHandleResult.handleOK)
            {
                throw new DBProxyException(tResult.mValue);
            }
            return tResult.mValue;
        }
        /// <summary>
        /// 排序优先级: the third argument of addOrder (TM_GaugeAccessRecordsetDBAccess).
        /// </summary>
        public enum OrderByPriorityType : byte
        {
            NotSet = 0
        }

        /// <summary>
        /// 当前已添加的修改参数 (DBExport checks that a row has any)
        /// </summary>
        public Dictionary<String, ValueParameter> mParameters
        {
            get { return myParameterList; }
        }

        /// <summary>
        /// addCondition with the compare type before the value, as addCondition2 takes them.
        /// </summary>
        public bool addCondition(string fieldName, CompareType compareType, object objValue, string strMsg = "")
        {
            return addCondition2(fieldName, compareType, objValue, strMsg);
        }

        /// <summary>
        /// addConditionB2 with a message and no logic type: joined with AND.
        /// </summary>
        public bool addConditionB2(string fieldName, CompareType compareType, object objValue, string strMsg)
        {
            return addConditionB2(fieldName, compareType, objValue, LogicType.And, strMsg);
        }

        /// <summary>
        /// 异步执行批量Sql语句 (DBExport): runs executeSqlString on the thread pool with the given
        /// command timeout.
        /// </summary>
        public Task<SuccessFailResult> executeMySqlListAsync(bool pClearSqlString = false, bool disableTran = false, int pTimeoutSecond = 30)
        {
            return Task.Run<SuccessFailResult>(() =>
            {
                if (pTimeoutSecond > 0) mCommandTimeout = pTimeoutSecond;
                return executeSqlString(pClearSqlString, disableTran);
            });
        }
    }
}
