using System;
using Lorvinix.ShareModule;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// The names under which Lorvinix.DBProxy.LegacyV1's callers (DalnoLix.ShareModule, the LNG and output modules) call
    /// the functions that Lorvinix.DBProxy holds as *ByCondition; each hands on to that function.
    /// </summary>
    public abstract partial class DBArmorFunction<T>
    {
        public virtual DBList<T> getDBListByConditionName(string pConditionName)
        {
            return getDBListByCondition(pConditionName, "");
        }

        public virtual DBList<T> getDBListByConditionName(string pConditionName, string pSubsetName)
        {
            return getDBListByCondition(pConditionName, pSubsetName);
        }

        public bool deleteByConditionName(string pConditionName = null)
        {
            return deleteByCondition(pConditionName);
        }

        public string getSubsetSelectSqlByConditionName(string pConditionName = "", string pSubsetName = "")
        {
            return getSubsetSelectSqlByCondition(pConditionName, pSubsetName);
        }

        /// <summary>
        /// 使用关键字来返回记录,并封装返回状态: success with the row, doNothing when no row has the
        /// key, the exception as a failure.
        /// </summary>
        public SuccessFailResult<T> getOneByKeyWR(string pSubsetName = "")
        {
            try
            {
                T vData = getOneByKey(pSubsetName);
                if (vData == null)
                {
                    return new SuccessFailResult<T>(EMSuccessFail.resultDoNothing, mMgr.info);
                }
                return new SuccessFailResult<T>(EMSuccessFail.resultSuccess, vData);
            }
            catch (Exception ex)
            {
                return SuccessFailResult<T>.createResultByException(ex);
            }
        }
    }
}
