/*
 * Runs create, read, update and delete work for one entity type by driving a shared data agent: it
 * builds conditions, parameters and select lists on the agent, runs a command, then reads the
 * agent's affected-row count or a data reader. Every member goes through mMgr and its mDBAgent,
 * whose conditions, parameters, select list, top amount and page position stay set between calls,
 * so what one call leaves behind shapes the next. When mJoinParent is set, an entity spans a
 * parent table and a subclass table. Inserts write the parent row first; updates and deletes act
 * on the subclass side first. Sync methods mostly report through bool plus mMgr.info, async ones
 * through SuccessFailResult.
 */
using System;
using System.Text;
using System.Collections.Generic;
using System.Data;
using System.Data.Common;
using System.Reflection;
using System.Threading.Tasks;
using Lorvinix.Contracts.DBProxy;
using Lorvinix.Contracts.Share;
using Lorvinix.Contracts.DBProxy.V1;
using Lorvinix.ShareModule;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// The class never assigns mMgr, so a derived class must set it before any member runs.
    /// Otherwise every call fails with a NullReferenceException on the first mMgr access, even the
    /// ones that check mDBAgent for null.
    /// </summary>
    public abstract class DBArmorFunctionV1<T> where T : EntityBase, new()
    {
        /// <summary>
        /// Holds the table name, the view and disable flags, the condition entity (mCondition),
        /// default data, the subset name and the agent. Every method here reads or changes it, and
        /// no method takes a lock.
        /// </summary>
        protected DbArmorBaseV1<T> mMgr;
        /// <summary>
        /// Passes through the agent's myIdentityResult. insertByKeyAsync reads it right after a
        /// successful insertAsync, when pReturnIdentity is set, to write the new identity back into
        /// the entity.
        /// </summary>
        public object mIdentityResult
        {
            get
            {
                return this.mMgr.mDBAgent.myIdentityResult;
            }
        }
        /// <summary>
        /// Sync insert that reports with a bool and leaves its reason in mMgr.info. It has only an
        /// empty finally, so exceptions from the agent or from parameter building reach the caller
        /// instead of turning into false.
        /// </summary>
        internal bool insertByKey(T pEntity, bool pRaiseEvent, bool pNotCheckKeyExist, bool pReturnIdentity = false)
        {
            // This throws rather than returning false, so callers see the disabled case
            // differently from a duplicate key or an empty parameter set.
            if (this.mMgr.mIsDBView || this.mMgr.mDisableInsert)
            {
                throw new DBProxyException("Insert is disable");
            }
            bool result;
            try
            {
                this.mMgr.mDBAgent.clearCondition();
                // The key condition only feeds the duplicate check. With pNotCheckKeyExist true,
                // the count query is skipped and the insert runs even if the key exists.
                this.mMgr.addKeyCondition(pEntity);
                if (!pNotCheckKeyExist && this.mMgr.mDBAgent.getCount() > 0)
                {
                    this.mMgr.info = "Currently have the data, can not repeat added";
                    result = false;
                    return result;
                }
                // In joined mode the parent row goes in first through insertSecond, then the
                // subclass row through insert. If the subclass parameters fail to build, the
                // parent insert has already run by the time false is returned.
                if (this.mMgr.mDBAgent.mJoinParent)
                {
                    this.mMgr.mDBAgent.clearParameter();
                    SuccessFailResult pResult = this.mMgr.createParameterFromDataForParentClass(pEntity, true);
                    if (pResult.isTrue())
                    {
                        this.mMgr.mDBAgent.insertSecond(pReturnIdentity);
                    }
                    else
                    {
                        this.mMgr.info = "No can be inserted into the data without execution";
                        result = false;
                        return result;
                    }
                    // Parameters are cleared between the two inserts so that the parent's values
                    // are not sent again with the subclass insert.
                    this.mMgr.mDBAgent.clearParameter();
                    pResult = this.mMgr.createParameterFromDataForSubClass(pEntity, true);
                    if (pResult.isTrue())
                    {
                        this.mMgr.mDBAgent.insert(pReturnIdentity);
                    }
                    else
                    {
                        this.mMgr.info = "No can be inserted into the data without execution";
                        result = false;
                        return result;
                    }
                    // The Added event fires before affectedRecord is checked, so it is raised even
                    // when the method then returns false for zero affected rows.
                    if (pRaiseEvent)
                    {
                        this.mMgr.raiseAutoDataChangedEvent(DataRowState.Added, pEntity);
                    }
                    // affectedRecord is read after both inserts. It reflects whatever the agent
                    // recorded last, not a sum over the two commands.
                    if (this.mMgr.mDBAgent.affectedRecord > 0)
                    {
                        result = true;
                    }
                    else
                    {
                        this.mMgr.info = "Unknown error, without adding any records.";
                        result = false;
                    }
                }
                else
                {
                    this.mMgr.mDBAgent.clearParameter();
                    // In single-table mode, a parameter set that does not build means nothing is
                    // sent, and the method returns false without raising the event.
                    SuccessFailResult pResult = this.mMgr.createParameterFromData(pEntity, true);
                    if (pResult.isTrue())
                    {
                        this.mMgr.mDBAgent.insert(pReturnIdentity);
                        if (pRaiseEvent)
                        {
                            this.mMgr.raiseAutoDataChangedEvent(DataRowState.Added, pEntity);
                        }
                        if (this.mMgr.mDBAgent.affectedRecord > 0)
                        {
                            result = true;
                        }
                        else
                        {
                            this.mMgr.info = "Unknown error, without adding any records.";
                            result = false;
                        }
                    }
                    else
                    {
                        this.mMgr.info = "No can be inserted into the data without execution";
                        result = false;
                    }
                }
            }
            finally
            {
            }
            return result;
        }
        /// <summary>
        /// Builds the INSERT text without running it, using the same parent-then-subclass order as
        /// the real insert. A parameter set that does not build throws, so no SQL is produced for
        /// it. The result is a failure when the object is read-only or when building fails.
        /// </summary>
        public SuccessFailResult<string> createInsertSql(T pEntity)
        {
            // pResult collects the sub-results of the parameter builds, but it is not what the
            // method returns. The returned result carries only the SQL text or the exception
            // message.
            SuccessFailResult<string> pResult = SuccessFailResult<string>.createDoNothing();
            if (this.mMgr.mIsDBView || this.mMgr.mDisableInsert)
            {
                return SuccessFailResult<string>.createFail("Object is view or object forbid writing");
            }
            StringBuilder pSql = new StringBuilder();
            SuccessFailResult<string> result;
            try
            {
                // Conditions are cleared even though INSERT text takes none, so that leftover
                // conditions on the agent cannot feed into createInsert.
                this.mMgr.mDBAgent.clearCondition();
                if (this.mMgr.mDBAgent.mJoinParent)
                {
                    this.mMgr.mDBAgent.clearParameter();
                    pResult.addTrueSubItem(this.mMgr.createParameterFromDataForParentClass(pEntity, true).throwIfFalseOrNothing());
                    // createInsert(true) gives the parent statement and createInsert(false) the
                    // subclass one. Each is built right after its own parameter set, so the output
                    // lists the parent INSERT line first, as insertByKey runs them.
                    pSql.AppendLine(this.mMgr.mDBAgent.createInsert(true));
                    this.mMgr.mDBAgent.clearParameter();
                    pResult.addTrueSubItem(this.mMgr.createParameterFromDataForSubClass(pEntity, true).throwIfFalseOrNothing());
                    pSql.AppendLine(this.mMgr.mDBAgent.createInsert(false));
                }
                else
                {
                    this.mMgr.mDBAgent.clearParameter();
                    pResult.addTrueSubItem(this.mMgr.createParameterFromData(pEntity, true).throwIfFalseOrNothing());
                    pSql.AppendLine(this.mMgr.mDBAgent.createInsert(false));
                }
                result = SuccessFailResult<string>.createSuccess(pSql.ToString());
            }
            catch (Exception exp)
            {
                result = SuccessFailResult<string>.createFail(exp.Message);
            }
            return result;
        }
        /// <summary>
        /// Sync update by key. Unlike insertByKey, it catches every exception and turns it into
        /// false, with the exception message left in mMgr.info.
        /// </summary>
        internal bool updateByKey(T pEntity, bool pRaiseEvent)
        {
            if (this.mMgr.mIsDBView || this.mMgr.mDisableUpdate)
            {
                throw new DBProxyException("Update is disable");
            }
            bool result;
            try
            {
                this.mMgr.mDBAgent.clearCondition();
                // The key condition from pEntity is the WHERE for both the subclass and the parent
                // update. Parameters are rebuilt for each table, but the condition stays.
                this.mMgr.addKeyCondition(pEntity);
                if (this.mMgr.mDBAgent.mJoinParent)
                {
                    this.mMgr.mDBAgent.clearParameter();
                    // The subclass columns are updated first. If its parameters do not build, the
                    // update call is skipped, but the parent update may still run below.
                    SuccessFailResult subResult = this.mMgr.createParameterFromDataForSubClass(pEntity, false);
                    if (subResult.isTrue())
                    {
                        // A failing update result throws here and lands in the catch, so the
                        // method returns false with the failure message in info.
                        this.mMgr.mDBAgent.update().throwIfFalse();
                    }
                    this.mMgr.mDBAgent.clearParameter();
                    SuccessFailResult parentResult = this.mMgr.createParameterFromDataForParentClass(pEntity, false);
                    // When the parent's parameters do not build, the parent update is skipped
                    // quietly. The method can still return true when the child update ran.
                    if (parentResult.isTrue())
                    {
                        this.mMgr.mDBAgent.updateSecondObject();
                    }
                    else if (!subResult.isTrue())
                    {
                        this.mMgr.info = "No content is changed, the modification is ignored";
                        result = false;
                        return result;
                    }
                    if (pRaiseEvent)
                    {
                        this.mMgr.raiseAutoDataChangedEvent(DataRowState.Modified, pEntity);
                    }
                    // The Modified event is raised before this check. In joined mode
                    // affectedRecord comes from whichever update ran last.
                    if (this.mMgr.mDBAgent.affectedRecord > 0)
                    {
                        result = true;
                    }
                    else
                    {
                        this.mMgr.info = "No matching record exists,the modification is ignored";
                        result = false;
                    }
                }
                else
                {
                    // A parameter set that does not build, meaning no changed content, returns
                    // false and sends no command.
                    this.mMgr.mDBAgent.clearParameter();
                    SuccessFailResult pResult = this.mMgr.createParameterFromData(pEntity, false);
                    if (pResult.isTrue())
                    {
                        this.mMgr.mDBAgent.update().throwIfFalse();
                        if (pRaiseEvent)
                        {
                            this.mMgr.raiseAutoDataChangedEvent(DataRowState.Modified, pEntity);
                        }
                        if (this.mMgr.mDBAgent.affectedRecord > 0)
                        {
                            result = true;
                        }
                        else
                        {
                            this.mMgr.info = "No matching record exists,the modification is ignored";
                            result = false;
                        }
                    }
                    else
                    {
                        this.mMgr.info = "No content is changed, the modification is ignored";
                        result = false;
                    }
                }
            }
            catch (Exception ex)
            {
                this.mMgr.info = ex.Message;
                result = false;
            }
            finally
            {
            }
            return result;
        }
        /// <summary>
        /// Truncates the manager's own table by passing mTableName to the overload below.
        /// </summary>
        public void TruncateTable()
        {
            this.TruncateTable(this.mMgr.mTableName);
        }
        /// <summary>
        /// Takes any table name, but the view and delete-disabled checks come from this object's
        /// flags. It throws on those flags and raises no change event.
        /// </summary>
        public void TruncateTable(string pTableName)
        {
            if (this.mMgr.mIsDBView || this.mMgr.mDisableDelete)
            {
                throw new DBProxyException("The object does not support this operation or the deletion function is disabled.");
            }
            this.mMgr.mDBAgent.TruncateTable(pTableName);
        }
        /// <summary>
        /// Key delete that reports through SuccessFailResult. When the flags forbid deleting, it
        /// returns a do-nothing result instead of throwing, unlike deleteByUnique and
        /// deleteByConditionName.
        /// </summary>
        internal SuccessFailResult deleteByKeyInternalWR(T pEntity, bool pRaiseEvent)
        {
            SuccessFailResult result;
            if (this.mMgr.mIsDBView || this.mMgr.mDisableDelete)
            {
                result = SuccessFailResult.createDoNothingResult("Delete is disable");
            }
            else
            {
                try
                {
                    this.mMgr.mDBAgent.clearCondition();
                    this.mMgr.addKeyCondition(pEntity);
                    // delete removes the subclass row first, then deleteSecond removes the parent
                    // row. This is the reverse of insertByKey, which writes the parent first.
                    this.mMgr.mDBAgent.delete();
                    if (this.mMgr.mDBAgent.mJoinParent)
                    {
                        this.mMgr.mDBAgent.deleteSecond();
                    }
                    // The Deleted event fires before affectedRecord is checked, so it is also
                    // raised when no row matched.
                    if (pRaiseEvent)
                    {
                        this.mMgr.raiseAutoDataChangedEvent(DataRowState.Deleted, pEntity);
                    }
                    if (this.mMgr.mDBAgent.affectedRecord > 0)
                    {
                        result = SuccessFailResult.mSuccessResult;
                    }
                    else
                    {
                        this.mMgr.info = "No matching record exists, so deletion is ignored";
                        result = SuccessFailResult.createFailResult(this.mMgr.info);
                    }
                }
                catch (Exception ex)
                {
                    // Exceptions become a failure result, so deleteByKey and deleteByKeyWR never
                    // throw for agent errors; they only compare mResult with success.
                    result = SuccessFailResult.createFailResultAutoConcat("deleteByKeyInternal failed", ex);
                }
            }
            return result;
        }
        /// <summary>
        /// Uses mMgr.mCondition as the key source and always raises the event. A do-nothing result
        /// from a disabled object becomes false here.
        /// </summary>
        public bool deleteByKey()
        {
            return this.deleteByKeyInternalWR(this.mMgr.mCondition, true).mResult == EMSuccessFail.success;
        }
        public bool deleteByKey(T pEntity, bool pRaiseEvent)
        {
            return this.deleteByKeyInternalWR(pEntity, pRaiseEvent).mResult == EMSuccessFail.success;
        }
        public SuccessFailResult deleteByKeyWR()
        {
            return this.deleteByKeyInternalWR(this.mMgr.mCondition, true);
        }
        /// <summary>
        /// Builds the condition from mCondition's unique fields. pUniqueName picks a named unique
        /// set, and an empty name is passed on unchanged. Disabled objects and a null agent throw.
        /// </summary>
        public bool deleteByUnique(string pUniqueName = "")
        {
            if (this.mMgr.mIsDBView || this.mMgr.mDisableDelete)
            {
                throw new DBProxyException("Delete is disable");
            }
            if (this.mMgr.mDBAgent == null)
            {
                throw new NullReferenceException("An empty DBAgent object cannot be passed here");
            }
            this.mMgr.mDBAgent.clearCondition();
            this.mMgr.addConditionByUniqueFields(this.mMgr.mCondition, pUniqueName);
            this.mMgr.mDBAgent.delete(this.mMgr.mTableName);
            // The event is raised with a null entity and before the affected count is checked, so
            // listeners get no row data and are notified even when nothing was deleted.
            this.mMgr.raiseAutoDataChangedEvent(DataRowState.Deleted, null);
            bool result;
            if (this.mMgr.mDBAgent.affectedRecord > 0)
            {
                result = true;
            }
            else
            {
                this.mMgr.info = "No matching record exists, so deletion is ignored";
                result = false;
            }
            return result;
        }
        /// <summary>
        /// Does not clear conditions first. Any conditions already on the agent stay, and a
        /// non-empty pConditionName adds its named condition on top, so the delete matches rows
        /// that meet all of them.
        /// </summary>
        public bool deleteByConditionName(string pConditionName = null)
        {
            if (this.mMgr.mIsDBView || this.mMgr.mDisableDelete)
            {
                throw new DBProxyException("Delete is disable");
            }
            if (this.mMgr.mDBAgent == null)
            {
                throw new NullReferenceException("An empty DBAgent object cannot be passed here");
            }
            if (!string.IsNullOrEmpty(pConditionName))
            {
                this.mMgr.addNameDefindCondition(pConditionName);
            }
            this.mMgr.mDBAgent.delete(this.mMgr.mTableName);
            this.mMgr.raiseAutoDataChangedEvent(DataRowState.Deleted, null);
            bool result;
            if (this.mMgr.mDBAgent.affectedRecord > 0)
            {
                result = true;
            }
            else
            {
                this.mMgr.info = "No matching record exists, so deletion is ignored";
                result = false;
            }
            return result;
        }
        /// <summary>
        /// With a null name, only the conditions already placed on the agent decide which rows are
        /// deleted. If none are set, the delete has no condition.
        /// </summary>
        public bool deleteByOuterCondition()
        {
            return this.deleteByConditionName(null);
        }
        /// <summary>
        /// The non-truncate path ignores the boolean that deleteByConditionName returns, so an
        /// empty table still gives success. It first clears any conditions left on the agent, so it
        /// removes all rows.
        /// </summary>
        public SuccessFailResult deleteAll(bool pTruncate = false)
        {
            SuccessFailResult result;
            try
            {
                // Truncating goes through TruncateTable, so the view and delete-disabled checks
                // apply, and it raises no change event.
                if (pTruncate)
                {
                    this.TruncateTable();
                }
                else
                {
                    this.mMgr.mDBAgent.clearCondition();
                    this.deleteByConditionName(null);
                }
                result = SuccessFailResult.mSuccess;
            }
            catch (Exception pExp)
            {
                // This catch also takes the DBProxyException thrown on the view or disabled flags,
                // so deleteAll always returns a result and never throws.
                result = SuccessFailResult.createExceptionFail(pExp);
            }
            return result;
        }
        /// <summary>
        /// Overload with an empty subset name.
        /// </summary>
        public Task<SuccessFailResult<List<T>>> getPageListByConditionFieldsV1Async()
        {
            return this.getPageListByConditionFieldsV1Async(string.Empty);
        }
        /// <summary>
        /// Sets the subset and the conditions, then pages through execGetPageListAsync. It passes
        /// pSubsetName on, so mSubsetName keeps it when the select list is built.
        /// </summary>
        public virtual async Task<SuccessFailResult<List<T>>> getPageListByConditionFieldsV1Async(string pSubsetName)
        {
            SuccessFailResult<List<T>> result;
            try
            {
                if (this.mMgr.mDBAgent == null)
                {
                    throw new NullReferenceException("分页读取不能传递为空的DBAgent对像");
                }
                this.mMgr.mSubsetName = pSubsetName;
                this.mMgr.addConditionFromInnerConditionBySetFields();
                result = await this.execGetPageListAsync(pSubsetName);
            }
            catch (Exception exp)
            {
                result = SuccessFailResult<List<T>>.createResultByException(exp);
            }
            return result;
        }
        public Task<SuccessFailResult<List<T>>> getPageListByOuterConditionV1Async()
        {
            return this.getPageListByOuterConditionV1Async(string.Empty);
        }
        /// <summary>
        /// Runs the sync page read on the calling thread and wraps the list in a completed task.
        /// Any exception, including a null agent, comes back as a failed result rather than a
        /// faulted task.
        /// </summary>
        public virtual Task<SuccessFailResult<List<T>>> getPageListByOuterConditionV1Async(string pSubsetName)
        {
            Task<SuccessFailResult<List<T>>> result;
            try
            {
                result = Task.FromResult<SuccessFailResult<List<T>>>(SuccessFailResult<List<T>>.createSuccess(this.getPageListByOuterCondition(pSubsetName)));
            }
            catch (Exception exp)
            {
                result = Task.FromResult<SuccessFailResult<List<T>>>(SuccessFailResult<List<T>>.createResultByException(exp));
            }
            return result;
        }
        public List<T> getPageListByOuterCondition()
        {
            return this.getPageListByOuterCondition(string.Empty);
        }
        /// <summary>
        /// Reads the current page with whatever conditions are already on the agent. It sets
        /// mSubsetName, adds the select list, runs readPage and maps each row, closing the reader
        /// in every case.
        /// </summary>
        public virtual List<T> getPageListByOuterCondition(string pSubsetName)
        {
            if (this.mMgr.mDBAgent == null)
            {
                throw new NullReferenceException("An empty DBAgent object cannot be passed here");
            }
            // mSubsetName has to be set before addSelectFromData, which builds the select list for
            // it.
            this.mMgr.mSubsetName = pSubsetName;
            DbDataReader pReader = null;
            List<T> result;
            try
            {
                this.mMgr.addSelectFromData();
                pReader = this.mMgr.mDBAgent.readPage(this.mMgr.mTableName);
                List<T> pList = new List<T>();
                // Row numbers continue across pages: pageNow is zero-based, so with pageSize 20
                // and pageNow 2, rowIndex starts at 40 and the pre-increment numbers the rows 41
                // to 60.
                int rowIndex = this.mMgr.mDBAgent.pageSize * this.mMgr.mDBAgent.pageNow;
                if (pReader.HasRows)
                {
                    while (pReader.Read())
                    {
                        pList.Add(this.mMgr.loadOneFromReader(pReader, ++rowIndex));
                    }
                }
                result = pList;
            }
            finally
            {
                // This runs even when readPage throws. pReader is then still null when it reaches
                // closeReader.
                this.mMgr.mDBAgent.closeReader(pReader);
            }
            return result;
        }
        /// <summary>
        /// Moves the agent to the first page, then reads it.
        /// </summary>
        public List<T> getFirstPage(string pSubsetName = "")
        {
            this.mMgr.mDBAgent.flipFirstPage();
            return this.getPageListByOuterCondition(pSubsetName);
        }
        /// <summary>
        /// pPageIndex is zero-based. With pageCount 5, index 3 sets pageNow to 3, index -1 goes to
        /// the first page and index 7 goes to the last. With pageCount 0, index 0 takes the
        /// last-page branch.
        /// </summary>
        public List<T> getNumberPage(int pPageIndex, string pSubsetName = "")
        {
            if (pPageIndex >= 0 && pPageIndex < this.mMgr.mDBAgent.pageCount)
            {
                this.mMgr.mDBAgent.pageNow = pPageIndex;
            }
            else if (pPageIndex < 0)
            {
                return this.getFirstPage(pSubsetName);
            }
            else if (pPageIndex >= this.mMgr.mDBAgent.pageCount)
            {
                return this.getLastPage(pSubsetName);
            }
            return this.getPageListByOuterCondition(pSubsetName);
        }
        /// <summary>
        /// Moves the agent's page position back, then rereads with the current conditions. The page
        /// move is up to flipPreviousPage.
        /// </summary>
        public List<T> getPreviousPage(string pSubsetName = "")
        {
            this.mMgr.mDBAgent.flipPreviousPage();
            return this.getPageListByOuterCondition(pSubsetName);
        }
        /// <summary>
        /// Moves the agent's page position forward, then rereads with the current conditions.
        /// </summary>
        public List<T> getNextPage(string pSubsetName = "")
        {
            this.mMgr.mDBAgent.flipNextPage();
            return this.getPageListByOuterCondition(pSubsetName);
        }
        public List<T> getLastPage(string pSubsetName = "")
        {
            this.mMgr.mDBAgent.flipLastPage();
            return this.getPageListByOuterCondition(pSubsetName);
        }
        /// <summary>
        /// These paging properties only pass the agent's values through, so they change when any
        /// paging call on this object moves the page.
        /// </summary>
        public bool pageBof
        {
            get
            {
                return this.mMgr.mDBAgent.pageBof;
            }
        }
        public bool pageEof
        {
            get
            {
                return this.mMgr.mDBAgent.pageEof;
            }
        }
        public int currentPageSize
        {
            get
            {
                return this.mMgr.mDBAgent.currentPageSize;
            }
        }
        public int pageCount
        {
            get
            {
                return this.mMgr.mDBAgent.pageCount;
            }
        }
        /// <summary>
        /// Exposes pageNow, which getNumberPage treats as zero-based.
        /// </summary>
        public int pageIndex
        {
            get
            {
                return this.mMgr.mDBAgent.pageNow;
            }
        }
        /// <summary>
        /// Async page read that returns failures instead of throwing. A failed or do-nothing reader
        /// result throws inside and is turned into an exception failure by the outer catch.
        /// </summary>
        public async Task<SuccessFailResult<List<T>>> execGetPageListAsync(string pSubsetName = "")
        {
            DbDataReader pReader = null;
            SuccessFailResult<List<T>> result;
            try
            {
                try
                {
                    this.mMgr.mSubsetName = pSubsetName;
                    this.mMgr.addSelectFromData();
                    SuccessFailResult<DbDataReader> pReadResult = (await this.mMgr.mDBAgent.getPageReaderAsync(this.mMgr.mTableName)).throwIfFalseOrNothing<DbDataReader>();
                    pReader = pReadResult.mValue;
                    List<T> pList = new List<T>();
                    // Row numbering works as in getPageListByOuterCondition, so sync and async
                    // page reads give the same numbers for the same page.
                    int rowIndex = this.mMgr.mDBAgent.pageSize * this.mMgr.mDBAgent.pageNow;
                    if (pReader.HasRows)
                    {
                        while (pReader.Read())
                        {
                            pList.Add(this.mMgr.loadOneFromReader(pReader, ++rowIndex));
                        }
                    }
                    result = SuccessFailResult<List<T>>.createSuccess(pList);
                }
                finally
                {
                    this.mMgr.mDBAgent.closeReader(pReader);
                }
            }
            catch (Exception exp)
            {
                result = SuccessFailResult<List<T>>.createExceptionFail(exp);
            }
            return result;
        }
        /// <summary>
        /// Replaces all conditions with the key condition from pKey, then counts. The key condition
        /// stays on the agent afterwards.
        /// </summary>
        internal bool existByKey(T pKey)
        {
            this.mMgr.mDBAgent.clearCondition();
            this.mMgr.addKeyCondition(pKey);
            return this.mMgr.mDBAgent.getCount() > 0;
        }
        public bool existByKey()
        {
            return this.existByKey(this.mMgr.mCondition);
        }
        /// <summary>
        /// Counts with whatever conditions are already on the agent, adding and clearing none.
        /// </summary>
        public int getRecordCount()
        {
            int num;
            try
            {
                num = this.mMgr.mDBAgent.getCount();
            }
            finally
            {
            }
            return num;
        }
        /// <summary>
        /// Clears conditions and counts rows that match pData's unique fields. pUniqueName picks
        /// which unique set applies.
        /// </summary>
        public bool existByUnique(T pData, string pUniqueName = "")
        {
            this.mMgr.mDBAgent.clearCondition();
            this.mMgr.addConditionByUniqueFields(pData, pUniqueName);
            return this.mMgr.mDBAgent.getCount() > 0;
        }
        public bool existByUnique(string pUniqueName = "")
        {
            return this.existByUnique(this.mMgr.mCondition, pUniqueName);
        }
        /// <summary>
        /// Appends the named condition to the existing ones rather than replacing them. An empty
        /// name counts with the current conditions alone.
        /// </summary>
        public bool existByCondition(string pConditionName = "")
        {
            if (!string.IsNullOrEmpty(pConditionName))
            {
                this.mMgr.addNameDefindCondition(pConditionName);
            }
            bool result;
            try
            {
                result = this.mMgr.mDBAgent.getCount() > 0;
            }
            finally
            {
            }
            return result;
        }
        /// <summary>
        /// Counts other rows that share pData's unique values. The condition builder leaves out
        /// pData's own key, so a record does not count as a duplicate of itself.
        /// </summary>
        public bool existByUniqueExcludeSelf(T pData)
        {
            this.mMgr.mDBAgent.clearCondition();
            this.mMgr.addConditionByUniqueExculdeKey(pData);
            return this.mMgr.mDBAgent.getCount() > 0;
        }
        public bool existByUniqueExcludeSelf()
        {
            return this.existByUniqueExcludeSelf(this.mMgr.mCondition);
        }
        /// <summary>
        /// execGetList calls this with null, so the sampling count uses exactly the conditions the
        /// read will use.
        /// </summary>
        public int getCount(string pConditionName = null)
        {
            if (!string.IsNullOrEmpty(pConditionName))
            {
                this.mMgr.addNameDefindCondition(pConditionName);
            }
            return this.mMgr.mDBAgent.getCount();
        }
        /// <summary>
        /// Reads one row using the select list, conditions and top amount its callers set up
        /// beforehand.
        /// </summary>
        internal virtual async Task<SuccessFailResult<T>> readOneAsync()
        {
            DbDataReader pReader = null;
            SuccessFailResult<T> result;
            try
            {
                try
                {
                    SuccessFailResult<DbDataReader> pReadResult = (await this.mMgr.mDBAgent.getReaderAsync(this.mMgr.mTableName)).throwIfFalseOrNothing<DbDataReader>();
                    pReader = pReadResult.mValue;
                    // No match is a success that holds default(T) plus an info message, so callers
                    // must check the value for null rather than the result state.
                    if (!pReader.HasRows)
                    {
                        this.mMgr.info = "No matching record.";
                        SuccessFailResult<T> pResult = SuccessFailResult<T>.createSuccess(default(T));
                        result = pResult.setInfo(this.mMgr.info);
                    }
                    else
                    {
                        // Only the first row is read, and it is numbered 0.
                        pReader.Read();
                        result = SuccessFailResult<T>.createSuccess(this.mMgr.loadOneFromReader(pReader, 0));
                    }
                }
                finally
                {
                    this.mMgr.mDBAgent.closeReader(pReader);
                }
            }
            catch (Exception exp)
            {
                // The label passed into the failure text is readerSecondAsync, not this method's
                // name.
                result = SuccessFailResult<T>.createExceptionFail("readerSecondAsync", exp);
            }
            return result;
        }
        /// <summary>
        /// Rebuilds the select list but keeps the current conditions, so it returns the first row
        /// matching whatever conditions are already on the agent.
        /// </summary>
        public virtual Task<SuccessFailResult<T>> getOneByOuterConditionV1Async()
        {
            Task<SuccessFailResult<T>> result;
            if (this.mMgr.mDBAgent == null)
            {
                result = Task.FromResult<SuccessFailResult<T>>(SuccessFailResult<T>.createFail("此处不能传递为空的DBAgent对像"));
            }
            else
            {
                this.mMgr.mDBAgent.clearSelect();
                this.mMgr.addSelectFromData();
                this.mMgr.mDBAgent.mTopAmount = 1;
                result = this.readOneAsync();
            }
            return result;
        }
        /// <summary>
        /// Adds the set condition fields to the existing conditions without clearing them first.
        /// Exceptions thrown before the read starts come back as a completed task holding a
        /// failure.
        /// </summary>
        public virtual Task<SuccessFailResult<T>> getOneByConditionFieldV1Async()
        {
            Task<SuccessFailResult<T>> result;
            try
            {
                this.mMgr.addConditionFromInnerConditionBySetFields().throwIfFalse();
                this.mMgr.mDBAgent.mTopAmount = 1;
                result = this.readOneAsync();
            }
            catch (Exception pExp)
            {
                result = Task.FromResult<SuccessFailResult<T>>(SuccessFailResult<T>.createResultByException(pExp));
            }
            return result;
        }
        /// <summary>
        /// Names the condition fields first, so the condition built next uses exactly
        /// pConditionField.
        /// </summary>
        public virtual Task<SuccessFailResult<T>> getOneByConditionFieldV1Async(string[] pConditionField)
        {
            Task<SuccessFailResult<T>> result;
            try
            {
                this.mMgr.setInnerConditionFields(pConditionField);
                this.mMgr.addConditionFromInnerConditionBySetFields().throwIfFalse();
                this.mMgr.mDBAgent.mTopAmount = 1;
                result = this.readOneAsync();
            }
            catch (Exception pExp)
            {
                result = Task.FromResult<SuccessFailResult<T>>(SuccessFailResult<T>.createResultByException(pExp));
            }
            return result;
        }
        /// <summary>
        /// A null agent and an empty name give completed tasks with fail and do-nothing results.
        /// </summary>
        public virtual Task<SuccessFailResult<T>> getOneByDefindConditionV1Async(string pConditionDefindName)
        {
            Task<SuccessFailResult<T>> result;
            if (this.mMgr.mDBAgent == null)
            {
                result = Task.FromResult<SuccessFailResult<T>>(SuccessFailResult<T>.createFail("此处不能传递为空的DBAgent对像"));
            }
            else if (string.IsNullOrEmpty(pConditionDefindName))
            {
                result = Task.FromResult<SuccessFailResult<T>>(SuccessFailResult<T>.createDoNothing("pConditionDefindName cannot be null or empty"));
            }
            else
            {
                this.mMgr.mDBAgent.clearSelect();
                this.mMgr.addSelectFromData();
                // A failed defined condition throws here to the caller. The method is not async
                // and has no catch, unlike the two checks above.
                this.mMgr.addConditionByDefindFromInnerCondition(pConditionDefindName).throwIfFalse();
                this.mMgr.mDBAgent.mTopAmount = 1;
                result = this.readOneAsync();
            }
            return result;
        }
        /// <summary>
        /// Because this method is async, an exception while the conditions are built ends up in the
        /// returned task rather than being thrown at the call.
        /// </summary>
        internal virtual async Task<SuccessFailResult<T>> getOneByUniqueAsync(T pCondition, string pUniqueName = "")
        {
            this.mMgr.mDBAgent.clearCondition();
            this.mMgr.addConditionByUniqueField(pCondition, pUniqueName);
            this.mMgr.mDBAgent.mTopAmount = 1;
            this.mMgr.mDBAgent.clearSelect();
            // The select list is cleared and rebuilt through addSelectFromDataInner, as
            // getOneByKeyAsync also does, rather than through addSelectFromData.
            this.mMgr.addSelectFromDataInner();
            SuccessFailResult<T> result = await this.readOneAsync();
            return result;
        }
        /// <summary>
        /// Clears conditions and uses only the key fields of pCondition. A key condition that fails
        /// to build throws and is returned as an exception failure.
        /// </summary>
        internal virtual async Task<SuccessFailResult<T>> getOneByKeyAsync(T pCondition)
        {
            SuccessFailResult<T> result;
            try
            {
                this.mMgr.mDBAgent.clearCondition();
                this.mMgr.addConditionByKeyField(pCondition).throwIfFalse();
                this.mMgr.mDBAgent.mTopAmount = 1;
                this.mMgr.mDBAgent.clearSelect();
                this.mMgr.addSelectFromDataInner();
                result = await this.readOneAsync();
            }
            catch (Exception exp)
            {
                result = SuccessFailResult<T>.createExceptionFail(exp);
            }
            return result;
        }
        /// <summary>
        /// Sync key read that gives default(T) and an info message when no row matches. The select
        /// list is added without clearSelect, and the found row is numbered 1.
        /// </summary>
        internal virtual T getOneByKey(T pKeys, string pSubsetName = "")
        {
            DbDataReader pReader = null;
            T result;
            try
            {
                this.mMgr.mDBAgent.clearCondition();
                this.mMgr.addKeyCondition(pKeys);
                this.mMgr.addSelectFromData();
                this.mMgr.mDBAgent.mTopAmount = 1;
                pReader = this.mMgr.mDBAgent.getReader(this.mMgr.mTableName);
                if (pReader.HasRows)
                {
                    pReader.Read();
                    result = this.mMgr.loadOneFromReader(pReader, 1);
                }
                else
                {
                    this.mMgr.info = "The record for the specified condition does not exist.";
                    result = default(T);
                }
            }
            finally
            {
                this.mMgr.mDBAgent.closeReader(pReader);
            }
            return result;
        }
        /// <summary>
        /// Like getOneByKey but keyed on the unique fields of pData. The select list is cleared
        /// first, and errors other than no match throw to the caller.
        /// </summary>
        internal virtual T getOneByUnique(T pData, string pSubsetName = "", string pUniqueName = "")
        {
            DbDataReader pReader = null;
            T result;
            try
            {
                this.mMgr.mDBAgent.clearCondition();
                this.mMgr.addConditionByUniqueFields(pData, pUniqueName);
                this.mMgr.mDBAgent.clearSelect();
                this.mMgr.addSelectFromData();
                this.mMgr.mDBAgent.mTopAmount = 1;
                pReader = this.mMgr.mDBAgent.getReader(this.mMgr.mTableName);
                if (pReader.HasRows)
                {
                    pReader.Read();
                    result = this.mMgr.loadOneFromReader(pReader, 1);
                }
                else
                {
                    this.mMgr.info = "The record for the specified condition does not exist.";
                    result = default(T);
                }
            }
            finally
            {
                this.mMgr.mDBAgent.closeReader(pReader);
            }
            return result;
        }
        /// <summary>
        /// Keeps existing conditions and appends the named one, then reads the top row, numbered 0.
        /// It throws on a null agent instead of returning null.
        /// </summary>
        public virtual T getOneByConditionName(string pConditionName = "", string pSubsetName = "")
        {
            if (this.mMgr.mDBAgent == null)
            {
                throw new NullReferenceException("An empty DBAgent object cannot be passed here");
            }
            DbDataReader pReader = null;
            T result;
            try
            {
                this.mMgr.addSelectFromData();
                if (!string.IsNullOrEmpty(pConditionName))
                {
                    this.mMgr.addNameDefindCondition(pConditionName);
                }
                this.mMgr.mDBAgent.mTopAmount = 1;
                pReader = this.mMgr.mDBAgent.getReader(this.mMgr.mTableName);
                if (pReader.HasRows)
                {
                    pReader.Read();
                    result = this.mMgr.loadOneFromReader(pReader, 0);
                }
                else
                {
                    this.mMgr.info = "The record for the specified condition does not exist.";
                    result = default(T);
                }
            }
            finally
            {
                this.mMgr.mDBAgent.closeReader(pReader);
            }
            return result;
        }
        /// <summary>
        /// Returns failures for a null agent or when mUseOriginalValue is off, before touching
        /// conditions.
        /// </summary>
        [Obsolete("使用getOneByConditionName或其他代替")]
        public async Task<SuccessFailResult<T>> getOneByAutoConditionAsync(string pSubsetName = "")
        {
            if (this.mMgr.mDBAgent == null)
            {
                return SuccessFailResult<T>.createFail("mDBAgent对像不能为空{09B07699-A29B-4C99-BC03-1A8D0BCA9CE0}");
            }
            if (!this.mMgr.mUseOriginalValue)
            {
                return SuccessFailResult<T>.createFail("未定义或开启mUseOriginalValue的数据对像不能使用AutoCondition");
            }
            SuccessFailResult<T> result;
            try
            {
                this.mMgr.mDBAgent.clearSelect();
                this.mMgr.addSelectFromData(pSubsetName);
                this.mMgr.mDBAgent.clearCondition();
                // An auto condition that builds nothing counts as an error here, so the method
                // never reads with empty conditions.
                this.mMgr.addConditionByAutoCheckFromInnerCondition().throwIfFalseOrNothing();
                this.mMgr.mDBAgent.mTopAmount = 1;
                result = await this.readOneAsync();
            }
            catch (Exception ex)
            {
                result = SuccessFailResult<T>.createResultByException("getOneByAutoConditionAsync", ex);
            }
            return result;
        }
        /// <summary>
        /// If the auto condition gives fail or do-nothing, that result is converted and returned
        /// and no read is run.
        /// </summary>
        [Obsolete("由于AutoCondition会导致条件不确定性,将淘汰")]
        public async Task<SuccessFailResult<List<T>>> getListByAutoConditionAsync(string pSubsetName = "")
        {
            SuccessFailResult<List<T>> result;
            try
            {
                this.mMgr.mDBAgent.clearCondition();
                this.mMgr.mSubsetName = pSubsetName;
                SuccessFailResult pConditionResult = this.mMgr.addConditionByAutoCheckFromInnerCondition();
                if (pConditionResult.isFalseOrNothing())
                {
                    result = pConditionResult.toSuccessFailResult<List<T>>();
                }
                else
                {
                    result = await this.execGetListAsync();
                }
            }
            catch (Exception pExp)
            {
                result = SuccessFailResult<List<T>>.createExceptionFail("getListByAutoConditionAsync", pExp);
            }
            return result;
        }
        /// <summary>
        /// Same guard as above but with the set condition fields. The method has no catch, so
        /// exceptions end up in the returned task.
        /// </summary>
        [Obsolete("替换为getListByConditionFieldV1Async")]
        public async Task<SuccessFailResult<List<T>>> getListByNeedConditionAsync()
        {
            this.mMgr.mDBAgent.clearCondition();
            SuccessFailResult pConditionResult = this.mMgr.addConditionFromInnerConditionBySetFields();
            SuccessFailResult<List<T>> result;
            if (pConditionResult.isFalseOrNothing())
            {
                result = pConditionResult.toSuccessFailResult<List<T>>();
            }
            else
            {
                result = await this.execGetListAsync();
            }
            return result;
        }
        /// <summary>
        /// Forwards with an empty subset name.
        /// </summary>
        [Obsolete("使用getListByDefindConditionV1Async替换")]
        public virtual Task<SuccessFailResult<List<T>>> getListByConditionAsync(string pConditionName)
        {
            return this.getListByDefindConditionV1Async(pConditionName, "");
        }
        public Task<SuccessFailResult<List<T>>> getListBySetConditionFieldV1Async()
        {
            return this.getListBySetConditionFieldV1Async(string.Empty);
        }
        /// <summary>
        /// Adds the set-field conditions without clearing the existing ones. The returned result of
        /// addConditionFromInnerConditionBySetFields is not checked, and the list read runs in any
        /// case.
        /// </summary>
        public virtual Task<SuccessFailResult<List<T>>> getListBySetConditionFieldV1Async(string pSubsetName)
        {
            this.mMgr.mSubsetName = pSubsetName;
            this.mMgr.addConditionFromInnerConditionBySetFields();
            return this.execGetListAsync();
        }
        public Task<SuccessFailResult<List<T>>> getListBySetConditionFieldV1Async(string[] pConditionField)
        {
            return this.getListBySetConditionFieldV1Async(pConditionField, string.Empty);
        }
        /// <summary>
        /// Exceptions raised while the condition fields are set or the conditions built are
        /// returned as a completed failed task. Errors inside the read come back through
        /// execGetList's own result.
        /// </summary>
        public virtual Task<SuccessFailResult<List<T>>> getListBySetConditionFieldV1Async(string[] pConditionField, string pSubsetName)
        {
            Task<SuccessFailResult<List<T>>> result;
            try
            {
                this.mMgr.mSubsetName = pSubsetName;
                this.mMgr.setInnerConditionFields(pConditionField);
                this.mMgr.addConditionFromInnerConditionBySetFields();
                result = this.execGetListAsync();
            }
            catch (Exception pExp)
            {
                result = Task.FromResult<SuccessFailResult<List<T>>>(SuccessFailResult<List<T>>.createResultByException(pExp));
            }
            return result;
        }
        public Task<SuccessFailResult<List<T>>> getListByDefindConditionV1Async(string pConditionName)
        {
            return this.getListByDefindConditionV1Async(pConditionName, string.Empty);
        }
        /// <summary>
        /// Throws on a null agent, a failed condition, or a failed or do-nothing read, and
        /// otherwise returns the bare list.
        /// </summary>
        [Obsolete("使用getListByDefindConditionV1代替")]
        public virtual List<T> getListByDefindConditionName(string pConditionName, string pSubsetName)
        {
            if (this.mMgr.mDBAgent == null)
            {
                throw new NullReferenceException("An empty DBAgent object cannot be passed here");
            }
            this.mMgr.addConditionByDefindFromInnerCondition(pConditionName).throwIfFalse();
            SuccessFailResult<List<T>> obj = this.execGetList().throwIfFalseOrNothing<List<T>>();
            return obj.mValue;
        }
        /// <summary>
        /// Sets the subset, then appends the defined condition. Its result is not checked, unlike
        /// in getListByDefindConditionName, so the read runs with whatever conditions the agent
        /// holds.
        /// </summary>
        public SuccessFailResult<List<T>> getListByDefindConditionV1(string pConditionName, string pSubsetName)
        {
            this.mMgr.mSubsetName = pSubsetName;
            this.mMgr.addConditionByDefindFromInnerCondition(pConditionName);
            return this.execGetList();
        }
        public Task<SuccessFailResult<List<T>>> getListByDefindConditionV1Async(string pConditionName, string pSubsetName)
        {
            this.mMgr.mSubsetName = pSubsetName;
            this.mMgr.addConditionByDefindFromInnerCondition(pConditionName);
            return this.execGetListAsync();
        }
        /// <summary>
        /// Reads with the conditions already on the agent and only sets which subset to select.
        /// </summary>
        public SuccessFailResult<List<T>> getListByOutConditionV1(string pSubsetName = "")
        {
            this.mMgr.mSubsetName = pSubsetName;
            return this.execGetList();
        }
        public Task<SuccessFailResult<List<T>>> getListByOutConditionV1Async(string pSubsetName = "")
        {
            this.mMgr.mSubsetName = pSubsetName;
            return this.execGetListAsync();
        }
        public Task<SuccessFailResult<List<T>>> getListByOuterConditionAsync()
        {
            return this.execGetListAsync();
        }
        public SuccessFailResult<List<T>> getListByOuterCondition()
        {
            return this.execGetList();
        }
        /// <summary>
        /// Goes through getListByDefindConditionName with an empty condition name and catches its
        /// throws, turning them into a failed result.
        /// </summary>
        [Obsolete("使用getListByOutConditionV1Async替换")]
        public SuccessFailResult<List<T>> getListByOuterCondition(string pSubsetName)
        {
            SuccessFailResult<List<T>> result;
            try
            {
                result = SuccessFailResult<List<T>>.createSuccess(this.getListByDefindConditionName("", pSubsetName));
            }
            catch (Exception pExp)
            {
                result = SuccessFailResult<List<T>>.createResultByException(pExp);
            }
            return result;
        }
        [Obsolete("使用getListByDefindConditionV1Async替换")]
        public SuccessFailResult<List<T>> getListByConditionName(string pConditionName)
        {
            SuccessFailResult<List<T>> result;
            try
            {
                result = SuccessFailResult<List<T>>.createSuccess(this.getListByDefindConditionName(pConditionName, ""));
            }
            catch (Exception pExp)
            {
                result = SuccessFailResult<List<T>>.createResultByException(pExp);
            }
            return result;
        }
        /// <summary>
        /// Wraps the list from getListByDefindConditionName in a DBList. Any failure there throws
        /// out of these methods.
        /// </summary>
        public virtual DBList<T> getDBListByOuterCondition()
        {
            return this.getDBListByConditionName("");
        }
        public virtual DBList<T> getDBListByConditionName(string pConditionName)
        {
            return this.getDBListByConditionName(pConditionName, "");
        }
        public virtual DBList<T> getDBListByConditionName(string pConditionName, string pSubsetName)
        {
            return new DBList<T>(this.getListByDefindConditionName(pConditionName, pSubsetName));
        }
        /// <summary>
        /// Throws when getAllListV1 gives a fail or do-nothing result.
        /// </summary>
        [Obsolete("使用getAllListV1替换")]
        public List<T> getAllList(string pSubsetName = "")
        {
            SuccessFailResult<List<T>> result = this.getAllListV1(pSubsetName).throwIfFalseOrNothing<List<T>>();
            return result.mValue;
        }
        /// <summary>
        /// Clears conditions before reading, so it returns every row, subject to the sampling in
        /// execGetList.
        /// </summary>
        public SuccessFailResult<List<T>> getAllListV1(string pSubsetName)
        {
            SuccessFailResult<List<T>> result;
            try
            {
                this.mMgr.clearDBAgentCondition();
                this.mMgr.mSubsetName = pSubsetName;
                result = this.execGetList();
            }
            catch (Exception pExp)
            {
                result = SuccessFailResult<List<T>>.createResultByException(pExp);
            }
            return result;
        }
        [Obsolete("使用getAllListV1替换")]
        public SuccessFailResult<List<T>> getAllListWR(string pSubsetName = "")
        {
            return this.getAllListV1(pSubsetName);
        }
        /// <summary>
        /// Conditions are cleared on the calling thread and again inside getAllListV1 on the pool
        /// thread.
        /// </summary>
        public Task<SuccessFailResult<List<T>>> getAllListAsync(string pSubsetName = "")
        {
            this.mMgr.clearDBAgentCondition();
            return Task.Run<SuccessFailResult<List<T>>>(() => this.getAllListV1(pSubsetName));
        }
        public virtual DBList<T> getAllDBList(string pSubsetName = "")
        {
            return new DBList<T>(this.getAllList(pSubsetName));
        }
        /// <summary>
        /// Reads a list with the current conditions. When mIntervalReadMost is positive and more
        /// rows match than that limit, it keeps only every n-th row.
        /// </summary>
        internal virtual SuccessFailResult<List<T>> execGetList()
        {
            SuccessFailResult<List<T>> result;
            if (this.mMgr.mDBAgent == null)
            {
                result = SuccessFailResult<List<T>>.createFail("此处不能传递为空的DBAgent对像");
            }
            else
            {
                DbDataReader pReader = null;
                try
                {
                    // An interval of 1 keeps every row. This also holds when mIntervalReadMost is
                    // zero or below, since no count query is then run.
                    int pReadInterval = 1;
                    if (this.mMgr.mIntervalReadMost > 0)
                    {
                        int pAllShouldReadCount = this.getCount(null);
                        if (pAllShouldReadCount > this.mMgr.mIntervalReadMost)
                        {
                            // The division is an integer division, done before the conversion, so
                            // 250 matching rows with a limit of 100 give 2 and 299 rows also give
                            // 2, keeping about half the rows.
                            pReadInterval = Convert.ToInt32(Math.Round(Convert.ToDouble(pAllShouldReadCount / this.mMgr.mIntervalReadMost)));
                        }
                    }
                    this.mMgr.addSelectFromData();
                    // getReader is called without the table name. A failed or do-nothing reader
                    // result throws and is returned by the catch as a failed result.
                    pReader = this.mMgr.mDBAgent.getReader().throwIfFalseOrNothing<DbDataReader>().mValue;
                    result = SuccessFailResult<List<T>>.createSuccess(this.loadListFromReader(pReader, pReadInterval));
                }
                catch (Exception ex)
                {
                    result = SuccessFailResult<List<T>>.createResultByException(ex);
                }
                finally
                {
                    // closeReader runs on every path, including when pReader was never assigned.
                    this.mMgr.mDBAgent.closeReader(pReader);
                }
            }
            return result;
        }
        /// <summary>
        /// Runs execGetList on a thread pool thread. The catch only covers scheduling, since
        /// execGetList already turns its own exceptions into results.
        /// </summary>
        internal virtual Task<SuccessFailResult<List<T>>> execGetListAsync()
        {
            Task<SuccessFailResult<List<T>>> result;
            if (this.mMgr.mDBAgent == null)
            {
                result = Task.FromResult<SuccessFailResult<List<T>>>(SuccessFailResult<List<T>>.createFail("此处不能传递为空的DBAgent对像"));
            }
            else
            {
                try
                {
                    result = Task.Run<SuccessFailResult<List<T>>>(() => this.execGetList());
                }
                catch (Exception pExp)
                {
                    result = Task.FromResult<SuccessFailResult<List<T>>>(SuccessFailResult<List<T>>.createResultByException(pExp));
                }
            }
            return result;
        }
        /// <summary>
        /// Returns SELECT text over the unique fields and runs nothing. Conditions are not cleared,
        /// so any left on the agent become part of the text.
        /// </summary>
        public string getUniqueSelectSqlByConditionName(string pConditionName = "", string pUniqueName = "")
        {
            this.mMgr.mDBAgent.clearSelect();
            this.mMgr.addUniqueSelect(pUniqueName);
            if (!string.IsNullOrEmpty(pConditionName))
            {
                this.mMgr.addNameDefindCondition(pConditionName);
            }
            // The text comes from the agent's current select list and conditions, so the preceding
            // calls decide its columns and WHERE part.
            return this.mMgr.mDBAgent.createSelectForCondition();
        }
        public string getSubsetSelectSqlByConditionName(string pConditionName = "", string pSubsetName = "")
        {
            this.mMgr.mDBAgent.clearSelect();
            this.mMgr.addSelectFromDataForSubsetName();
            if (!string.IsNullOrEmpty(pConditionName))
            {
                this.mMgr.addNameDefindCondition(pConditionName);
            }
            return this.mMgr.mDBAgent.createSelectForCondition();
        }
        /// <summary>
        /// Like the unique version, but it selects the key fields.
        /// </summary>
        public string getKeySelectSqlByConditionName(string pConditionName = "")
        {
            this.mMgr.mDBAgent.clearSelect();
            this.mMgr.addKeySelect();
            if (!string.IsNullOrEmpty(pConditionName))
            {
                this.mMgr.addNameDefindCondition(pConditionName);
            }
            return this.mMgr.mDBAgent.createSelectForCondition();
        }
        public T getOneByUnique(string pSubsetName = "", string pUniqueName = "")
        {
            return this.getOneByUnique(this.mMgr.mCondition, pSubsetName, pUniqueName);
        }
        public T getOneByKey(string pSubsetName = "")
        {
            return this.getOneByKey(this.mMgr.mCondition, pSubsetName);
        }
        public Task<SuccessFailResult<T>> getOneByKeyAsync(string pSubsetName = "")
        {
            this.mMgr.mSubsetName = pSubsetName;
            return this.getOneByKeyAsync(this.mMgr.mCondition);
        }
        public T getOneByOuterCondition(string pSubsetName = "")
        {
            return this.getOneByConditionName("", pSubsetName);
        }
        /// <summary>
        /// Reads all rows into a DataTable and also adds that table to the agent's dataSet.
        /// </summary>
        public DataTable getTableAll(string pSubsetName = "")
        {
            DataTable result;
            try
            {
                this.mMgr.mDBAgent.clearSelect();
                this.mMgr.addSelectFromDataForSubsetName();
                this.mMgr.clearDBAgentCondition();
                DataTable pTable = this.mMgr.mDBAgent.select(this.mMgr.mTableName);
                // DataTableCollection.Add throws when pTable is null or when a table with the same
                // name is already in dataSet. This method adds the table without checking either
                // case.
                this.mMgr.mDBAgent.dataSet.Tables.Add(pTable);
                result = pTable;
            }
            finally
            {
            }
            return result;
        }
        /// <summary>
        /// Selects by the key fields of mCondition after clearing the other conditions. A null
        /// table is returned without being added to dataSet.
        /// </summary>
        public DataTable getTableByKey(string pSubsetName = "")
        {
            DataTable result;
            try
            {
                this.mMgr.mDBAgent.clearSelect();
                this.mMgr.addSelectFromData();
                this.mMgr.mDBAgent.clearCondition();
                this.mMgr.addConditionByKeyField(this.mMgr.mCondition);
                DataTable pTable = this.mMgr.mDBAgent.select(this.mMgr.mTableName);
                if (pTable != null)
                {
                    this.mMgr.mDBAgent.dataSet.Tables.Add(pTable);
                }
                result = pTable;
            }
            finally
            {
            }
            return result;
        }
        /// <summary>
        /// Keeps the current conditions and adds the result table to dataSet, with the same Add
        /// rules as getTableAll.
        /// </summary>
        public DataTable getTableByOuterCondition(string pSubsetName = "")
        {
            DataTable result;
            try
            {
                this.mMgr.mDBAgent.clearSelect();
                this.mMgr.addSelectFromDataForSubsetName();
                DataTable pTable = this.mMgr.mDBAgent.select(this.mMgr.mTableName);
                this.mMgr.mDBAgent.dataSet.Tables.Add(pTable);
                result = pTable;
            }
            finally
            {
            }
            return result;
        }
        /// <summary>
        /// The defined condition is appended only for a non-empty name. The select then runs with
        /// it plus any earlier conditions.
        /// </summary>
        public DataTable getTableByCondition(string pConditionName = null, string pSubsetName = "")
        {
            if (!string.IsNullOrEmpty(pConditionName))
            {
                this.mMgr.addConditionByDefindFromInnerCondition(pConditionName);
            }
            return this.getTableByOuterCondition(pSubsetName);
        }
        /// <summary>
        /// The counter starts at pReadInterval and drops by one per row; a row is kept when it
        /// reaches zero, and the counter is reset. With an interval of 3, rows 3, 6 and 9 are kept
        /// and numbered 1, 2 and 3.
        /// </summary>
        protected List<T> loadListFromReader(DbDataReader reader, int pReadInterval)
        {
            int pIntervalCount = pReadInterval;
            List<T> pList = new List<T>();
            int rowIndex = 0;
            if (reader.HasRows)
            {
                if (pReadInterval > 1)
                {
                    while (reader.Read())
                    {
                        pIntervalCount--;
                        if (pIntervalCount <= 0)
                        {
                            pList.Add(this.mMgr.loadOneFromReader(reader, ++rowIndex));
                            pIntervalCount = pReadInterval;
                        }
                    }
                }
                else
                {
                    while (reader.Read())
                    {
                        pList.Add(this.mMgr.loadOneFromReader(reader, ++rowIndex));
                    }
                }
            }
            return pList;
        }
        /// <summary>
        /// Writes a returned identity value into the entity's matching key property. It does
        /// nothing for a null value or when the agent reports no identity field.
        /// </summary>
        protected SuccessFailResult updateIdenityValue(T pEntity, object pValue)
        {
            if (pValue != null)
            {
                YesNoResult<string> pResult = this.mMgr.mDBAgent.haveAndGetIdenityField();
                if (pResult.isYes())
                {
                    return this.setKeyValueByName(pEntity, pResult.mValue, pValue);
                }
            }
            return SuccessFailResult.mDoNothing;
        }
        /// <summary>
        /// Scans T's public properties for a readable one marked with both DBKey and DBField whose
        /// column name matches pKeyName, and sets pValue on the first match.
        /// </summary>
        protected SuccessFailResult setKeyValueByName(T pET, string pKeyName, object pValue)
        {
            PropertyInfo[] pProperties = typeof(T).GetProperties();
            if (pProperties == null || pProperties.Length == 0)
            {
                return SuccessFailResult.mDoNothing;
            }
            try
            {
                foreach (PropertyInfo pInfo in pProperties)
                {
                    // Properties missing either attribute are skipped, so a key without DBField is
                    // never a candidate.
                    if (pInfo.CanRead && pInfo.IsDefined(typeof(DBKeyAttribute), true) && pInfo.IsDefined(typeof(DBFieldAttribute), true))
                    {
                        // A matching key property that cannot be written throws, and the catch
                        // below turns that into a failure result.
                        if (!pInfo.CanWrite)
                        {
                            throw new DBProxyException("The db field [" + pInfo.Name + "] must be writable");
                        }
                        DBFieldAttribute pAttribute = Attribute.GetCustomAttribute(pInfo, typeof(DBFieldAttribute)) as DBFieldAttribute;
                        if (pAttribute != null)
                        {
                            string pPropertyName = pAttribute.mDBFiledName;
                            if (string.IsNullOrEmpty(pPropertyName))
                            {
                                pPropertyName = pInfo.Name;
                            }
                            // The column name is mDBFiledName, or the property name when that is
                            // empty, compared ignoring case. A property Id with no column name
                            // matches pKeyName ID.
                            if (StringComparer.OrdinalIgnoreCase.Equals(pPropertyName, pKeyName))
                            {
                                pInfo.SetValue(pET, pValue);
                                return SuccessFailResult.mSuccess;
                            }
                        }
                    }
                }
                // Reached when no key property matched, so the caller gets do-nothing rather than
                // failure.
                return SuccessFailResult.createDoNothing("No field values have been updated ");
            }
            catch (Exception exp)
            {
                return SuccessFailResult.createFail("Update key value failed", exp);
            }
        }
        /// <summary>
        /// Async insert returning SuccessFailResult. The disabled check throws before the try, and
        /// since the method is async, that exception faults the returned task instead of giving a
        /// failed result.
        /// </summary>
        internal async Task<SuccessFailResult> insertByKeyAsync(T pEntity, bool pRaiseEvent, bool pNotCheckKeyExist, bool pReturnIdentity = false)
        {
            if (this.mMgr.mIsDBView || this.mMgr.mDisableInsert)
            {
                throw new DBProxyException("Insert is disable");
            }
            SuccessFailResult result;
            try
            {
                this.mMgr.mDBAgent.clearCondition();
                // Uses addConditionByKeyField, where the sync insertByKey uses addKeyCondition, to
                // build the duplicate check.
                this.mMgr.addConditionByKeyField(pEntity);
                if (!pNotCheckKeyExist && this.mMgr.mDBAgent.getCount() > 0)
                {
                    this.mMgr.info = "Currently have the data, can not repeat added";
                    // An existing key gives do-nothing, not failure, and nothing is written.
                    result = SuccessFailResult.createDoNothing(this.mMgr.info);
                }
                else
                {
                    // Same parent-then-subclass order as insertByKey. Here every build and insert
                    // step throws on fail or do-nothing, so the first failing step ends the method
                    // through the catch.
                    if (this.mMgr.mDBAgent.mJoinParent)
                    {
                        this.mMgr.mDBAgent.clearParameter();
                        this.mMgr.createParameterFromDataForParentClass(pEntity, true).throwIfFalseOrNothing();
                        (await this.mMgr.mDBAgent.insertForParentAsync(pReturnIdentity)).throwIfFalseOrNothing();
                        this.mMgr.mDBAgent.clearParameter();
                        this.mMgr.createParameterFromDataForSubClass(pEntity, true).throwIfFalseOrNothing();
                        (await this.mMgr.mDBAgent.insertAsync(pReturnIdentity)).throwIfFalseOrNothing().trueNext(delegate(SuccessFailResult p)
                        {
                            // The identity is written back only after a successful insertAsync. In
                            // joined mode it comes from the subclass insert, the last one run.
                            // throwIfFalse lets a do-nothing result, such as no identity field,
                            // pass.
                            if (pReturnIdentity)
                            {
                                this.updateIdenityValue(pEntity, this.mIdentityResult).throwIfFalse();
                            }
                        });
                        if (pRaiseEvent)
                        {
                            this.mMgr.raiseAutoDataChangedEvent(DataRowState.Added, pEntity);
                        }
                        // Success does not depend on affectedRecord. It only needs each step to
                        // return a successful result.
                        result = SuccessFailResult.mSuccess;
                    }
                    else
                    {
                        this.mMgr.mDBAgent.clearParameter();
                        this.mMgr.createParameterFromData(pEntity, true).throwIfFalseOrNothing();
                        (await this.mMgr.mDBAgent.insertAsync(pReturnIdentity)).throwIfFalseOrNothing().trueNext(delegate(SuccessFailResult p)
                        {
                            if (pReturnIdentity)
                            {
                                this.updateIdenityValue(pEntity, this.mIdentityResult).throwIfFalse();
                            }
                        });
                        if (pRaiseEvent)
                        {
                            this.mMgr.raiseAutoDataChangedEvent(DataRowState.Added, pEntity);
                        }
                        result = SuccessFailResult.mSuccess;
                    }
                }
            }
            catch (Exception exp)
            {
                result = SuccessFailResult.createResultByException("insertByKeyAsync failed", exp);
            }
            return result;
        }
        /// <summary>
        /// pEntity supplies the new values and pCondition supplies the key, so the row to change is
        /// found by pCondition's keys. The disabled check throws into the returned task as in
        /// insertByKeyAsync.
        /// </summary>
        internal async Task<SuccessFailResult> updateByKeyAsync(T pEntity, T pCondition, bool pRaiseEvent)
        {
            if (this.mMgr.mIsDBView || this.mMgr.mDisableUpdate)
            {
                throw new DBProxyException("Update is disable");
            }
            SuccessFailResult result;
            try
            {
                this.mMgr.mDBAgent.clearCondition();
                // A key condition that builds nothing throws, so the update never runs without a
                // WHERE built from the keys.
                this.mMgr.addConditionByKeyField(pCondition).throwIfFalseOrNothing();
                if (this.mMgr.mDBAgent.mJoinParent)
                {
                    result = await this.updateForJoinDataInnerAsync(pEntity, pRaiseEvent);
                }
                else
                {
                    result = await this.updateDataInnerAsync(pEntity, pRaiseEvent);
                }
            }
            catch (Exception exp)
            {
                result = SuccessFailResult.createExceptionFail("{DEA04C80-0DDD-4596-ADB5-DC5FAA86FB41}", "updateByKeyAsync", exp);
            }
            finally
            {
            }
            return result;
        }
        /// <summary>
        /// Single-table update. Building no parameters, that is no changed fields, throws and comes
        /// back as a failure, and the event is raised only after a successful update.
        /// </summary>
        private async Task<SuccessFailResult> updateDataInnerAsync(T pEntity, bool pRaiseEvent)
        {
            SuccessFailResult result;
            try
            {
                this.mMgr.mDBAgent.clearParameter();
                this.mMgr.createParameterFromData(pEntity, false).throwIfFalseOrNothing();
                (await this.mMgr.mDBAgent.updateAsync()).throwIfFalseOrNothing();
                if (pRaiseEvent)
                {
                    this.mMgr.raiseAutoDataChangedEvent(DataRowState.Modified, pEntity);
                }
                result = SuccessFailResult.mSuccess;
            }
            catch (Exception ex)
            {
                result = SuccessFailResult.createExceptionFail(ex);
            }
            return result;
        }
        /// <summary>
        /// Updates the subclass columns first, then the parent through updateSecondObjectAsync,
        /// both under the current conditions. throwIfFalse lets a do-nothing step pass; a failing
        /// step stops the rest and skips the event.
        /// </summary>
        private async Task<SuccessFailResult> updateForJoinDataInnerAsync(T pEntity, bool pRaiseEvent)
        {
            SuccessFailResult result;
            try
            {
                this.mMgr.mDBAgent.clearParameter();
                this.mMgr.createParameterFromDataForSubClass(pEntity, false).throwIfFalse();
                (await this.mMgr.mDBAgent.updateAsync()).throwIfFalse();
                this.mMgr.mDBAgent.clearParameter();
                this.mMgr.createParameterFromDataForParentClass(pEntity, false).throwIfFalse();
                (await this.mMgr.mDBAgent.updateSecondObjectAsync()).throwIfFalse();
                if (pRaiseEvent)
                {
                    this.mMgr.raiseAutoDataChangedEvent(DataRowState.Modified, pEntity);
                }
                result = SuccessFailResult.mSuccess;
            }
            catch (Exception ex)
            {
                result = SuccessFailResult.createResultByException(ex);
            }
            return result;
        }
        /// <summary>
        /// Updates using mDefaultData under an automatically built condition. The guards run in
        /// order, and mVirtualDebugMode returns success without touching the database.
        /// </summary>
        [Obsolete("由于AutoCondition的不确定性,将弃用")]
        internal async Task<SuccessFailResult> updateDefaultByAutoConditionFromInnerConditionAsync(bool pRaiseEvent)
        {
            SuccessFailResult result;
            if (!this.mMgr.mUseOriginalValue)
            {
                result = SuccessFailResult.createFail("Object " + this.mMgr.mTableName + " value mUseOriginalValue is false");
            }
            else if (this.mMgr.mIsDBView)
            {
                result = SuccessFailResult.createFail("The object of the view class does not support this operation");
            }
            else if (this.mMgr.mDisableUpdate)
            {
                result = SuccessFailResult.createFail("The object update function is disabled");
            }
            else if (this.mMgr.mDefaultData == null)
            {
                result = SuccessFailResult.createFail("This method supports only entity classes that are inherited from EntityBase");
            }
            else if (this.mMgr.mVirtualDebugMode)
            {
                result = SuccessFailResult.mSuccess;
            }
            else
            {
                try
                {
                    SuccessFailResult pConditionResult;
                    this.mMgr.mDBAgent.clearCondition();
                    pConditionResult = this.mMgr.addConditionByAutoCheckFromInnerCondition();
                    // Any result other than success, including do-nothing, is returned as-is, so
                    // no update runs without a condition.
                    if (pConditionResult.mResult != EMSuccessFail.success)
                    {
                        result = pConditionResult;
                    }
                    else
                    {
                        if (this.mMgr.mDBAgent.mJoinParent)
                        {
                            result = await this.updateForJoinDataInnerAsync(this.mMgr.mDefaultData, pRaiseEvent);
                        }
                        else
                        {
                            result = await this.updateDataInnerAsync(this.mMgr.mDefaultData, pRaiseEvent);
                        }
                    }
                }
                finally
                {
                }
            }
            return result;
        }
        /// <summary>
        /// Same guards and paths as the auto-condition version, but the condition comes from the
        /// set condition fields. A failed condition throws out of the empty try into the returned
        /// task.
        /// </summary>
        public async Task<SuccessFailResult> updateDefaultDatatBySetConditionFieldAsync(bool pRaiseEvent)
        {
            SuccessFailResult result;
            if (!this.mMgr.mUseOriginalValue)
            {
                result = SuccessFailResult.createFail("Object " + this.mMgr.mTableName + " value mUseOriginalValue is false");
            }
            else if (this.mMgr.mIsDBView)
            {
                result = SuccessFailResult.createFail("The object of the view class does not support this operation");
            }
            else if (this.mMgr.mDisableUpdate)
            {
                result = SuccessFailResult.createFail("The object update function is disabled");
            }
            else if (this.mMgr.mDefaultData == null)
            {
                result = SuccessFailResult.createFail("This method supports only entity classes that are inherited from EntityBase");
            }
            else if (this.mMgr.mVirtualDebugMode)
            {
                result = SuccessFailResult.mSuccess;
            }
            else
            {
                try
                {
                    this.mMgr.mDBAgent.clearCondition();
                    this.mMgr.addConditionFromInnerConditionBySetFields().throwIfFalse();
                    if (this.mMgr.mDBAgent.mJoinParent)
                    {
                        result = await this.updateForJoinDataInnerAsync(this.mMgr.mDefaultData, pRaiseEvent);
                    }
                    else
                    {
                        result = await this.updateDataInnerAsync(this.mMgr.mDefaultData, pRaiseEvent);
                    }
                }
                finally
                {
                }
            }
            return result;
        }
        /// <summary>
        /// Has the same guards but does not clear conditions first, so set-field conditions are
        /// added to any already on the agent. No change event is raised.
        /// </summary>
        public virtual async Task<SuccessFailResult> updateDefaultSetFieldsByConditionSetFieldsAsync()
        {
            SuccessFailResult result;
            if (!this.mMgr.mUseOriginalValue)
            {
                result = SuccessFailResult.createFail("Object " + this.mMgr.mTableName + " value mUseOriginalValue is false");
            }
            else if (this.mMgr.mIsDBView)
            {
                result = SuccessFailResult.createFail("The object of the view class does not support this operation");
            }
            else if (this.mMgr.mDisableUpdate)
            {
                result = SuccessFailResult.createFail("The object update function is disabled");
            }
            else if (this.mMgr.mDefaultData == null)
            {
                result = SuccessFailResult.createFail("This method supports only entity classes that are inherited from EntityBase");
            }
            else if (this.mMgr.mVirtualDebugMode)
            {
                result = SuccessFailResult.mSuccess;
            }
            else
            {
                try
                {
                    this.mMgr.addConditionFromInnerConditionBySetFields().throwIfFalse();
                    // Parameters are rebuilt from mDefaultData for the set fields only, so only
                    // those columns are written.
                    this.mMgr.clearAndCreateUpdateParameterFromDefaultDataBySetFields().throwIfFalse();
                    // The agent's update result is returned directly, with no check on affected
                    // rows.
                    result = await this.mMgr.mDBAgent.updateAsync();
                }
                catch (Exception ex)
                {
                    result = SuccessFailResult.createExceptionFail(ex);
                }
            }
            return result;
        }
        /// <summary>
        /// Sync multi-column update under the current conditions plus an optional named one.
        /// Disabled objects throw before the try, while later errors come back as failures.
        /// </summary>
        public virtual SuccessFailResult updateMultiValueByCondition(string pMultiUpdateName, string pConditionName = null)
        {
            if (this.mMgr.mIsDBView || this.mMgr.mDisableUpdate)
            {
                throw new DBProxyException("Update is disable");
            }
            SuccessFailResult result;
            try
            {
                if (!string.IsNullOrEmpty(pConditionName))
                {
                    this.mMgr.addNameDefindCondition(pConditionName);
                }
                this.mMgr.mDBAgent.clearParameter();
                // The result of createMultiUpdateParameter is not checked, so update runs with
                // whatever parameters it built.
                this.mMgr.createMultiUpdateParameter(pMultiUpdateName);
                this.mMgr.mDBAgent.update().throwIfFalse();
                this.mMgr.raiseAutoDataChangedEvent(DataRowState.Modified, null);
                // On success the result carries affectedRecord, so a zero still counts as success.
                // The event before it is raised with a null entity.
                result = SuccessFailResult.createSuccess(this.mMgr.mDBAgent.affectedRecord);
            }
            catch (Exception pExp)
            {
                result = SuccessFailResult.createExceptionFail(pExp);
            }
            finally
            {
            }
            return result;
        }
        /// <summary>
        /// Async key delete that combines the subclass and parent delete results through
        /// filtrateFailResult, so a failure in either one is returned.
        /// </summary>
        internal async Task<SuccessFailResult> deleteByKeyInternalWRAsync(T pEntity, bool pRaiseEvent)
        {
            SuccessFailResult result;
            if (this.mMgr.mIsDBView || this.mMgr.mDisableDelete)
            {
                result = SuccessFailResult.createDoNothingResult("Delete is disable");
            }
            else
            {
                try
                {
                    this.mMgr.mDBAgent.clearCondition();
                    this.mMgr.addConditionByKeyField(pEntity);
                    SuccessFailResult pResult = await this.mMgr.mDBAgent.deleteAsync();
                    // Starts as do-nothing so that, outside joined mode, only the main delete's
                    // result decides the outcome.
                    SuccessFailResult pSecondResult = SuccessFailResult.mDoNothing;
                    if (this.mMgr.mDBAgent.mJoinParent)
                    {
                        pSecondResult = await this.mMgr.mDBAgent.deleteSecondAsync();
                    }
                    SuccessFailResult pReturnResult = SuccessFailResult.filtrateFailResult(new SuccessFailResult[]
                    {
                        pResult,
                        pSecondResult
                    });
                    // Unlike the sync version, the Deleted event fires only when the combined
                    // result is true.
                    if (pReturnResult.isTrue() && pRaiseEvent)
                    {
                        this.mMgr.raiseAutoDataChangedEvent(DataRowState.Deleted, pEntity);
                    }
                    result = pReturnResult;
                }
                catch (Exception exp)
                {
                    result = SuccessFailResult.createFailResultAutoConcat("deleteByKeyInternal failed", exp);
                }
            }
            return result;
        }
        public Task<SuccessFailResult> deleteByKeyAsync()
        {
            return this.deleteByKeyInternalWRAsync(this.mMgr.mCondition, true);
        }
        public Task<SuccessFailResult> deleteByKeyAsync(T pEntity, bool pRaiseEvent)
        {
            return this.deleteByKeyInternalWRAsync(pEntity, pRaiseEvent);
        }
        /// <summary>
        /// Clears conditions and uses mCondition's unique fields. The view and disabled checks
        /// happen in execDeleteAsync, after the condition is built.
        /// </summary>
        public async Task<SuccessFailResult> deleteByUniqueAsync(string pUniqueName = "")
        {
            SuccessFailResult result;
            this.mMgr.mDBAgent.clearCondition();
            this.mMgr.addConditionByUniqueField(this.mMgr.mCondition, pUniqueName);
            result = await this.execDeleteAsync(true);
            return result;
        }
        /// <summary>
        /// The result of the auto condition is not checked here, and the existing conditions are
        /// kept.
        /// </summary>
        [Obsolete("替换为deleteBySetConditionFieldsV1Async")]
        public Task<SuccessFailResult> deleteByConditionAsync(bool pRaiseEvent = true)
        {
            this.mMgr.addConditionByAutoCheckFromInnerCondition();
            return this.execDeleteAsync(pRaiseEvent);
        }
        /// <summary>
        /// Adds the set-field conditions to any already on the agent. The delete itself goes
        /// through execDeleteAsync.
        /// </summary>
        public Task<SuccessFailResult> deleteBySetConditionFieldsV1Async(bool pRaiseEvent = true)
        {
            this.mMgr.addConditionFromInnerConditionBySetFields();
            return this.execDeleteAsync(pRaiseEvent);
        }
        /// <summary>
        /// Names the condition fields first, so only pConditionFields shape the added condition.
        /// </summary>
        public Task<SuccessFailResult> deleteBySetConditionFieldsV1Async(string[] pConditionFields, bool pRaiseEvent = true)
        {
            this.mMgr.setInnerConditionFields(pConditionFields);
            this.mMgr.addConditionFromInnerConditionBySetFields();
            return this.execDeleteAsync(pRaiseEvent);
        }
        /// <summary>
        /// Appends the defined condition and deletes every row that matches all current conditions.
        /// </summary>
        public Task<SuccessFailResult> deleteByDefindConditionAsync(string pConditionName, bool pRaiseEvent = true)
        {
            this.mMgr.addConditionByDefindFromInnerCondition(pConditionName);
            return this.execDeleteAsync(pRaiseEvent);
        }
        /// <summary>
        /// The shared async delete, run with whatever conditions the caller left on the agent.
        /// Disabled objects and a null agent return failures rather than throwing.
        /// </summary>
        protected async Task<SuccessFailResult> execDeleteAsync(bool pRaiseEvent = true)
        {
            SuccessFailResult result;
            if (this.mMgr.mIsDBView || this.mMgr.mDisableDelete)
            {
                result = SuccessFailResult.createFail("Delete is disable");
            }
            else if (this.mMgr.mDBAgent == null)
            {
                result = SuccessFailResult.createFail("此处不能传递为空的DBAgent对像");
            }
            else
            {
                try
                {
                    SuccessFailResult pResult = await this.mMgr.mDBAgent.deleteAsync(this.mMgr.mTableName);
                    // Listeners are told only after a successful delete, and with a null entity,
                    // since many rows may be gone.
                    if (pResult.isTrue() && pRaiseEvent)
                    {
                        this.mMgr.raiseAutoDataChangedEvent(DataRowState.Deleted, null);
                    }
                    result = pResult;
                }
                catch (Exception pExp)
                {
                    result = SuccessFailResult.createExceptionFail("execDeleteAsync failed", pExp);
                }
            }
            return result;
        }
        /// <summary>
        /// As in deleteAll, the truncate path makes the view and delete-disabled checks that
        /// execDeleteAsync makes, and the delete path first clears any conditions left on the agent.
        /// </summary>
        public async Task<SuccessFailResult> deleteAllAsync(bool pTruncate = false)
        {
            SuccessFailResult result;
            try
            {
                if (pTruncate)
                {
                    if (this.mMgr.mIsDBView || this.mMgr.mDisableDelete)
                    {
                        throw new DBProxyException("The object does not support this operation or the deletion function is disabled.");
                    }
                    result = await this.mMgr.mDBAgent.TruncateTableAsync(this.mMgr.mTableName);
                }
                else
                {
                    this.mMgr.mDBAgent.clearCondition();
                    result = await this.execDeleteAsync(true);
                }
            }
            catch (Exception exp)
            {
                // This catch covers the DBProxyException thrown for views or disabled deletes, so
                // the task completes with a failure rather than faulting.
                result = SuccessFailResult.createFail("Delete table failed", exp);
            }
            return result;
        }
    }
}
