/*
 * Runs entity CRUD, existence checks, counts, paging and SQL-text generation against a manager,
 * mMgr, whose mDBAgent holds mutable state that every call shares: conditions, parameters, select
 * list, top amount and page position. Most operations follow one sequence. They clear or keep the
 * agent condition, let the manager build conditions and parameters from an entity, run one agent
 * command, raise a data-changed event, turn affectedRecord into a result, and put any message in
 * mMgr.info. Methods that do not clear the condition act on whatever condition the caller set
 * earlier, so the order of calls matters. Joined parent tables take a second statement.
 */
using Lorvinix.Contracts.Share;
using Lorvinix.ShareModule;
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.Common;
using System.Text;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 构建记录结构
    /// </summary>
    /// <typeparam name="T"></typeparam>
    /// <typeparam name="tCommand"></typeparam>
    /// <typeparam name="tConnection"></typeparam>
    /// <typeparam name="tDataAdapter"></typeparam>
    /// <typeparam name="tTransaction"></typeparam>
    /// <typeparam name="tDataReader"></typeparam>
    /// <typeparam name="tException"></typeparam>
    public abstract class TDBArmorFunctionV1<T, tCommand, tConnection, tDataAdapter, tTransaction, tDataReader, tException> : DBArmorFunctionV1<T>
        where T : EntityBase, new()
        where tCommand : System.Data.Common.DbCommand, System.Data.IDbCommand, new()
        where tConnection : System.Data.Common.DbConnection, System.Data.IDbConnection, new()
        where tDataAdapter : System.Data.Common.DbDataAdapter, System.Data.IDbDataAdapter, new()
        where tTransaction : System.Data.Common.DbTransaction, System.Data.IDbTransaction
        where tDataReader : System.Data.Common.DbDataReader, System.Data.IDataReader
        where tException : System.Data.Common.DbException
    {
        /// <summary>
        /// Adds only provider type constraints on top of the base; the constructor just keeps the
        /// manager.
        /// </summary>
        internal TDBArmorFunctionV1(DbArmorBaseV1<T> daBase)
        {
            mMgr = daBase;
        }
    }

    /// <summary>
    /// Thin operation layer: it keeps no state of its own and relies entirely on the manager and
    /// its agent.
    /// </summary>
    public class DBArmorFunction<T> where T : EntityBase, new()
    {
        /// <summary>
        /// The manager whose agent, flags (mIsDBView, mDisableInsert/Update/Delete), table name and
        /// condition entity mCondition drive every method here.
        /// </summary>
        protected DbArmorBase<T> mMgr;

        public DBArmorFunction(DbArmorBase<T> pDbArmor)
        {
            mMgr = pDbArmor;
        }
        /// <summary>
        /// 新插入的自动编号
        /// </summary>
        public object mIdentityResult
        {
            // Holds a value only after an insert that asked for the identity (pReturnIdentity
            // true); it reads the agent's last identity and does not store its own copy.
            get { return mMgr.mDBAgent.myIdentityResult; }
        }

        /// <summary>
        /// Returns false, with the reason in mMgr.info, when the key already exists, when no
        /// parameters can be built or when no row was affected; a view or a disabled insert throws
        /// DBProxyException.
        /// </summary>
        internal bool insertByKey(T pEntity, bool pRaiseEvent, bool pNotCheckKeyExist, bool pReturnIdentity = false)
        {
            if (mMgr.mIsDBView || mMgr.mDisableInsert)
                throw new DBProxyException("Insert is disable");
            try
            {
                // The condition is rebuilt from the entity's key only so the duplicate check can
                // count matching rows; the insert itself uses parameters.
                mMgr.mDBAgent.clearCondition();
                mMgr.addKeyCondition(pEntity);
                // With pNotCheckKeyExist true the count query is skipped, and duplicates are left
                // to the database.
                if (!pNotCheckKeyExist)
                {
                    if (mMgr.mDBAgent.getCount() > 0)
                    {
                        mMgr.info = "Currently have the data, can not repeat added";
                        return false;
                    }
                }
                // Joined-parent mode writes two tables: the parent row first (insertSecond), then
                // the sub-class row (insert), each with its own freshly cleared parameter set.
                if (mMgr.mDBAgent.mJoinParent)
                {
                    mMgr.mDBAgent.clearParameter();
                    var result = mMgr.createParameterFromDataForParentClass(pEntity, true);
                    if (result.isTrue())
                    {
                        // The parent row is inserted before the sub-class parameters are built; if
                        // that later step fails, the method returns false without undoing the
                        // parent insert.
                        mMgr.mDBAgent.insertSecond(pReturnIdentity);
                    }
                    else
                    {
                        mMgr.info = "No can be inserted into the data without execution";
                        return false;
                    }
                    mMgr.mDBAgent.clearParameter();
                    var result2 = mMgr.createParameterFromDataForSubClass(pEntity, true);
                    if (result2.isTrue())
                    {
                        // Only this second insert's outcome is left in affectedRecord when it is
                        // checked below.
                        mMgr.mDBAgent.insert(pReturnIdentity);
                    }
                    else
                    {
                        mMgr.info = "No can be inserted into the data without execution";
                        return false;
                    }
                    // The event is raised before affectedRecord is tested, so it fires even on the
                    // path that then returns false.
                    if (pRaiseEvent)//发送数据改变事件,需要调置参数
                        mMgr.raiseAutoDataChangedEvent(DataRowState.Added, pEntity);
                    if (mMgr.mDBAgent.affectedRecord > 0)
                        return true;
                    else
                    {
                        mMgr.info = "Unknown error, without adding any records.";
                        return false;
                    }
                }
                else
                {
                    mMgr.mDBAgent.clearParameter();
                    // The true argument marks parameter building for an insert; updateByKey passes
                    // false.
                    var result = mMgr.createParameterFromData(pEntity, true);

                    if (result.isTrue())
                    {
                        // When pReturnIdentity is set, the new key is then readable through
                        // mIdentityResult.
                        mMgr.mDBAgent.insert(pReturnIdentity);
                        if (pRaiseEvent)//发送数据改变事件,需要调置参数
                            mMgr.raiseAutoDataChangedEvent(DataRowState.Added, pEntity);
                        if (mMgr.mDBAgent.affectedRecord > 0)
                            return true;
                        else
                        {
                            mMgr.info = "Unknown error, without adding any records.";
                            return false;
                        }
                    }
                    else
                    {
                        mMgr.info = "No can be inserted into the data without execution";
                        return false;
                    }
                }
            }
            finally
            {

            }
        }
        /// <summary>
        /// 创建insertSql
        /// </summary>
        /// <param name="pEntity"></param>
        /// <returns></returns>
        public SuccessFailResult<string> createInsertSql(T pEntity)
        {
            // Builds the INSERT text without running it; any failure from parameter building is
            // caught and returned as a fail result carrying the exception message.
            SuccessFailResult<string> lResult = SuccessFailResult<string>.createDoNothing();
            if (mMgr.mIsDBView || mMgr.mDisableInsert)
                return SuccessFailResult<string>.createFail("Object is view or object forbid writing");
            StringBuilder sql = new StringBuilder();
            try
            {
                // The condition is cleared because an INSERT carries none, so stale conditions
                // from earlier calls would not leak into createInsert.
                mMgr.mDBAgent.clearCondition();
                if (mMgr.mDBAgent.mJoinParent)
                {
                    mMgr.mDBAgent.clearParameter();
                    lResult.addTrueSubItem(mMgr.createParameterFromDataForParentClass(pEntity, true).throwIfFalseOrNothing());
                    // Parent statement first, then the sub-class statement, one per line, in the
                    // same order that insertByKey executes them.
                    sql.AppendLine(mMgr.mDBAgent.createInsert(true));

                    mMgr.mDBAgent.clearParameter();
                    lResult.addTrueSubItem(mMgr.createParameterFromDataForSubClass(pEntity, true).throwIfFalseOrNothing());
                    sql.AppendLine(mMgr.mDBAgent.createInsert(false));
                }
                else
                {
                    mMgr.mDBAgent.clearParameter();
                    lResult.addTrueSubItem(mMgr.createParameterFromData(pEntity, true).throwIfFalseOrNothing());
                    sql.AppendLine(mMgr.mDBAgent.createInsert(false));
                }
                return SuccessFailResult<string>.createSuccess(sql.ToString());
            }
            catch (Exception ex)
            {
                return SuccessFailResult<string>.createFail(ex.Message);
            }
        }
        /// <summary>
        /// 使用关键字更新
        /// </summary>
        /// <param name="pEntity"></param>
        /// <param name="pRaiseEvent"></param>
        /// <returns></returns>
        internal bool updateByKey(T pEntity, bool pRaiseEvent, string pSubsetName = "")
        {
            if (mMgr.mIsDBView || mMgr.mDisableUpdate)
                throw new DBProxyException("Update is disable");
            try
            {
                // The WHERE clause comes from the entity's key; pSubsetName narrows which columns
                // become SET parameters.
                mMgr.mDBAgent.clearCondition();
                mMgr.addKeyCondition(pEntity);
                if (mMgr.mDBAgent.mJoinParent)
                {
                    // The sub-table update runs only when its parameter building returns true, so
                    // a subset touching no sub-class column skips it; the parent part is required
                    // and throws otherwise.
                    mMgr.mDBAgent.clearParameter();
                    //子表更新
                    if (mMgr.createParameterFromDataForSubClass(pEntity, false, pSubsetName).throwIfFalse().isTrue())
                        mMgr.mDBAgent.update().throwIfFalse();
                    //主表更新
                    mMgr.mDBAgent.clearParameter();
                    mMgr.createParameterFromDataForParentClass(pEntity, false, pSubsetName).throwIfFalseOrNothing();
                    // updateSecondObject reuses the key condition set above, so both tables are
                    // matched by the same key.
                    mMgr.mDBAgent.updateSecondObject().throwIfFalse();
                    if (pRaiseEvent)
                        mMgr.raiseAutoDataChangedEvent(DataRowState.Modified, pEntity);
                    return true;
                }
                else
                {
                    mMgr.mDBAgent.clearParameter();
                    mMgr.createParameterFromData(pEntity, false, pSubsetName).throwIfFalseOrNothing();
                    mMgr.mDBAgent.update().throwIfFalse();
                    if (pRaiseEvent)
                        mMgr.raiseAutoDataChangedEvent(DataRowState.Modified, pEntity);
                    return true;
                }
            }
            catch (Exception ex)
            {
                mMgr.info = ex.Message;
                return false;
            }
        }
        /// <summary>
        /// 使用多值进行更新
        /// </summary>
        /// <param name="pMultiUpdateName"></param>
        /// <param name="pConditionName"></param>
        /// <returns></returns>
        public virtual SuccessFailResult updateMultiValueByCondition(string pMultiUpdateName, string pConditionName = null)
        {
            if (mMgr.mIsDBView || mMgr.mDisableUpdate)
                throw new DBProxyException("Update is disable");
            try
            {
                // The condition is not cleared, so a named condition is added to whatever is
                // already on the agent; with no name, only the existing condition limits the
                // update.
                if (!string.IsNullOrEmpty(pConditionName))
                    mMgr.addNameDefindCondition(pConditionName);
                mMgr.mDBAgent.clearParameter();
                // The SET values come from the manager's named multi-update definition rather than
                // from an entity.
                mMgr.createMultiUpdateParameter(pMultiUpdateName);
                mMgr.mDBAgent.update().throwIfFalse();
                // The event carries a null entity because many rows may have changed.
                mMgr.raiseAutoDataChangedEvent(DataRowState.Modified, null);
                // The success result carries the number of rows the update affected.
                return SuccessFailResult.createSuccess(mMgr.mDBAgent.affectedRecord);
            }
            catch (Exception ex)
            {
                return SuccessFailResult.createExceptionFail(ex);
            }
            finally
            {

            }

        }
        public void TruncateTable()
        {
            // Truncates the manager's own table; the overload below accepts any table name but
            // checks this manager's view and delete flags.
            this.TruncateTable(mMgr.mTableName);
        }
        public void TruncateTable(string pTableName)
        {
            if (mMgr.mIsDBView || mMgr.mDisableDelete)
                throw new DBProxyException("The object does not support this operation or the deletion function is disabled.");
            mMgr.mDBAgent.TruncateTable(pTableName);
        }

        /// <summary>
        /// 使用关键字删除记录，并返回执行结果
        /// </summary>
        internal SuccessFailResult deleteByKeyInternalWR(T pEntity, bool pRaiseEvent)
        {
            // Unlike the other delete methods, a disabled delete here returns a do-nothing result
            // instead of throwing.
            if (mMgr.mIsDBView || mMgr.mDisableDelete)
                return SuccessFailResult.createDoNothingResult("Delete is disable");
            try
            {
                mMgr.mDBAgent.clearCondition();
                mMgr.addKeyCondition(pEntity);
                // The main table row is deleted first, then the joined parent row with the same
                // key condition.
                mMgr.mDBAgent.delete();
                if (mMgr.mDBAgent.mJoinParent)
                    mMgr.mDBAgent.deleteSecond();
                if (pRaiseEvent)
                    mMgr.raiseAutoDataChangedEvent(DataRowState.Deleted, pEntity);
                // affectedRecord is read after both deletes and after the event, so the event
                // fires even when nothing matched.
                if (mMgr.mDBAgent.affectedRecord > 0)
                    return SuccessFailResult.mSuccessResult;
                mMgr.info = "No matching record exists, so deletion is ignored";
                return SuccessFailResult.createFailResult( mMgr.info );
            }
            catch (Exception ex)
            {
                // Exceptions are wrapped in a fail result, so the bool overloads below report
                // false instead of throwing.
                return SuccessFailResult. createFailResultAutoConcat("deleteByKeyInternal failed", ex );
            }
            finally
            {

            }
        }
        /// <summary>
        /// 成功返回true，失败返回false
        /// </summary>
        /// <returns></returns>
        public bool deleteByKey()
        {
            // Uses the key values held in the manager's condition entity and always raises the
            // change event.
            return deleteByKeyInternalWR(mMgr.mCondition, true).mResult == EMSuccessFail.Success;
        }
        /// <summary>
        /// 成功返回true，失败返回false
        /// </summary>
        /// <returns></returns>
        public bool deleteByKey(T pEntity, bool pRaiseEvent)
        {
            return deleteByKeyInternalWR(pEntity, pRaiseEvent).mResult == EMSuccessFail.Success;
        }
        /// <summary>
        /// 返回对象带状态
        /// </summary>
        /// <returns></returns>
        public SuccessFailResult deleteByKeyWR()
        {
            // Same as deleteByKey() but returns the full result, including the failure message.
            return deleteByKeyInternalWR(mMgr.mCondition, true);
        }

        /// <summary>
        /// 使用唯一键来删除
        /// </summary>
        /// <param name="pUniqueName"></param>
        /// <returns></returns>
        public bool deleteByUnique(string pUniqueName = "")
        {
            // Unlike deleteByKeyInternalWR, a disabled delete or a missing agent throws here.
            if (mMgr.mIsDBView || mMgr.mDisableDelete)
                throw new DBProxyException("Delete is disable");
            if (mMgr.mDBAgent == null)
                throw new NullReferenceException("An empty DBAgent object cannot be passed here");
            mMgr.mDBAgent.clearCondition();
            // The unique fields come from mMgr.mCondition; an empty pUniqueName is handed on
            // unchanged to the manager.
            mMgr.addConditionByUniqueFields(mMgr.mCondition, pUniqueName);
            mMgr.mDBAgent.delete(mMgr.mTableName);
            // Raised with a null entity and before the affected count is known, so it fires even
            // when nothing was deleted.
            mMgr.raiseAutoDataChangedEvent(DataRowState.Deleted, null);
            if (mMgr.mDBAgent.affectedRecord > 0)
                return true;
            else
            {
                mMgr.info = "No matching record exists, so deletion is ignored";
                return false;
            }

        }
        /// <summary>
        /// 根据条件，删除记录
        /// </summary>
        /// <param name="pConditionName">条件名称</param>
        /// <returns></returns>
        public bool deleteByConditionName(string pConditionName=null)
        {
            // Throws rather than returning false when deletes are disabled or the agent is
            // missing.
            if (mMgr.mIsDBView || mMgr.mDisableDelete)
                throw new DBProxyException("Delete is disable");
            if (mMgr.mDBAgent == null)
                throw new NullReferenceException("An empty DBAgent object cannot be passed here");
            // The agent condition is not cleared; a named condition is added on top of it, and
            // with no name the existing condition alone selects the rows, so an empty condition
            // deletes every row.
            if (!string.IsNullOrEmpty(pConditionName))
                mMgr.addNameDefindCondition(pConditionName);
            mMgr.mDBAgent.delete(mMgr.mTableName);
            mMgr.raiseAutoDataChangedEvent(DataRowState.Deleted, null);
            if (mMgr.mDBAgent.affectedRecord > 0)
                return true;
            else
            {
                mMgr.info = "No matching record exists, so deletion is ignored";
                return false;
            }
        }
        /// <summary>
        /// 在外部Condition中删除表记录
        /// </summary>
        /// <returns></returns>
        public bool deleteByOuterCondition()
        {
            // Relies on the caller having set the condition on the agent beforehand.
            return deleteByConditionName();
        }
        /// <summary>
        /// 删除所有数据，成功返回true，失败返回false
        /// </summary>
        /// <returns></returns>
        public SuccessFailResult deleteAll(bool pTruncate = false)
        {
            try
            {
                // Truncation goes through TruncateTable, which throws on a view or a disabled
                // delete; the catch turns that into a failed result.
                if (pTruncate)
                    TruncateTable();
                else
                {
                    // Clearing the condition first makes deleteByConditionName delete every row;
                    // its bool result is ignored, so an empty table still yields success.
                    mMgr.mDBAgent.clearCondition();
                    deleteByConditionName();
                }
                return SuccessFailResult.mSuccess;
            }
            catch (Exception ex)
            {
                return SuccessFailResult.createExceptionFail(ex);
            }
            finally
            {

            }
        }

        /// <summary>
        /// 根据外部定义的条件查找多个记录并返回List
        /// </summary>
        /// <returns></returns>
        public virtual List<T> getPageListByOuterCondition(string pSubsetName="")
        {
            // Reads the current page under the existing agent condition; the paging methods below
            // move the page position before calling this.
            if (mMgr.mDBAgent == null)
                throw new NullReferenceException("An empty DBAgent object cannot be passed here");
            DbDataReader reader = null;
            try
            {
                // No clearSelect here, so columns already selected on the agent stay selected
                // together with those for pSubsetName.
                mMgr.addSelectFromData(pSubsetName);
                reader = mMgr.mDBAgent.readPage(mMgr.mTableName);
                List<T> result = new List<T>();
                // Row numbers continue across pages: with pageSize 20 and pageNow 2, the first row
                // of this page gets number 41.
                int id = mMgr.mDBAgent.pageSize * mMgr.mDBAgent.pageNow;
                if (reader.HasRows)
                {
                    while (reader.Read())
                    {
                        result.Add(mMgr.loadOneFromReader(reader, ++id, pSubsetName));
                    }
                }
                return result;
            }
            finally
            {
                // The reader is closed even when reading throws.
                mMgr.mDBAgent.closeReader(reader);
            }
        }

        public List<T> getFirstPage(string pSubsetName = "")
        {
            // Moves the agent's page position first; the read then uses that new position.
            mMgr.mDBAgent.flipFirstPage();
            return getPageListByOuterCondition(pSubsetName);
        }

        public List<T> getNumberPage(int pPageIndex, string pSubsetName = "")
        {
            // pPageIndex is zero-based: negative values fall back to the first page, values at or
            // above pageCount fall back to the last page, and only values inside that range set
            // pageNow directly.
            if (pPageIndex >= 0)
            {
                if (pPageIndex < mMgr.mDBAgent.pageCount)
                {
                    mMgr.mDBAgent.pageNow = pPageIndex;
                    return getPageListByOuterCondition(pSubsetName);
                }
                else
                    return getLastPage(pSubsetName);
            }
            else
            {
                return getFirstPage(pSubsetName);
            }
        }

        public List<T> getPreviousPage(string pSubsetName = "")
        {
            mMgr.mDBAgent.flipPreviousPage();
            return getPageListByOuterCondition(pSubsetName);
        }

        public List<T> getNextPage(string pSubsetName = "")
        {
            mMgr.mDBAgent.flipNextPage();
            return getPageListByOuterCondition(pSubsetName);
        }

        public List<T> getLastPage(string pSubsetName = "")
        {
            mMgr.mDBAgent.flipLastPage();
            return getPageListByOuterCondition(pSubsetName);
        }

        /// <summary>
        /// These properties only expose the agent's paging state, which the page methods above
        /// change.
        /// </summary>
        public bool pageBof
        {
            get
            {
                return mMgr.mDBAgent.pageBof;
            }
        }
        public bool pageEof
        {
            get
            {
                return mMgr.mDBAgent.pageEof;
            }
        }
        public int currentPageSize
        {
            get
            {
                return mMgr.mDBAgent.currentPageSize;
            }
        }
        public int pageCount
        {
            get
            {
                return mMgr.mDBAgent.pageCount;
            }
        }
        public int pageIndex
        {
            get
            {
                return mMgr.mDBAgent.pageNow;
            }
        }
        internal bool existByKey(T pKey)
        {
            {
                // Clears the condition and counts rows matching the key fields of pKey; the
                // parameterless overload uses mMgr.mCondition.
                mMgr.mDBAgent.clearCondition();
                mMgr.addKeyCondition(pKey);
                return (mMgr.mDBAgent.getCount() > 0);
            }
        }

        /// <summary>
        /// 根据关键字，查寻记录是否存在
        /// </summary>
        public bool existByKey()
        {
            return existByKey(mMgr.mCondition);
        }
        public int getRecordCount()
        {
            try
            {
                // Counts under whatever condition the agent currently holds, without clearing or
                // adding one.
                return mMgr.mDBAgent.getCount();
            }
            finally
            {

            }
        }

        public bool existByUnique(T pData, string pUniqueName = "")
        {
            // Counts rows sharing pData's unique-field values; an empty pUniqueName is handed to
            // the manager as is.
            mMgr.mDBAgent.clearCondition();
            mMgr.addConditionByUniqueFields(pData, pUniqueName);
            return (mMgr.mDBAgent.getCount() > 0);
        }
        /// <summary>
        /// 根据属性，查寻记录是否存在 主要查询条件属性MainCondition ， KeyCondition Attribute 均可
        /// </summary>
        public bool existByUnique( string pUniqueName = "")
        {
            return existByUnique(mMgr.mCondition,  pUniqueName);
        }

        public bool existByCondition(string pConditionName = "")
        {
            // The named condition is added to the existing one without clearing, so earlier
            // conditions also limit the count.
            if (!string.IsNullOrEmpty(pConditionName))
                mMgr.addNameDefindCondition(pConditionName);
            try
            {
                return (mMgr.mDBAgent.getCount() > 0);
            }
            finally
            {

            }
        }
        /// <summary>
        /// 根据属性，查寻记录是否存在, 排除与pData相同关键字的行，用于检测重复情况下是否重复
        /// </summary>
        public bool existByUniqueExcludeSelf(T pData)
        {
            mMgr.mDBAgent.clearCondition();
            // The condition matches the unique fields but excludes rows with pData's key, so a
            // count above zero means another record already uses those values.
            mMgr.addConditionByUniqueExculdeKey(pData);
            return (mMgr.mDBAgent.getCount() > 0);
        }
        /// <summary>
        /// 使用主要条件属性KeyCondition Attribute，查寻记录是否存在, 排除与pData相同关键字的行，用于检测重复情况下是否重复 
        /// </summary>
        public bool existByUniqueExcludeSelf()
        {
            return existByUniqueExcludeSelf(mMgr.mCondition);
        }

        /// <summary>
        /// 使用外部条件来加载记录，并返回记录总数
        /// </summary>
        /// <param name="pConditionName">条件的名称，为空则不加入条件</param>
        /// <returns></returns>
        public int getCount(string pConditionName = null)
        {
            // Shares the agent's current condition; the name only adds to it, and null or empty
            // adds nothing.
            if (!string.IsNullOrEmpty(pConditionName))
                mMgr.addNameDefindCondition(pConditionName);
            return mMgr.mDBAgent.getCount();
            
        }
    
        /// <summary>
        /// 使用通过关键字来返回记录
        /// </summary>
        /// <param name="pKeys"></param>
        /// <param name="pSubsetName"></param>
        /// <returns></returns>
        internal virtual SuccessFailResult<T> getOneByKey(T pKeys,string pSubsetName="")
        {
            DbDataReader reader = null;
            try
            {
                // The key condition must build successfully; otherwise throwIfFalse throws and the
                // outer catch returns an exception-fail result.
                mMgr.mDBAgent.clearCondition();
                mMgr.addKeyCondition(pKeys).throwIfFalse();
                mMgr.addSelectFromData(pSubsetName);
                // Limits the query to one row; mTopAmount is left set on the shared agent after
                // this call.
                mMgr.mDBAgent.mTopAmount = 1;
                try
                {
                    reader = mMgr.mDBAgent.getReader(mMgr.mTableName);
                    // No match is still a success, with default(T) as the value and the message in
                    // both info and the result.
                    if (!reader.HasRows)
                    {
                        mMgr.info = "The record for the specified condition does not exist.";
                        // Callers must therefore check the value for default(T) rather than
                        // relying on a failure.
                        return SuccessFailResult<T>.createSuccess( default(T)  ).setInfo( mMgr.info ); 
                    }
                    // Row number 1 is given to the single loaded entity.
                    reader.Read();//使用Select必须有read()一次DataReader才有数据
                    return SuccessFailResult<T>.createSuccess( mMgr.loadOneFromReader(reader, 1, pSubsetName));

                }
                finally
                {
                    mMgr.mDBAgent.closeReader(reader);
                }
            }catch(Exception ex) 
            {
                return   SuccessFailResult<T>.createExceptionFail( ex );
            }
        }
        /// <summary>
        /// 使用通过唯一键来返回记录
        /// </summary>
        /// <param name="pData"></param>
        /// <param name="pSubsetName"></param>
        /// <returns></returns>
        internal virtual T getOneByUnique(T pData,string pSubsetName="",string pUniqueName="")
        {
            DbDataReader reader = null;
            try
            {
                // Unlike getOneByKey this clears the select list first, and it returns default(T)
                // with info set when nothing matches instead of wrapping the outcome in a result.
                mMgr.mDBAgent.clearCondition();
                mMgr.addConditionByUniqueFields(pData,pUniqueName);
                mMgr.mDBAgent.clearSelect();
                mMgr.addSelectFromData(pSubsetName);
                mMgr.mDBAgent.mTopAmount = 1;
                reader = mMgr.mDBAgent.getReader(mMgr.mTableName);
                if (!reader.HasRows)
                {
                    mMgr.info = "The record for the specified condition does not exist.";
                    return default(T);
                }
                reader.Read();//使用Select必须有read()一次DataReader才有数据
                return mMgr.loadOneFromReader(reader, 1, pSubsetName);
            }
            finally
            {
                mMgr.mDBAgent.closeReader(reader);
            }

        }
        /// <summary>
        /// 取得相同类型条件中的一条记录
        /// </summary>
        /// <param name="pConditionName"></param>
        /// <returns></returns>
        public virtual T getOneByConditionName(string pConditionName = "", string pSubsetName = "")
        {
            if (mMgr.mDBAgent == null)
                throw new NullReferenceException("An empty DBAgent object cannot be passed here");
            DbDataReader reader = null;
            try
            {
                // The condition is not cleared, so the outer condition plus any named condition
                // picks the row, and the select list is not cleared either.
                mMgr.addSelectFromData(pSubsetName);
                if (!string.IsNullOrEmpty(pConditionName))
                    mMgr.addNameDefindCondition(pConditionName);
                // Only the first matching row is fetched; which one it is depends on the
                // database's order.
                mMgr.mDBAgent.mTopAmount = 1;
                reader = mMgr.mDBAgent.getReader(mMgr.mTableName);
                if (!reader.HasRows)
                {
                    mMgr.info = "The record for the specified condition does not exist.";
                    return default(T);
                }
                reader.Read();//使用后的Reader必须Read一次才有数据
                // This path numbers the loaded row 0, while the key and unique lookups use 1.
                return (mMgr.loadOneFromReader(reader, 0, pSubsetName));
            }
            finally
            {
                mMgr.mDBAgent.closeReader(reader);
            }

        }

        public virtual List<T> getListByConditionName(string pConditionName, string pSubsetName)
        {
            if (mMgr.mDBAgent == null)
                throw new NullReferenceException("An empty DBAgent object cannot be passed here");
            // The named condition is added before the optional count below, so that count and the
            // read share the same condition.
            if (!string.IsNullOrEmpty(pConditionName))
                mMgr .addNameDefindCondition(pConditionName);
            DbDataReader reader = null;
            try
            {
                int interval = 1;
                // When mIntervalReadMost is set and the matching rows exceed it, only every n-th
                // row is loaded to bound memory use.
                if (mMgr.mIntervalReadMost > 0)//受限于内存容量，取消海量数据支持
                {
                    int count = getCount(null);

                    if (count > mMgr.mIntervalReadMost)
                    {
                        // For example, 2500 matching rows with a limit of 1000 give an interval of
                        // 2, so 1250 rows are loaded.
                        interval = Convert.ToInt32(Math.Round(Convert.ToDouble(count / mMgr.mIntervalReadMost)));                        
                    }
                }
                mMgr.addSelectFromData(pSubsetName);
                reader = mMgr.mDBAgent.getReader(mMgr.mTableName);
                // The reader is consumed in full by readFromReader before the finally block closes
                // it.
                return readFromReader( reader, interval, pSubsetName);
            }
            finally
            {
                mMgr.mDBAgent.closeReader(reader);
            }

        }
        /// <summary>
        /// 返回使用唯一键找出来的记录的Select语句
        /// </summary>
        /// <param name="pConditionName"></param>
        /// <param name="pUniqueName"></param>
        /// <returns></returns>
        public string getUniqueSelectSqlByConditionName(string pConditionName = "", string pUniqueName = "")
        {
            // Returns SELECT text for the unique fields under the current condition plus any named
            // one; the agent's select list is replaced, but the condition is not cleared.
            mMgr.mDBAgent.clearSelect();
            mMgr.addUniqueSelect(pUniqueName);
            if (!string.IsNullOrEmpty(pConditionName))
                mMgr.addNameDefindCondition(pConditionName);
            return mMgr.mDBAgent.createSelectForCondition();
        }
        /// <summary>
        /// 创建指定名称子集的Select语句
        /// </summary>
        /// <param name="pConditionName"></param>
        /// <param name="pSubsetName"></param>
        /// <returns></returns>
        public string getSubsetSelectSqlByConditionName(string pConditionName = "", string pSubsetName = "")
        {
            mMgr.mDBAgent.clearSelect();
            // The same as the unique variant, but the columns come from the named subset.
            mMgr.addSelectFromData(pSubsetName);
            if (!string.IsNullOrEmpty(pConditionName))
                mMgr.addNameDefindCondition(pConditionName);
            return mMgr.mDBAgent.createSelectForCondition();
        }
        /// <summary>
        /// 返回使用关键字找出来的记录的Select语句
        /// </summary>
        /// <param name="pConditionName"></param>
        /// <returns></returns>
        public string getKeySelectSqlByConditionName(string pConditionName = "")
        {
            mMgr.mDBAgent.clearSelect();
            // Selects only the key fields, for example to feed a sub-query.
            mMgr.addKeySelect();
            if (!string.IsNullOrEmpty(pConditionName))
                mMgr.addNameDefindCondition(pConditionName);
            return mMgr.mDBAgent.createSelectForCondition();
            
        }
 
        /// <summary>
        /// 使用唯一键来获取记录
        /// </summary>
        /// <param name="pSubsetName"></param>
        /// <param name="pUniqueName"></param>
        /// <returns></returns>
        public T getOneByUnique(string pSubsetName = "", string pUniqueName = "")
        {
            // Looks up by the unique fields held in mMgr.mCondition.
            return getOneByUnique(mMgr.mCondition,pSubsetName,pUniqueName);
        }
        /// <summary>
        /// 使用关键字来返回记录
        /// </summary>
        /// <param name="pSubsetName"></param>
        /// <returns></returns>
        public T getOneByKey(string pSubsetName = "")
        {
            // Unwraps the result from the internal overload; exception failures are passed through
            // throwIfFalseOrNothing before the value is returned.
            return getOneByKey(mMgr.mCondition,pSubsetName).throwIfFalseOrNothing().mValue;
        }
        /// <summary>
        /// 使用关键字来返回记录,并封装返回状态
        /// </summary>
        /// <param name="pSubsetName"></param>
        /// <returns></returns>
        public SuccessFailResult<T> getOneByKeyWR(string pSubsetName="")
        {
            // Returns the wrapped result unchanged, so a missing row shows up as success with a
            // default value and an info message.
            return getOneByKey(mMgr.mCondition,pSubsetName);
        }
        /// <summary>
        /// 取得相同类型外部条件中的一条记录
        /// </summary>
        /// <param name="pSubsetName"></param>
        /// <returns></returns>
        public T getOneByOuterCondition(string pSubsetName = "")
        {
            // An empty condition name means only the condition already on the agent applies.
            return getOneByConditionName("", pSubsetName);
        }

        /// <summary>
        /// 取得相同类型外部条件中的list列表
        /// </summary>
        /// <returns></returns>
        public List<T> getListByOuterCondition()
        {
            // Resolves to the one-argument overload, which passes an empty subset name.
            return getListByConditionName("");
        }
        public SuccessFailResult<List<T>> getListByOuterConditionWR()
        {
            try
            {
                // Exceptions from the read, such as a missing agent, are turned into a failed
                // result.
                return SuccessFailResult< List<T>>.createSuccess( getListByConditionName("") );
            }catch(Exception ex) 
            {
                return SuccessFailResult<List<T>>.createExceptionFail(ex);
            }
        }

        /// <summary>
        /// 取得相同类型外部条件中的list列表
        /// </summary>
        /// <returns></returns>
        public List<T> getListByOuterCondition(string pSubsetName)
        {
            // Uses the caller's existing condition with the given subset of columns.
            return getListByConditionName("", pSubsetName);
        }
         

        /// <summary>
        /// 取得相同类型某个条件中的list列表
        /// </summary>
        /// <param name="pConditionName"></param>
        /// <returns></returns>
        public List<T> getListByConditionName(string pConditionName)
        {
            return getListByConditionName(pConditionName, "");
        }

        /// <summary>
        /// 外部定义函数， 查找条件后填充到DBList对象中并返回
        /// </summary>
        public virtual DBList<T> getDBListByOuterCondition()
        {
            return getDBListByConditionName("");
        }
        public virtual DBList<T> getDBListByConditionName(string pConditionName)
        {
            return getDBListByConditionName(pConditionName, "");
        }
        public virtual DBList<T> getDBListByConditionName(string pConditionName, string pSubsetName)
        {
            // Wraps the plain list in a DBList; the read itself is the same as
            // getListByConditionName.
            return new DBList<T>(getListByConditionName(pConditionName, pSubsetName));
        }
        /// <summary>
        /// 取得全部记录列表
        /// </summary>
        /// <returns></returns>
        public List<T> getAllList(string pSubsetName="")
        {
            // Clears the agent condition first so every row is read, still subject to the
            // mIntervalReadMost sampling.
            mMgr.clearDBAgentCondition();
            return getListByConditionName("", pSubsetName);
        }
        /// <summary>
        /// 取得全部记录列表
        /// </summary>
        /// <returns></returns>
        public DBProxyResult< List<T> > getAllListWR(string pSubsetName="")
        {
            try
            {
                // Same as getAllList, but any exception is returned as a failed result.
                mMgr.clearDBAgentCondition();
                return DBProxyResult<List<T>>.createSuccess(getListByConditionName("", pSubsetName));
            }
            catch( Exception ex )
            {
                return DBProxyResult<List<T>>.createExceptionFail(ex);
            }
        }
        public virtual DBList<T> getAllDBList(string pSubsetName="")
        {
            return new DBList<T>(getAllList(pSubsetName));
        }
      
        /// <summary>
        /// 取得DataTable
        /// </summary>
        /// <param name="pSubsetName"></param>
        public DataTable getTableAll(string pSubsetName = "")
        {
            try
            {
                // Replaces the select list and clears the condition, then loads all rows into a
                // DataTable.
                mMgr.mDBAgent.clearSelect();
                mMgr.addSelectFromData(pSubsetName);
                mMgr.clearDBAgentCondition();
                DataTable dataTable = mMgr.mDBAgent.select(mMgr.mTableName);
                // The returned table is also added to the agent's dataSet, which therefore keeps a
                // reference to it.
                mMgr.mDBAgent.dataSet.Tables.Add(dataTable);
                return dataTable;
            }
            finally
            {

            }
        }

        public DataTable getTableByKey(string pSubsetName = "")
        {
            try
            {
                mMgr.mDBAgent.clearSelect();
                mMgr.addSelectFromData(pSubsetName);
                mMgr.mDBAgent.clearCondition();
                // The key values come from mMgr.mCondition, the same entity used by the
                // parameterless key methods.
                mMgr.addKeyCondition(mMgr.mCondition);
                DataTable dataTable = mMgr.mDBAgent.select(mMgr.mTableName);
                // This is the only table method that checks for null before adding the table to
                // the dataSet.
                if (dataTable != null)
                    mMgr.mDBAgent.dataSet.Tables.Add(dataTable);
                return dataTable;
            }
            finally
            {

            }
        }
        public DataTable getTableByOuterCondition(string pSubsetName = "")
        {
            try
            {
                mMgr.mDBAgent.clearSelect();
                mMgr.addSelectFromData(pSubsetName);
                // The condition is kept, so only rows matching the caller's outer condition are
                // loaded.
                DataTable dataTable = mMgr.mDBAgent.select(mMgr.mTableName);
                mMgr.mDBAgent.dataSet.Tables.Add(dataTable);
                return dataTable;
            }
            finally
            {

            }
        }
        /// <summary>
        /// 使用条件返回DataTable
        /// </summary>
        /// <param name="pConditionName">条件名称</param>
        /// <returns></returns>
        public DataTable getTableByCondition(string pConditionName=null, string pSubsetName= "")
        {
            // Adds the named condition to the existing one, then loads the table in the same way
            // as getTableByOuterCondition.
            if (!string.IsNullOrEmpty(pConditionName))
                mMgr.addNameDefindCondition(pConditionName);
            return getTableByOuterCondition(pSubsetName);
        }
        /// <summary>
        ///  按照一定的间隔读取记录
        /// </summary>
        /// <param name="reader">读取器</param>
        /// <param name="pReadInterval"></param>
        /// <returns></returns>
        protected List<T> readFromReader(DbDataReader reader, int pReadInterval, string pSubsetName)
        {
            // j counts down the rows left until the next row is kept.
            int j = pReadInterval;
            List<T> lstResult = new List<T>();
            int i = 0;
            if (reader.HasRows)
            {
                // An interval of 1 or less reads every row; larger values keep only every
                // pReadInterval-th row.
                if (pReadInterval > 1)
                {
                    while (reader.Read())
                    {
                        // With interval 3, rows 1 and 2 are skipped and row 3 is kept and numbered
                        // 1, then the countdown restarts at 3.
                        j -= 1;
                        if (j <= 0)
                        {
                            lstResult.Add(mMgr.loadOneFromReader(reader, ++i, pSubsetName));
                            j = pReadInterval;
                        }
                    }
                }
                else
                {
                    // Each kept entity gets a running number starting at 1.
                    while (reader.Read())
                        lstResult.Add(mMgr.loadOneFromReader(reader, ++i, pSubsetName));
                }
            }
            // An empty reader yields an empty list, never null.
            return lstResult;
        }


    }
}
