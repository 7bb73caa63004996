/*
 * Builds a generic, abstract data-access layer for entities of type T in which every SQL action is
 * delegated to the manager in mMgr and its agent mMgr.mDBAgent. Overloads that take no entity read
 * key and unique values from mMgr.mCondition, then call the internal or abstract core methods that
 * subclasses implement. Conditions, select lists, parameters and the page cursor all live on the
 * agent and persist between calls. Each method therefore either clears the parts it needs or
 * builds on conditions the caller set earlier (the "outer" conditions). Insert, update, delete and
 * truncate first check the view and disable flags, then run their statements and raise a
 * data-changed event (optional for the key-based ones), and judge success by affectedRecord,
 * leaving a message in mMgr.info when they fail.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Text;
using Lorvinix.ShareModule;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 数据库基础操作类
    /// </summary>
    /// <typeparam name="T">数据类型</typeparam>
    public abstract partial class DBArmorFunction<T> where T : EntityBase, new()
    {
        /// <summary>
        /// 数据库管理器
        /// </summary>
        protected DbArmorBase<T> mMgr;

        #region 获取内容

        #region getOneByKey

        /// <summary>
        /// Core key lookup left to subclasses; the public getOneByKey(string) overload feeds it
        /// mMgr.mCondition as the entity that holds the key values.
        /// </summary>
        internal abstract T getOneByKey(T pCondition, string pSubsetName = "");

        #endregion getOneByKey

        #region getOneByUnique

        /// <summary>
        /// Core unique-key lookup left to subclasses; the public getOneByUnique(string, string)
        /// overload feeds it mMgr.mCondition.
        /// </summary>
        internal abstract T getOneByUnique(T pCondition, string pSubsetName = "", string pUniqueName = "");

        #endregion getOneByUnique

        #region getCondition

        /// <summary>
        /// 按自定义条件，获得一行记录
        /// </summary>
        /// <param name="pConditionName">条件名称</param>
        /// <param name="pSubsetName">字段子集</param>
        public abstract T getOneByCondition(string pConditionName = "", string pSubsetName = "");

        /// <summary>
        /// 按自定义条件，获取多个实体
        /// </summary>
        /// <param name="pConditionName">条件名称</param>
        /// <param name="pSubsetName">字段子集</param>
        public abstract List<T> getListByCondition(string pConditionName, string pSubsetName);

        #endregion getCondition

        #region getPageList

        /// <summary>
        /// 按自定义条件，获取多个实体
        /// </summary>
        /// <param name="pSubsetName">字段子集</param>
        public abstract List<T> getPageListByOuterCondition(string pSubsetName = "");

        #endregion getPageList

        #endregion 获取内容

        #region 数据操作

        #region truncate

        /// <summary>
        /// 清空数据（等价删除数据，此为不记录日志）
        /// </summary>
        public void TruncateTable()
        {
            // Uses the manager's own table name; the view and delete-disabled check lives in the
            // overload below, so both entry points are guarded.
            TruncateTable(mMgr.mTableName);
        }

        /// <summary>
        /// 清空数据（等价删除数据，此为不记录日志）
        /// </summary>
        /// <param name="pTableName">表名</param>
        public void TruncateTable(string pTableName)
        {
            // A view, or a manager with deletion disabled, is rejected with a DBProxyException
            // before anything reaches the agent.
            if (mMgr.mIsDBView || mMgr.mDisableDelete)
            {
                throw new DBProxyException("此对像不支持此操作或者删除功能被禁用.");
            }
            // The caller's table name goes straight to the agent, so this overload truncates
            // whatever table is named, not only mMgr.mTableName.
            mMgr.mDBAgent.TruncateTable(pTableName);
        }

        #endregion truncate

        #region exist

        #region existByKey

        internal bool existByKey(T pKey)
        {
            // Conditions are cleared first so filters left by earlier calls do not combine with
            // the key condition; the count then tells whether any row shares pKey's key.
            mMgr.mDBAgent.clearCondition();
            mMgr.addKeyCondition(pKey);
            return mMgr.mDBAgent.getCount() > 0;
        }

        /// <summary>
        /// 当前的T存在相同的主键
        /// </summary>
        public bool existByKey()
        {
            // mCondition is the entity whose field values the parameterless overloads use as
            // search input.
            return existByKey(mMgr.mCondition);
        }

        /// <summary>
        /// 获得记录数量
        /// </summary>
        /// <returns></returns>
        public int getRecordCount()
        {
            try
            {
                // Counts with whatever conditions are currently on the agent; nothing is cleared
                // here, so the result depends on earlier calls that set or left conditions.
                return mMgr.mDBAgent.getCount();
            }
            finally
            {
            }
        }

        #endregion existByKey

        #region existByUnique

        /// <summary>
        /// 根据唯一键查询数据是否存在
        /// </summary>
        /// <param name="pData">实体</param>
        /// <param name="pUniqueName">唯一名称,多个唯一名称请以分号分隔</param>
        public bool existByUnique(T pData, string pUniqueName = "")
        {
            // Cleared first like existByKey; an empty pUniqueName is passed on unchanged, and
            // which unique definitions it selects is decided inside addUniqueCondition.
            mMgr.mDBAgent.clearCondition();
            mMgr.addUniqueCondition(pData, pUniqueName);
            return mMgr.mDBAgent.getCount() > 0;
        }

        /// <summary>
        /// 根据唯一键查询数据是否存在
        /// </summary>
        /// <param name="pUniqueName">唯一名称,多个唯一名称请以英文,号分隔</param>
        public bool existByUnique(string pUniqueName = "")
        {
            return existByUnique(mMgr.mCondition, pUniqueName);
        }

        /// <summary>
        /// 根据自定义条件查询数据是否存在记录
        /// </summary>
        /// <param name="pConditionName">条件名称</param>
        /// <returns>是否存在</returns>
        public bool existByCondition(string pConditionName = "")
        {
            // Unlike the key and unique checks, nothing is cleared: a named condition is added on
            // top of the existing ones, and with a null or empty name only the outer conditions
            // already on the agent apply.
            if (!string.IsNullOrEmpty(pConditionName))
            {
                mMgr.addDefindCondition(pConditionName);
            }
            return mMgr.mDBAgent.getCount() > 0;
        }

        #endregion existByUnique

        #region existByUniqueExcludeSelf

        /// <summary>
        /// 根据唯一键查询数据是否存记录，排除当前T
        /// </summary>
        public bool existByUniqueExcludeSelf(T pData)
        {
            // The condition is built from pData by addUniqueExculdeKeyCondition after a full
            // clear; any row matching it makes the result true.
            mMgr.mDBAgent.clearCondition();
            mMgr.addUniqueExculdeKeyCondition(pData);
            return mMgr.mDBAgent.getCount() > 0;
        }

        /// <summary>
        /// 根据唯一键查询数据是否存记录，排除当前T
        /// </summary>
        public bool existByUniqueExcludeSelf()
        {
            // Uses mCondition as the entity to test, like the other parameterless overloads.
            return existByUniqueExcludeSelf(mMgr.mCondition);
        }

        #endregion existByUniqueExcludeSelf

        #endregion exist

        #region getSqlByCondition

        /// <summary>
        /// 获得唯一键的选择语句
        /// </summary>
        /// <param name="pConditionName">条件名称(可选)</param>
        /// <param name="pUniqueName">唯一键名(可选)</param>
        /// <returns>生成的Select语句(不包含条件部分)</returns>
        public string getUniqueSelectSqlByCondition(string pConditionName = "", string pUniqueName = "")
        {
            // Only the select list is reset before the unique columns are added; existing
            // conditions stay, so a named condition accumulates with them before
            // createSelectForCondition renders the text from the agent's current state.
            mMgr.mDBAgent.clearSelect();
            mMgr.addUniqueSelect(pUniqueName);
            if (!string.IsNullOrEmpty(pConditionName))
            {
                mMgr.addDefindCondition(pConditionName);
            }
            return mMgr.mDBAgent.createSelectForCondition();
        }

        /// <summary>
        /// 获得子集的选择语句
        /// </summary>
        /// <param name="pConditionName">条件名称(可选)</param>
        /// <param name="pSubsetName">字段子集(可选)</param>
        /// <returns>生成的Select语句(不包含条件部分)</returns>
        public string getSubsetSelectSqlByCondition(string pConditionName = "", string pSubsetName = "")
        {
            // Same pattern as the unique variant, but the columns come from the named field
            // subset; an empty pSubsetName is passed through to addSelectFromData as is.
            mMgr.mDBAgent.clearSelect();
            mMgr.addSelectFromData(pSubsetName);
            if (!string.IsNullOrEmpty(pConditionName))
            {
                mMgr.addDefindCondition(pConditionName);
            }
            return mMgr.mDBAgent.createSelectForCondition();
        }

        /// <summary>
        /// 获得主键的选择语句
        /// </summary>
        /// <param name="pConditionName">条件名称(可选)</param>
        /// <returns>生成的Select语句(不包含条件部分)</returns>
        public string getKeySelectSqlByCondition(string pConditionName = "")
        {
            // Same pattern again with only the key columns selected.
            mMgr.mDBAgent.clearSelect();
            mMgr.addKeySelect();
            if (!string.IsNullOrEmpty(pConditionName))
            {
                mMgr.addDefindCondition(pConditionName);
            }
            return mMgr.mDBAgent.createSelectForCondition();
        }

        #endregion getSqlByCondition

        #endregion 数据操作

        #region 获取内容

        #region 获取一行数据

        #region getOneByUnique

        /// <summary>
        /// 根据唯一键，返回当前的实体
        /// </summary>
        /// <param name="pSubsetName">字段子集名称(可选)</param>
        /// <param name="pUniqueName">唯一键名(可选) </param>
        public T getOneByUnique(string pSubsetName = "", string pUniqueName = "")
        {
            // Parameterless entry point: searches with the unique values held in mCondition.
            return getOneByUnique(mMgr.mCondition, pSubsetName, pUniqueName);
        }

        #endregion getOneByUnique

        #region getOneByKey

        /// <summary>
        /// 根据主键，返回当前的实体
        /// </summary>
        /// <param name="pSubsetName">字段子集名称(可选)</param>
        public T getOneByKey(string pSubsetName = "")
        {
            // Parameterless entry point: searches with the key values held in mCondition.
            return getOneByKey(mMgr.mCondition, pSubsetName);
        }

        #endregion getOneByKey

        #region getOneByCondition

        /// <summary>
        /// 按外部定义的条件获取单行记录
        /// </summary>
        /// <param name="pSubsetName">字段子集</param>
        public T getOneByOuterCondition(string pSubsetName = "")
        {
            // Passes an empty condition name, so only conditions the caller already placed on the
            // agent are meant to apply.
            return getOneByCondition("", pSubsetName);
        }

        #endregion getOneByCondition

        #endregion 获取一行数据

        #region 获取多行数据

        #region getListByOuterCondition

        /// <summary>
        /// 按外部定义的条件，获得List类型列表
        /// </summary>
        public List<T> getListByOuterCondition()
        {
            // Chains to getListByCondition("", ""), the abstract two-argument form, with no named
            // condition and no subset.
            return getListByCondition("");
        }

        #endregion getListByOuterCondition

        #region getListByCondition

        /// <summary>
        /// 按自定义条件，获得一列List实体列表
        /// </summary>
        /// <param name="pConditionName">条件名称</param>
        public List<T> getListByCondition(string pConditionName)
        {
            // An empty subset name is forwarded, leaving the choice of columns to the
            // implementation's default.
            return getListByCondition(pConditionName, "");
        }

        /// <summary>
        /// 按外部定义的条件，获得实体列表
        /// </summary>
        /// <param name="pSubsetName">字段子集</param>
        public List<T> getListByOuterCondition(string pSubsetName)
        {
            // Outer-condition form of the list query: an empty condition name with the caller's
            // subset.
            return getListByCondition("", pSubsetName);
        }

        /// <summary>
        /// 按外部定义的条件，获得实体列表
        /// </summary>
        public virtual DBList<T> getDBListByOuterCondition()
        {
            // Virtual, like the other DBList methods, so subclasses can change how the wrapped
            // list is produced.
            return getDBListByCondition("");
        }

        /// <summary>
        /// 按自定义条件，获得一列实体列表
        /// </summary>
        /// <param name="pConditionName">条件名称</param>
        public virtual DBList<T> getDBListByCondition(string pConditionName)
        {
            // Forwards with an empty subset name to the two-argument overload.
            return getDBListByCondition(pConditionName, "");
        }

        /// <summary>
        /// 按自定义条件，获得一列实体列表
        /// </summary>
        /// <param name="pConditionName">条件名称</param>
        /// <param name="pSubsetName">字段子集</param>
        public virtual DBList<T> getDBListByCondition(string pConditionName, string pSubsetName)
        {
            // Wraps the plain list from the abstract getListByCondition in a DBList; the query
            // itself runs there.
            return new DBList<T>(getListByCondition(pConditionName, pSubsetName));
        }

        #endregion getListByCondition

        #region getSelectAll

        /// <summary>
        /// 获得所有的数据列表
        /// </summary>
        /// <param name="pSubsetName">字段子集(可选)</param>
        public List<T> getAllList(string pSubsetName = "")
        {
            // The manager's clearCondition runs before the query and no condition name is passed,
            // so filters left by earlier calls are not meant to narrow the full list.
            mMgr.clearCondition();
            return getListByCondition("", pSubsetName);
        }

        #endregion getSelectAll

        #region getDBSelectAll

        /// <summary>
        /// 获得所有的数据列表
        /// </summary>
        /// <param name="pSubsetName">字段子集(可选)</param>
        public virtual DBList<T> getAllDBList(string pSubsetName = "")
        {
            // Reuses getAllList, so the same condition clearing applies before wrapping.
            return new DBList<T>(getAllList(pSubsetName));
        }

        #endregion getDBSelectAll

        #endregion 获取多行数据

        #region 使用分页获得数据

        #region getFirstPage

        /// <summary>
        /// 获得首页数据
        /// </summary>
        /// <param name="pSubsetName">字段子集(可选)</param>
        public List<T> getFirstPage(string pSubsetName = "")
        {
            // Moves the agent's page cursor to the first page, then fetches that page under the
            // current outer conditions.
            mMgr.mDBAgent.flipFirstPage();
            return getPageListByOuterCondition(pSubsetName);
        }

        #endregion getFirstPage

        #region getNumberPage

        /// <summary>
        /// 获得指定页码的数据
        /// </summary>
        /// <param name="pPageIndex">页码(>=0)</param>
        /// <param name="pSubsetName">字段子集(可选)</param>
        public List<T> getNumberPage(int pPageIndex, string pSubsetName = "")
        {
            // Page indexes are zero-based: with pageCount 5, index 2 sets pageNow to 2, -1 falls
            // back to the first page and 7 to the last; with pageCount 0 every index of 0 or more
            // goes to getLastPage.
            if (pPageIndex >= 0 && pPageIndex < mMgr.mDBAgent.pageCount)
            {
                mMgr.mDBAgent.pageNow = pPageIndex;
            }
            else
            {
                // Out-of-range indexes are clamped by delegating to the first- or last-page
                // methods, which move the cursor themselves.
                if (pPageIndex < 0)
                {
                    return getFirstPage(pSubsetName);
                }
                else if (pPageIndex >= mMgr.mDBAgent.pageCount)
                {
                    return getLastPage(pSubsetName);
                }
            }
            // Reached only for an in-range index after pageNow was set above.
            return getPageListByOuterCondition(pSubsetName);
        }

        #endregion getNumberPage

        #region getPreviousPage

        /// <summary>
        /// 获得上一页数据
        /// </summary>
        /// <param name="pSubsetName">字段子集(可选)</param>
        public List<T> getPreviousPage(string pSubsetName = "")
        {
            // Behaviour at the first page is decided by the agent's flipPreviousPage; pageBof
            // reports whether the cursor is at the start.
            mMgr.mDBAgent.flipPreviousPage();
            return getPageListByOuterCondition(pSubsetName);
        }

        #endregion getPreviousPage

        #region getNextPage

        /// <summary>
        /// 获得下一页数据
        /// </summary>
        /// <param name="pSubsetName">字段子集(可选)</param>
        public List<T> getNextPage(string pSubsetName = "")
        {
            // Behaviour past the end is decided by the agent's flipNextPage; pageEof reports
            // whether the cursor is at the end.
            mMgr.mDBAgent.flipNextPage();
            return getPageListByOuterCondition(pSubsetName);
        }

        #endregion getNextPage

        #region getLastPage

        /// <summary>
        /// 获得末页数据
        /// </summary>
        /// <param name="pSubsetName">字段子集(可选)</param>
        public List<T> getLastPage(string pSubsetName = "")
        {
            // Moves the cursor to the final page; getNumberPage also lands here for indexes at or
            // beyond pageCount.
            mMgr.mDBAgent.flipLastPage();
            return getPageListByOuterCondition(pSubsetName);
        }

        #endregion getLastPage

        #region propertys

        /// <summary>
        /// 当前页是否是开头
        /// </summary>
        public bool pageBof
        {
            get
            {
                return mMgr.mDBAgent.pageBof;
            }
        }

        /// <summary>
        /// 当前页是否是结尾
        /// </summary>
        public bool pageEof
        {
            get
            {
                return mMgr.mDBAgent.pageEof;
            }
        }

        /// <summary>
        /// 当前页记录数量
        /// </summary>
        public int currentPageSize
        {
            get
            {
                // Number of records on the current page, as the agent reports it, which may be
                // fewer than a full page.
                return mMgr.mDBAgent.currentPageSize;
            }
        }

        /// <summary>
        /// 总页数
        /// </summary>
        public int pageCount
        {
            get
            {
                return mMgr.mDBAgent.pageCount;
            }
        }

        /// <summary>
        /// 当前页数
        /// </summary>
        public int pageIndex
        {
            get
            {
                // Returns the agent's pageNow, the same zero-based value that getNumberPage
                // assigns.
                return mMgr.mDBAgent.pageNow;
            }
        }

        #endregion propertys

        #endregion 使用分页获得数据

        #region 直接获得datatable

        #region getTableAll

        /// <summary>
        /// 获得所有行,并返回DataTable
        /// </summary>
        /// <param name="pSubsetName">字段子集（可选）</param>
        public DataTable getTableAll(string pSubsetName = "")
        {

            try
            {
                // The select list is rebuilt from the subset and the manager's conditions are
                // cleared so that every row of mTableName is read.
                mMgr.mDBAgent.clearSelect();
                mMgr.addSelectFromData(pSubsetName);
                mMgr.clearCondition();
                DataTable lDataTable = mMgr.mDBAgent.select(mMgr.mTableName);
                // The table is also registered in the agent's shared DataSet; DataSet.Tables.Add
                // throws if the table already belongs to another DataSet.
                mMgr.mDBAgent.dataSet.Tables.Add(lDataTable);
                return lDataTable;
            }
            finally
            {
            }
        }

        #endregion getTableAll

        #region getTableByKey

        /// <summary>
        /// 根据当前的主键，返回当前所有相关行,并返回DataTable(内容通常为1行)
        /// </summary>
        /// <param name="pSubsetName">字段子集（可选）</param>
        public DataTable getTableByKey(string pSubsetName = "")
        {
            try
            {
                // Rebuilds the select list, then clears the agent's conditions and filters on
                // mCondition's key, so the result normally holds at most the row for that key.
                mMgr.mDBAgent.clearSelect();
                mMgr.addSelectFromData(pSubsetName);

                mMgr.mDBAgent.clearCondition();
                mMgr.addKeyCondition(mMgr.mCondition);

                //获得数据
                DataTable lDataTable = mMgr.mDBAgent.select(mMgr.mTableName);
                // A null result is returned without touching the DataSet, because Tables.Add does
                // not accept null.
                if (lDataTable != null)
                    mMgr.mDBAgent.dataSet.Tables.Add(lDataTable);
                return lDataTable;
            }
            finally
            {
            }
        }

        #endregion getTableByKey

        #region getTableByCondition

        /// <summary>
        /// 根据外部条件，返回当前所有相关行,并返回DataTable
        /// </summary>
        /// <param name="pSubsetName">字段子集（可选）</param>
        public DataTable getTableByOuterCondition(string pSubsetName = "")
        {
            try
            {
                // Conditions are left untouched, so the rows are whatever the caller's earlier
                // conditions select; only the column list is rebuilt.
                mMgr.mDBAgent.clearSelect();
                mMgr.addSelectFromData(pSubsetName);
                DataTable lDataTable = mMgr.mDBAgent.select(mMgr.mTableName);
                mMgr.mDBAgent.dataSet.Tables.Add(lDataTable);
                return lDataTable;
            }
            finally
            {
            }
        }

        /// <summary>
        /// 根据自定义条件，返回当前所有相关行,并返回DataTable
        /// </summary>
        /// <param name="pConditionName">条件名称(可选)</param>
        /// <param name="pSubsetName">字段子集(可选)</param>
        public DataTable getTableByCondition(string pConditionName = null, string pSubsetName = "")
        {
            // A named condition is appended to the existing ones before the outer-condition query
            // runs; null and empty names add nothing.
            if (!string.IsNullOrEmpty(pConditionName))
            {
                mMgr.addDefindCondition(pConditionName);
            }
            return getTableByOuterCondition(pSubsetName);
        }

        #endregion getTableByCondition

        #endregion 直接获取DataTable

        #region Count

        /// <summary>
        /// 获得记录计数
        /// </summary>
        /// <param name="pConditionName">条件名称(可选)</param>
        /// <returns>计数结果(int)</returns>
        public int getCount(string pConditionName = null)
        {
            // Like existByCondition, this adds to rather than replaces the conditions already on
            // the agent.
            if (!string.IsNullOrEmpty(pConditionName))
            {
                mMgr.addDefindCondition(pConditionName);
            }
            return mMgr.mDBAgent.getCount();
        }

        #endregion Count

        /// <summary>
        /// 获得 insert操作的 identity 递增段 生成的值, 仅有当使用insert函数并设置returnIdentity为true时，该函数才会取得正确值
        /// </summary>
        public object mIdentityResult
        {
            // Passes through the agent's stored identity value, which insertByKey fills only when
            // pReturnIdentity is true.
            get { return mMgr.mDBAgent.myIdentityResult; }
        }

        #endregion 获取内容

        #region CUD

        #region Insert

        internal bool insertByKey(T pEntity, bool pRaiseEvent, bool pNotCheckKeyExist, bool pReturnIdentity = false)
        {
            // Views and insert-disabled managers throw instead of returning false, unlike the
            // ordinary failure paths below.
            if (mMgr.mIsDBView || mMgr.mDisableInsert)
            {
                throw new DBProxyException("Insert is disable");
            }
            try
            {
                //检查重复主键
                mMgr.mDBAgent.clearCondition();
                // The key condition is set before the optional duplicate check; with
                // pNotCheckKeyExist true the count query is skipped and the insert goes ahead
                // whether or not the key exists.
                mMgr.addKeyCondition(pEntity);
                if (!pNotCheckKeyExist)
                {
                    if (mMgr.mDBAgent.getCount() > 0)
                    {
                        mMgr.info = "Currently have the data, can not repeat added";
                        return false;
                    }
                }

                // With mJoinParent the entity spans two tables: the parent part is inserted
                // through insertSecond and then the subclass part through insert, each with a
                // freshly cleared parameter set. If the subclass parameters fail, false is
                // returned after the parent insert has already run.
                if (mMgr.mDBAgent.mJoinParent)
                {
                    //父类
                    mMgr.mDBAgent.clearParameter();
                    HandleResult<string> lHandleResult = mMgr.createParameterFromDataForParentClass(pEntity, true);
                    if (lHandleResult.mResult == EMHandleResult.handleOK)
                        mMgr.mDBAgent.insertSecond(pReturnIdentity);
                    else
                    {
                        mMgr.info = "No can be inserted into the data without execution";
                        return false;
                    }

                    //子类
                    mMgr.mDBAgent.clearParameter();
                    lHandleResult = mMgr.createParameterFromDataForSubClass(pEntity, true);
                    if (lHandleResult.mResult == EMHandleResult.handleOK)
                        mMgr.mDBAgent.insert(pReturnIdentity);
                    else
                    {
                        mMgr.info = "No can be inserted into the data without execution";
                        return false;
                    }

                    //触发事件
                    if (pRaiseEvent)
                    {
                        // The Added event fires before affectedRecord is checked, so listeners are
                        // notified even when the insert affected no rows.
                        mMgr.autoRaiseDataChangedEvent(DataRowState.Added, pEntity);
                    }

                    //判断返回结果
                    if (mMgr.mDBAgent.affectedRecord > 0)
                    {
                        return true;
                    }
                    mMgr.info = "Unknown error, without adding any records.";
                    return false;
                }
                else
                {
                    mMgr.mDBAgent.clearParameter();
                    // The second argument is true for inserts here and false in updateByKey.
                    HandleResult<string> lHandleResult = mMgr.createParameterFromData(pEntity, true);
                    if (lHandleResult.mResult == EMHandleResult.handleOK)
                    {
                        mMgr.mDBAgent.insert(pReturnIdentity);

                        //触发事件
                        if (pRaiseEvent)
                        {
                            mMgr.autoRaiseDataChangedEvent(DataRowState.Added, pEntity);
                        }
                        //判断返回结果
                        if (mMgr.mDBAgent.affectedRecord > 0)
                        {
                            return true;
                        }
                        mMgr.info = "Unknown error, without adding any records.";
                        return false;
                    }
                    
                    mMgr.info = "No can be inserted into the data without execution";
                    return false;
                }
            }
            finally
            {
            }
        }

        /// <summary>
        /// 生成插入的Sql语句内容
        /// </summary>
        /// <param name="pEntity">实体类</param>
        /// <returns>生成的Sql内容</returns>
        public HandleResult<string> createInsertSql(T pEntity)
        {
            // Unlike insertByKey, a view or a disabled insert yields a Fail result instead of an
            // exception.
            if (mMgr.mIsDBView || mMgr.mDisableInsert)
            {
                return new HandleResult<string>(EMHandleResult.handleFail, "对像是视图或者对像禁止写入");
            }
            StringBuilder lsb = new StringBuilder();
            mMgr.mDBAgent.clearCondition();
            // Only produces SQL text and runs nothing; in the joined case the parent statement,
            // produced with createInsert(true), comes first and the subclass statement follows on
            // its own line. A failed parameter build returns that result as is, and any text built
            // so far is dropped.
            if (mMgr.mDBAgent.mJoinParent)
            {
                //父类
                mMgr.mDBAgent.clearParameter();
                HandleResult<string> lHandleResult = mMgr.createParameterFromDataForParentClass(pEntity, true);
                if (lHandleResult.mResult == EMHandleResult.handleOK)
                    lsb.AppendLine(mMgr.mDBAgent.createInsert(true));
                else
                    return lHandleResult;
                //子类
                mMgr.mDBAgent.clearParameter();
                lHandleResult = mMgr.createParameterFromDataForSubClass(pEntity, true);
                if (lHandleResult.mResult == EMHandleResult.handleOK)
                    lsb.AppendLine(mMgr.mDBAgent.createInsert(false));
                else
                    return lHandleResult;
            }
            else
            {
                mMgr.mDBAgent.clearParameter();
                HandleResult<string> lHandleResult = mMgr.createParameterFromData(pEntity, true);
                if (lHandleResult.mResult == EMHandleResult.handleOK)
                    lsb.AppendLine(mMgr.mDBAgent.createInsert(false));
                else
                    return lHandleResult;
            }
            // On success the message field carries the generated SQL rather than a status text.
            return new HandleResult<string>(EMHandleResult.handleOK, lsb.ToString());
        }

        #endregion Insert

        #region Update

        internal bool updateByKey(T pEntity, bool pRaiseEvent, string pSubsetName = "")
        {
            if (mMgr.mIsDBView || mMgr.mDisableUpdate)
            {
                throw new DBProxyException("Update is disable");
            }
            try
            {
                mMgr.mDBAgent.clearCondition();
                // One key condition serves both tables in the joined case; it is not cleared
                // between the subclass and parent updates.
                mMgr.addKeyCondition(pEntity);

                if (mMgr.mDBAgent.mJoinParent)
                {
                    //子类
                    mMgr.mDBAgent.clearParameter();
                    // Update order is the reverse of insert: the subclass row first, then the
                    // parent row through updateSecond.
                    HandleResult<string> lHandleResult = mMgr.createParameterFromDataForSubClass(pEntity, false, pSubsetName);
                    bool lSubChanged = lHandleResult.mResult == EMHandleResult.handleOK;
                    // A non-success here means the subclass has nothing to update; the parent is
                    // still updated when its own columns changed.
                    if (lSubChanged)
                        mMgr.mDBAgent.update();

                    //父类
                    mMgr.mDBAgent.clearParameter();
                    lHandleResult = mMgr.createParameterFromDataForParentClass(pEntity, false, pSubsetName);
                    // A parent with no changed fields is skipped silently after a subclass update;
                    // the result still depends on affectedRecord.
                    if (lHandleResult.mResult == EMHandleResult.handleOK)
                        mMgr.mDBAgent.updateSecond();
                    else if (!lSubChanged)
                    {
                        mMgr.info = "无更改内容,不需要执行修改";
                        return false;
                    }

                    //触发事件
                    if (pRaiseEvent)
                    {
                        mMgr.autoRaiseDataChangedEvent(DataRowState.Modified, pEntity);
                    }

                    //判断返回结果
                    if (mMgr.mDBAgent.affectedRecord > 0)
                    {
                        return true;
                    }
                    // A positive affectedRecord counts as success; otherwise no row matched the
                    // key.
                    mMgr.info = "当前不存在匹配记录,不能修改";
                    return false;

                }
                else
                {
                    mMgr.mDBAgent.clearParameter();
                    // Non-joined case: pSubsetName limits the fields gathered, and a result other
                    // than handleOK is treated as "nothing changed" and runs no statement.
                    HandleResult<string> lHandleResult = mMgr.createParameterFromData(pEntity, false, pSubsetName);
                    if (lHandleResult.mResult == EMHandleResult.handleOK)
                    {
                        mMgr.mDBAgent.update();

                        //触发事件
                        if (pRaiseEvent)
                        {
                            mMgr.autoRaiseDataChangedEvent(DataRowState.Modified, pEntity);
                        }

                        //判断返回结果
                        if (mMgr.mDBAgent.affectedRecord > 0)
                        {
                            return true;
                        }
                        mMgr.info = "当前不存在匹配记录,不能修改";
                        return false;
                    }
                    else
                    {
                        mMgr.info = "无更改内容,不需要执行修改";
                        return false;
                    }
                }
            }
            finally
            {
            }
        }

        /// <summary>
        /// 根据自定义条件及自定义更新字段，修改数据库（如果存在匹配记录，则全部修改）
        /// </summary>
        /// <param name="pMultiUpdateName">自定义更新名称</param>
        /// <param name="pConditionName">自定义条件名称</param>
        /// <returns>影响行数</returns>
        public virtual int updateMultiValueByCondition(string pMultiUpdateName, string pConditionName = null)
        {
            // Uses the agent's current conditions plus an optional named one; with no conditions
            // at all the update applies to every matching row the agent selects.
            if (mMgr.mIsDBView || mMgr.mDisableUpdate)
            {
                throw new DBProxyException("Update is disable");
            }

            try
            {
                if (!string.IsNullOrEmpty(pConditionName))
                {
                    mMgr.addDefindCondition(pConditionName);
                }
                mMgr.mDBAgent.clearParameter();
                // The SET values come from the named multi-update definition instead of an entity.
                mMgr.createMultiUpdateParameter(pMultiUpdateName);
                mMgr.mDBAgent.update();
                // The Modified event is raised with a null entity, since many rows may be
                // affected, and it fires whatever the affected count.
                mMgr.autoRaiseDataChangedEvent(DataRowState.Modified, null);
                // Returns the affected row count itself, so 0 means no row matched rather than an
                // error.
                return mMgr.mDBAgent.affectedRecord;
            }
            finally
            {
            }
        }

        #endregion Update

        #region Delete

        internal bool deleteByKey(T pEntity, bool pRaiseEvent)
        {
            if (mMgr.mIsDBView || mMgr.mDisableDelete)
            {
                throw new DBProxyException("Delete is disable");
            }

            try
            {
                mMgr.mDBAgent.clearCondition();
                // The subclass row is deleted first under the key condition, then, for joined
                // entities, the parent row through deleteSecond under the same condition.
                mMgr.addKeyCondition(pEntity);
                mMgr.mDBAgent.delete();

                //相关起来的父类
                if (mMgr.mDBAgent.mJoinParent)
                {
                    mMgr.mDBAgent.deleteSecond();
                }

                //触发事件
                if (pRaiseEvent)
                {
                    mMgr.autoRaiseDataChangedEvent(DataRowState.Deleted, pEntity);
                }

                //判断返回结果
                if (mMgr.mDBAgent.affectedRecord > 0)
                {
                    return true;
                }
                mMgr.info = "当前不存在匹配记录,没有删除成功";
                return false;
            }
            finally
            {
            }
        }

        /// <summary>
        /// 根据主键，删除数据
        /// </summary>
        /// <returns>成功或失败</returns>
        public bool deleteByKey()
        {
            // Always raises the Deleted event, with mCondition as the entity.
            return deleteByKey(mMgr.mCondition, true);
        }

        /// <summary>
        /// 根据唯一键，删除数据
        /// </summary>
        /// <param name="pUniqueName">唯一键名称(可选)</param>
        /// <returns>成功或失败</returns>
        public bool deleteByUnique(string pUniqueName = "")
        {
            // The view and disabled check comes before the null-agent check, so a guarded view
            // throws DBProxyException even without an agent.
            if (mMgr.mIsDBView || mMgr.mDisableDelete)
            {
                throw new DBProxyException("Delete is disable");
            }

            if (mMgr.mDBAgent == null)
            {
                throw new NullReferenceException("此处不能传递为空的DBAgent对像");
            }
            mMgr.mDBAgent.clearCondition();
            mMgr.addUniqueCondition(mMgr.mCondition, pUniqueName);
            // Unlike deleteByKey, the table name is passed explicitly and no parent row is
            // deleted.
            mMgr.mDBAgent.delete(mMgr.mTableName);
            // The event fires with a null entity whether or not any row was removed.
            mMgr.autoRaiseDataChangedEvent(DataRowState.Deleted, null);

            //判断返回结果
            if (mMgr.mDBAgent.affectedRecord > 0)
            {
                return true;
            }
            mMgr.info = "当前不存在匹配记录,没有删除成功";
            return false;
        }

        /// <summary>
        /// 根据自定义条件删除记录
        /// </summary>
        /// <param name="pConditionName">条件名称(可选)</param>
        public bool deleteByCondition(string pConditionName = null)
        {
            if (mMgr.mIsDBView || mMgr.mDisableDelete)
            {
                throw new DBProxyException("Delete is disable");
            }
            if (mMgr.mDBAgent == null)
            {
                throw new NullReferenceException("此处不能传递为空的DBAgent对像");
            }
            // Conditions are not cleared: a null or empty name deletes whatever the existing
            // conditions match, and deleteAll relies on this by clearing conditions first.
            if (!string.IsNullOrEmpty(pConditionName))
            {
                mMgr.addDefindCondition(pConditionName);
            }
            mMgr.mDBAgent.delete(mMgr.mTableName);
            mMgr.autoRaiseDataChangedEvent(DataRowState.Deleted, null);

            //判断返回结果
            if (mMgr.mDBAgent.affectedRecord > 0)
            {
                return true;
            }
            mMgr.info = "当前不存在匹配记录,没有删除成功";
            return false;
        }

        /// <summary>
        /// 根据外部条件删除数据
        /// </summary>
        public bool deleteByOuterCondition()
        {
            // Same as a call with a null name: only the caller's outer conditions decide which
            // rows go.
            return deleteByCondition(null);
        }

        /// <summary>
        /// 直接将当前表中所有数据删除掉(警告：此操作不支持撤消)
        /// </summary>
        /// <param name="pTruncate">是否采用Truncate方式（true,则生成Truncate sql 语句；false，则生成无条件的Delete sql 语句，pDBAgent中的condition也不起作用）</param>
        public HandleResult<string> deleteAll(bool pTruncate = false)
        {
            try
            {
                if (pTruncate)
                {
                    // Goes through TruncateTable so the view and delete-disabled guards apply.
                    TruncateTable(mMgr.mTableName);
                }
                else
                {
                    // The return value is ignored, so handleOK is returned even when nothing was
                    // deleted; only exceptions become Fail results.
                    mMgr.mDBAgent.clearCondition();
                    deleteByCondition(null);
                }
                return new HandleResult<string>(EMHandleResult.handleOK);
            }
            catch (Exception ex)
            {
                // Exceptions from either path, including the DBProxyException thrown for views or
                // disabled deletion, become a Fail result that carries the message.
                return new HandleResult<string>(EMHandleResult.handleFail, ex.Message);
            }
        }

        #endregion Delete

        #endregion CUD
    }
}
