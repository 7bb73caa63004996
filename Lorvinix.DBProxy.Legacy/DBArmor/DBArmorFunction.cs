/*
 * Runs the common database operations for one entity type T through a shared manager, mMgr, which
 * holds the table name, the view and disable flags, the condition entity, the info message and a
 * DB agent. Most methods reset part of the agent's state (select list, conditions or parameters),
 * have mMgr add columns or conditions, run a count, select, insert, update or delete on the agent,
 * and then read its counters. Conditions stay on the shared agent between calls, so a method that
 * does not clear them runs against whatever earlier calls left behind. Insert, update and delete
 * methods check the view and disable flags and throw DBProxyException, while createInsertSql
 * returns an exception result instead. When the agent joins a parent table, each write touches two
 * rows, one of them through the agent's "Second" calls.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Text;
using Lorvinix.ShareModuleV103;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// Derived classes must assign mMgr before calling any member, because every non-abstract
    /// member here dereferences it without a null check.
    /// </summary>
    public abstract class DBArmorFunction<T> where T : EntityBase, new()
    {
        /// <summary>
        /// Shared state for all operations: the condition entity (mCondition), the flags, the table
        /// name, the info message that failing methods set, and the agent whose conditions, select
        /// list and parameters persist between calls.
        /// </summary>
        protected DbArmorBase<T> mMgr;

        #region 基础函数

        /// <summary>
        /// Derived classes implement the key lookup; the public getOneByKey overload passes
        /// mMgr.mCondition as pCondition.
        /// </summary>
        internal abstract T getOneByKey(T pCondition, string pSubsetName = "");

        internal abstract T getOneByUnique(T pCondition, string pSubsetName = "");

        /// <summary>
        /// Derived classes implement this; pSubsetName picks which columns are read.
        /// </summary>
        public abstract T getOneByCondition(string pConditionName = "", string pSubsetName = "");

        /// <summary>
        /// Every List and DBList convenience overload below ends here, passing an empty string for
        /// any name it does not take.
        /// </summary>
        public abstract List<T> getListByCondition(string pConditionName, string pSubsetName);

        /// <summary>
        /// The paging methods call this after they have moved the agent's page position, so
        /// implementations should read the page the agent currently points at.
        /// </summary>
        public abstract List<T> getPageListByOuterCondition(string pSubsetName = "");

        /// <summary>
        /// 清除此表实体在数据库中的全部数据
        /// 本操作高度危险，请谨慎使用。
        /// </summary>
        public void TruncateTable()
        {
            TruncateTable(mMgr.mTableName);
        }

        /// <summary>
        /// 清除指定表全部数据
        /// 本操作高度危险，请谨慎使用。
        /// </summary>
        /// <param name="pTableName">表名称</param>
        public void TruncateTable(string pTableName)
        {
            // Views and tables with delete disabled refuse truncation before any statement reaches
            // the agent.
            if (mMgr.mIsDBView || mMgr.mDisableDelete) throw new DBProxyException("此对像不支持此操作或者删除功能被禁用.");
            mMgr.mDBAgent.TruncateTable(pTableName);
        }

        #endregion

        #region Exsit功能

       /// <summary>
       /// Clears earlier conditions first so that only the key columns filter the count; the result
       /// is true when one or more rows match.
       /// </summary>
       internal bool existByKey(T pKey)
        {
           mMgr.mDBAgent.clearCondition();
           mMgr.addKeyCondition(pKey);

            return mMgr.mDBAgent.getCount()>0;
        }

        /// <summary>
        /// 检查以当期Entity主键为条件是否有重复
        /// </summary>
        /// <returns></returns>
        public bool existByKey()
        {
            // The caller must fill the key fields of mMgr.mCondition before calling.
            return existByKey(mMgr.mCondition);
        }

        /// <summary>
        /// 获取记录数量,Condition基于内部配置
        /// </summary>
        /// <returns></returns>
        public int getRecordCount()
        {
            // Nothing is cleared here, so the count uses whatever conditions are currently on the
            // agent, including ones left by earlier calls.
            return mMgr.mDBAgent.getCount();
        }

        /// <summary>
        /// 检查是否按唯一最引注册条件有重复
        /// </summary>
        /// <param name="pData"></param>
        /// <returns></returns>
        public bool existByUnique(T pData)
        {
            // Clearing first keeps conditions from earlier calls out of the duplicate check.
            mMgr.mDBAgent.clearCondition();
            mMgr.addUniqueCondition(pData);
            return mMgr.mDBAgent.getCount() > 0;
        }

        /// <summary>
        /// 检查是否按唯一最引注册条件有重复
        /// </summary>
        /// <returns></returns>
        public bool existByUnique()
        {
            return existByUnique(mMgr.mCondition);
        }

        /// <summary>
        /// 检查当前设置是否重复，使用当前的存储条件.
        /// </summary>
        /// <returns></returns>
        public bool existByCondition(string pConditionName = "")
        {
            // Nothing is cleared; a non-empty name adds a named condition on top of the existing
            // ones, and an empty or null name counts with the current conditions only.
            if (!string.IsNullOrEmpty(pConditionName))
            {
                mMgr.addDefindCondition(pConditionName);
            }
            return mMgr.mDBAgent.getCount() > 0;
        }

        /// <summary>
        /// 检查是否按唯一索引注重复忽略当前主键，用于修改时候判断。
        /// </summary>
        /// <param name="pData"></param>
        /// <returns></returns>
        public bool existByUniqueExcludeSelf(T pData)
        {
            mMgr.mDBAgent.clearCondition();
            // The condition is built from pData's unique columns through
            // addUniqueExculdeKeyCondition, so a record being edited can be checked against others
            // without matching its own row.
            mMgr.addUniqueExculdeKeyCondition(pData);
            return mMgr.mDBAgent.getCount() > 0;
        }

        /// <summary>
        /// 检查是否按唯一索引注重复忽略当前主键，用于修改时候判断。
        /// </summary>
        /// <returns></returns>
        public bool existByUniqueExcludeSelf()
        {
            return existByUniqueExcludeSelf(mMgr.mCondition);
        }

        #endregion

        #region 辅助函数

        public string getUniqueSelectSqlByCondition(string pConditionName = "")
        {
            // Only the select list is reset, so the returned SQL text also carries any conditions
            // already on the agent; the statement is built but not executed.
            mMgr.mDBAgent.clearSelect();
            mMgr.addUniqueSelect();
            if (!string.IsNullOrEmpty(pConditionName))
            {
                mMgr.addDefindCondition(pConditionName);
            }
           return mMgr.mDBAgent.createSelect();
        }

        /// <summary>
        /// 获取设置之查询语句
        /// </summary>
        /// <param name="pConditionName"></param>
        /// <param name="pSubsetName"></param>
        /// <returns></returns>
        public string getSubsetSelectSqlByCondition(string pConditionName = "", string pSubsetName = "")
        {
            mMgr.mDBAgent.clearSelect();
            // pSubsetName decides which columns go into the select list.
            mMgr.addSelectFromData(pSubsetName);
            if (!string.IsNullOrEmpty(pConditionName))
            {
                mMgr.addDefindCondition(pConditionName);
            }
          return mMgr.mDBAgent.createSelect();
        }

        public string getKeySelectSqlByCondition(string pConditionName = "")
        {
            mMgr.mDBAgent.clearSelect();
            // Selects the key columns, which gives SQL text suitable for use as a key subquery or
            // for key-only reads.
            mMgr.addKeySelect();
            if (!string.IsNullOrEmpty(pConditionName))
            {
                mMgr.addDefindCondition(pConditionName);
            }
            return mMgr.mDBAgent.createSelect();
        }

        #endregion

        #region Select Instance

        /// <summary>
        /// 通过当前唯一索引构建来获取结果，可以通过子集名称来取部分元素
        /// </summary>
        /// <returns>任一符合要求唯一索引的IEntity</returns>
        public T getOneByUnique(string pSubsetName = "")
        {
            return getOneByUnique(mMgr.mCondition, pSubsetName);
        }

        /// <summary>
        /// 通过当前外部用户输入的值来查找结果
        /// </summary>
        /// <returns></returns>
        public T getOneByKey(string pSubsetName = "")
        {
            return getOneByKey(mMgr.mCondition, pSubsetName);
        }

        #endregion

        #region List<T>

        /// <summary>
        /// 取出记录列表，通过当前设置的条件
        /// </summary>
        /// <returns></returns>
        public List<T> getListByOuterCondition()
        {
            // Passes empty condition and subset names, so the list depends on the conditions
            // already set on the agent.
            return getListByCondition("");
        }

        /// <summary>
        /// 获取满足指定now存储条件下的列表
        /// </summary>
        /// <param name="pConditionName"></param>
        /// <returns></returns>
        public List<T> getListByCondition(string pConditionName)
        {
            return getListByCondition(pConditionName, "");
        }

        /// <summary>
        /// 用当前条件存储的条件,获取结果集合
        /// </summary>
        /// <param name="pSubsetName"></param>
        /// <returns></returns>
        public List<T> getListByOuterCondition(string pSubsetName)
        {
            return getListByCondition("", pSubsetName);
        }

        #endregion
        #region DBList

        /// <summary>
        /// 获取Entity集合，以当前扩展条件为条件
        /// </summary>
        /// <returns></returns>
        public  virtual DBList<T> getDBListByOuterCondition()
        {
            return getDBListByCondition("");
        }

        /// <summary>
        /// 获取Entity集合，通过指名内部条件为条件.
        /// </summary>
        /// <param name="pConditionName"></param>
        /// <returns></returns>
        public virtual DBList<T> getDBListByCondition(string pConditionName)
        {
            return getDBListByCondition(pConditionName, "");
        }

        public virtual DBList<T> getDBListByCondition(string pConditionName, string pSubsetName)
        {
            // Wraps the plain list from the abstract getListByCondition in a DBList.
            return new DBList<T>(getListByCondition(pConditionName, pSubsetName));
        }

        #endregion

        #region BindingList

        public List<T> getAllList(string pSubsetName = "")
        {
            // Clears conditions through mMgr, not only on the agent, before delegating, so the
            // list is meant to cover the whole table.
            mMgr.clearCondition();
            return getListByCondition("", pSubsetName);
        }

        public virtual DBList<T> getAllDBList(string pSubsetName = "")
        {
            return new DBList<T>(getAllList(pSubsetName));
        }
        #endregion

        #region 分页操作

        /// <summary>
        /// 取第一页记录
        /// </summary>
        /// <returns></returns>
        public List<T> getFirstPage(string pSubsetName = "")
        {
            // The page position must be set before getPageListByOuterCondition runs, because that
            // method reads the agent's current page.
            mMgr.mDBAgent.flipFirstPage();
            return getPageListByOuterCondition(pSubsetName);
        }

        /// <summary>
        /// 选择特定页号数据
        /// </summary>
        /// <param name="pPageIndex"></param>
        /// <param name="pSubsetName"></param>
        /// <returns></returns>
        public List<T> getNumberPage(int pPageIndex, string pSubsetName = "")
        {
            // In-range indexes set pageNow directly; out-of-range ones are clamped. Example with
            // pageCount 5: index 3 reads page 3, index -1 reads the first page, and index 7 reads
            // the last page. When pageCount is 0, every non-negative index takes the last-page
            // branch.
            if (pPageIndex >= 0 && pPageIndex < mMgr.mDBAgent.pageCount)
            {
                mMgr.mDBAgent.pageNow = pPageIndex;
            }
            else
            {
                if (pPageIndex < 0)
                {
                    return getFirstPage(pSubsetName);
                }
                else if (pPageIndex >= mMgr.mDBAgent.pageCount)
                {
                    return getLastPage(pSubsetName);
                }
            }
            // Only reached for in-range indexes; the clamped cases have already returned.
            return getPageListByOuterCondition(pSubsetName);
        }

        /// <summary>
        /// 获取上一页的数据
        /// </summary>
        /// <param name="pSubsetName"></param>
        /// <returns></returns>
        public List<T> getPreviousPage(string pSubsetName = "")
        {
            // The agent moves the page position; the list for the new position is then read
            // through the abstract paging method.
            mMgr.mDBAgent.flipPreviousPage();
            return getPageListByOuterCondition(pSubsetName);
        }

        /// <summary>
        /// 取下页记录
        /// </summary>
        /// <param name="pSubsetName"></param>
        /// <returns></returns>
        public List<T> getNextPage(string pSubsetName = "")
        {
            mMgr.mDBAgent.flipNextPage();
            return getPageListByOuterCondition(pSubsetName);
        }

        /// <summary>
        /// 获取最后一页的数据
        /// </summary>
        /// <param name="pSubsetName"></param>
        /// <returns></returns>
        public List<T> getLastPage(string pSubsetName = "")
        {
            mMgr.mDBAgent.flipLastPage();
            return getPageListByOuterCondition(pSubsetName);
        }

        /// <summary>
        /// 是否页首
        /// </summary>
        public bool pageBof { get { return mMgr.mDBAgent.pageBof; } }
        
        /// <summary>
        /// 是否为页尾
        /// </summary>
        public bool pageEof { get { return mMgr.mDBAgent.pageEof; } }

        /// <summary>
        /// 当前纪录数
        /// </summary>
        public int currentPageSize { get { return mMgr.mDBAgent.currentPageSize; } }

        /// <summary>
        /// 页面总数
        /// </summary>
        public int pageCount { get { return mMgr.mDBAgent.pageCount; } }

        /// <summary>
        /// 当前为mDataCount集合的第几页.
        /// </summary>
        public int pageIndex { get { return mMgr.mDBAgent.pageNow; } }

        #endregion

        #region DataTable
        public DataTable getTableAll(string pSubsetName = "")
        {
            // Sets the columns, then clears conditions through mMgr, so the select covers every
            // row of mTableName.
            mMgr.mDBAgent.clearSelect();
            mMgr.addSelectFromData(pSubsetName);
            mMgr.clearCondition();
            System.Data.DataTable r_Result = mMgr.mDBAgent.select(mMgr.mTableName);
            // The returned table is also added to the agent's dataSet, so a caller can reach it
            // there as well as through the return value.
            mMgr.mDBAgent.dataSet.Tables.Add(r_Result);
            return r_Result;
        }

        public DataTable getTableByKey(string pSubsetName = "")
        {
            mMgr.mDBAgent.clearSelect();
            mMgr.addSelectFromData(pSubsetName);
            mMgr.mDBAgent.clearCondition();
            // The key fields come from mMgr.mCondition, which the caller must fill first.
            mMgr.addKeyCondition(mMgr.mCondition);
            System.Data.DataTable r_Result = mMgr.mDBAgent.select(mMgr.mTableName);
            // A null result is returned as is and is not added to dataSet.
            if (r_Result != null)
            {
                mMgr.mDBAgent.dataSet.Tables.Add(r_Result);
            }
            return r_Result;
        }

        /// <summary>
        /// 获取SubSet内当前设置外部条件的结果集
        /// </summary>
        /// <param name="pSubsetName"></param>
        /// <returns></returns>
        public DataTable getTableByOuterCondition(string pSubsetName = "")
        {
            // Only the select list is reset; the conditions already on the agent, the outer
            // conditions, decide which rows are returned.
            mMgr.mDBAgent.clearSelect();
            mMgr.addSelectFromData(pSubsetName);

            System.Data.DataTable r_Result = mMgr.mDBAgent.select(mMgr.mTableName);
            mMgr.mDBAgent.dataSet.Tables.Add(r_Result);
            return r_Result;
        }

        /// <summary>
        /// 按定义的条件名称进行筛选
        /// </summary>
        /// <param name="pConditionName"></param>
        /// <param name="pSubsetName"></param>
        /// <returns></returns>
        public DataTable getTableByCondition(string pConditionName = null, string pSubsetName = "")
        {
            //添加 动态条件
            if (!string.IsNullOrEmpty(pConditionName))
            {
                // The named condition is added to the existing conditions before the select runs.
                mMgr.addDefindCondition(pConditionName);
            }
            return getTableByOuterCondition(pSubsetName);
        }

        #endregion

        #region count

        /// <summary>
        /// Nothing is cleared, so a named condition narrows whatever conditions are already
        /// present.
        /// </summary>
        public int getCount(string pConditionName = null)
        {
            //添加 动态条件
            if (!string.IsNullOrEmpty(pConditionName))
            {
                mMgr.addDefindCondition(pConditionName);
            }
            return mMgr.mDBAgent.getCount();
        }
        #endregion
  
        /// <summary>
        /// Passes through the agent's myIdentityResult value.
        /// </summary>
        public object mIdentityResult { get { return mMgr.mDBAgent.myIdentityResult; } }

        #region 增ADD
        /// <summary>
        /// 向数据中追加记录
        /// </summary>
        /// <param name="pEntity">实体对像</param>
        /// <param name="pRaiseEvent">是否激发基类默认事件</param>
        /// <param name="pNotCheckKeyExist">是否不检查主建已存在</param>
        internal bool insertByKey(T pEntity, bool pRaiseEvent, bool pNotCheckKeyExist, bool pReturnIdentity = false)
        {
            // Views and tables with insert disabled throw instead of returning false.
            if (mMgr.mIsDBView || mMgr.mDisableInsert)
            {
                throw new DBProxyException("Insert is disable");
            }
            mMgr.mDBAgent.clearCondition();
            // The key condition is added even when pNotCheckKeyExist is true; it is used here only
            // for the duplicate count.
            mMgr.addKeyCondition(pEntity);
            if (!pNotCheckKeyExist)
            {
                // A matching key returns false with an info message, and no insert is attempted.
                if(mMgr.mDBAgent.getCount() > 0)
                {
                    mMgr.info = "Currently have the data, can not repeat added";
                    return false;
                }
            }

            // In the joined case the parent row is inserted first with insertSecond, then the
            // subclass row with insert; if the parent parameters cannot be built, the method
            // returns false before anything is written.
            if (mMgr.mDBAgent.mJoinParent)
            {
                mMgr.mDBAgent.clearParameter();
                if (mMgr.createParameterFromDataForParentClass(pEntity, true, "").mResult == EMHandleResult.Success)
                {
                    mMgr.mDBAgent.insertSecond(pReturnIdentity);
                }
                else
                {
                    mMgr.info = "No can be inserted into the data without execution";
                    return false;
                }

                mMgr.mDBAgent.clearParameter();
                if (mMgr.createParameterFromDataForSubClass(pEntity, true, "").mResult == EMHandleResult.Success)
                {
                    mMgr.mDBAgent.insert(pReturnIdentity);
                }
                else
                {
                    mMgr.info = "No can be inserted into the data without execution";
                    return false;
                }

                // The Added event is raised before affectedRecord is checked, so listeners are
                // notified even when the insert reports no rows.
                if (pRaiseEvent)
                {
                    mMgr.raiseAutoDataChangedEvent(DataRowState.Added, pEntity);
                }
                // affectedRecord is read once, after both inserts have run.
                if (mMgr.mDBAgent.affectedRecord > 0)
                {
                    return true;
                }
                else
                {
                    mMgr.info = "Unknown error, without adding any records.";
                    return false;
                }
            }
            else
            {
                mMgr.mDBAgent.clearParameter();
                // The second argument is true in the insert paths and false in the update paths of
                // this class.
                if (mMgr.createParameterFromData(pEntity, true, "").mResult == EMHandleResult.Success)
                {
                    mMgr.mDBAgent.insert(pReturnIdentity);

                    if (pRaiseEvent)
                    {
                        mMgr.raiseAutoDataChangedEvent(DataRowState.Added, pEntity);
                    }

                    if (mMgr.mDBAgent.affectedRecord > 0)
                    {
                        return true;
                    }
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

        /// <summary>
        /// 创建插入语句.
        /// </summary>
        /// <param name="pEntity"></param>
        /// <returns></returns>
        public HandleResult<string> createInsertSql(T pEntity)
        {
            // Instead of throwing as insertByKey does, a view or an insert-disabled table yields
            // an Exception result.
            if (mMgr.mIsDBView || mMgr.mDisableInsert)
            {
                return new HandleResult<string>(EMHandleResult.Exception, "对像是视图或者对像禁止写入");
            }
            System.Text.StringBuilder r_Append = new System.Text.StringBuilder();
            mMgr.mDBAgent.clearCondition();
            // For joined tables the text holds the parent INSERT, built with createInsert(true),
            // on the first line and the subclass INSERT on the next; a failed parameter build
            // returns that failure result and discards any text built so far.
            if (mMgr.mDBAgent.mJoinParent)
            {
                mMgr.mDBAgent.clearParameter();
                HandleResult<string> r_Result = mMgr.createParameterFromDataForParentClass(pEntity, true, "");
                if (r_Result.mResult == EMHandleResult.Success)
                {
                    r_Append.AppendLine(mMgr.mDBAgent.createInsert(true));
                }
                else
                {
                    return r_Result;
                }

                mMgr.mDBAgent.clearParameter();
                r_Result = mMgr.createParameterFromDataForSubClass(pEntity, true, "");
                if (r_Result.mResult == EMHandleResult.Success)
                {
                    r_Append.AppendLine(mMgr.mDBAgent.createInsert(false));
                }
                else
                {
                    return r_Result;
                }
            }
            else
            {
                mMgr.mDBAgent.clearParameter();
                HandleResult<string> r_Result = mMgr.createParameterFromData(pEntity, true, "");
                if (r_Result.mResult == EMHandleResult.Success)
                {
                    r_Append.AppendLine(mMgr.mDBAgent.createInsert(false));
                }
                else
                {
                    return r_Result;
                }
            }
            // Success is reported as WriteValue, with the generated SQL text as the value.
            return new HandleResult<string>(EMHandleResult.WriteValue, r_Append.ToString());
        }
        #endregion

        #region 改Update

        /// <summary>
        /// 更新数据集内容
        /// </summary>
        /// <param name="pEntity"></param>
        internal bool updateByKey(T pEntity, bool pRaiseEvent, string pSubsetName = "")
        {
            // Views and tables with update disabled throw rather than return false.
            if (mMgr.mIsDBView || mMgr.mDisableUpdate)
            {
                throw new DBProxyException("Update is disable");
            }

            mMgr.mDBAgent.clearCondition();
            // The key condition set here is the WHERE clause for the subclass update and the
            // parent update.
            mMgr.addKeyCondition(pEntity);
            // In the joined path the subclass row is updated first. If neither the subclass nor
            // the parent has changed columns, the method returns false.
            if (mMgr.mDBAgent.mJoinParent)
            {
                // Records whether the subclass parameter build failed, so that a parent failure
                // can tell "nothing to change" apart from "subclass already updated".
                bool r_NoSubChange = false;
                mMgr.mDBAgent.clearParameter();

                if (mMgr.createParameterFromDataForSubClass(pEntity, false, pSubsetName).mResult == EMHandleResult.Success)
                {
                    mMgr.mDBAgent.update();
                }
                else
                {
                    r_NoSubChange = true;
                }
                 
                mMgr.mDBAgent.clearParameter();

                // A failure to build parent parameters is ignored when the subclass row was
                // updated, so the update can succeed with only the subclass row changed.
                if (mMgr.createParameterFromDataForParentClass(pEntity, false, pSubsetName).mResult == EMHandleResult.Success)
                {
                    mMgr.mDBAgent.updateSecond();
                }
                else if (r_NoSubChange)
                {
                    mMgr.info = "无更改内容,不需要执行修改";
                    return false;
                }

                // The Modified event fires whenever an update was issued, even if no rows matched.
                if (pRaiseEvent)
                {
                    mMgr.raiseAutoDataChangedEvent(DataRowState.Modified, pEntity);
                }

                // affectedRecord is read after both updates; false here means no matching record,
                // and info says so.
                if (mMgr.mDBAgent.affectedRecord > 0)
                {
                    return true;
                }
                else
                {
                    mMgr.info = "当前不存在匹配记录,不能修改";
                    return false;
                }
            }
            else
            {
                mMgr.mDBAgent.clearParameter();

                // A failed parameter build is treated as having nothing to change, so no UPDATE
                // runs and no event is raised.
                if (mMgr.createParameterFromData(pEntity, false, pSubsetName).mResult == EMHandleResult.Success)
                {
                    mMgr.mDBAgent.update();

                    if (pRaiseEvent)
                    {
                        mMgr.raiseAutoDataChangedEvent(DataRowState.Modified, pEntity);
                    }

                    if (mMgr.mDBAgent.affectedRecord > 0)
                    {
                        return true;
                    }
                    else
                    {
                        mMgr.info = "当前不存在匹配记录,不能修改";
                        return false;
                    }
                }
                else
                {
                    mMgr.info = "无更改内容,不需要执行修改";
                    return false;
                }
            }
        }

        /// <summary>
        /// 更新Update类指定的字段值
        /// </summary>
        /// <param name="pMultiUpdateName">updateSql模板名称</param>
        /// <param name="pConditionName">条件名称,如果不给,则用内部默认条件</param>
        public virtual int updateMultiValueByCondition(string pMultiUpdateName, string pConditionName = null)
        {

            // Views and tables with update disabled throw.
            if (mMgr.mIsDBView || mMgr.mDisableUpdate)
            {
                throw new DBProxyException("Update is disable");
            }

            //添加 动态条件
            if (!string.IsNullOrEmpty(pConditionName))
            {
                // Conditions are not cleared, so the named condition is added to whatever
                // conditions earlier calls left on the agent.
                mMgr.addDefindCondition(pConditionName);
            }
            mMgr.mDBAgent.clearParameter();

            // Parameters come from the named multi-update template rather than from an entity.
            mMgr.createMultiUpdateParameter(pMultiUpdateName);

            mMgr.mDBAgent.update();

            // The event is always raised with a null entity, even when zero rows change, because
            // no single entity describes the change.
            mMgr.raiseAutoDataChangedEvent(DataRowState.Modified, null);

            // Returns the raw affected-row count, so 0 means no rows matched the conditions.
            return mMgr.mDBAgent.affectedRecord;
        }
        #endregion

        #region 删Delete

        /// <summary>
        /// 删除此Entity在数据库中的记录
        /// </summary>
        /// <param name="pEntity"></param>
        internal bool deleteByKey(T pEntity, bool pRaiseEvent)
        {
            if (mMgr.mIsDBView || mMgr.mDisableDelete)
            {
                throw new DBProxyException("Delete is disable");
            }

            mMgr.mDBAgent.clearCondition();
            // The key comes from pEntity; the subclass row is deleted with this condition, then
            // the parent row with deleteSecond when the table is joined.
            mMgr.addKeyCondition(pEntity);
            mMgr.mDBAgent.delete();

            if (mMgr.mDBAgent.mJoinParent)
            {
                mMgr.mDBAgent.deleteSecond();
            }

            // The Deleted event fires before the result is checked, so it also fires when nothing
            // was deleted.
            if (pRaiseEvent)
            {
                mMgr.raiseAutoDataChangedEvent(DataRowState.Deleted, pEntity);
            }

            if (mMgr.mDBAgent.affectedRecord > 0)
            {
                return true;
            }
            else
            {
                mMgr.info = "当前不存在匹配记录,没有删除成功";
                return false;
            }
        }

        /// <summary>
        /// 通过当前内部机制来删除当前Key的记录，在调用前请先赋值.
        /// </summary>
        public bool deleteByKey()
        {
            // The caller must fill the key fields of mMgr.mCondition before calling; the event is
            // always raised.
            return deleteByKey(mMgr.mCondition, true);
        }

        /// <summary>
        /// 通过当前唯一索引的条件而删除的数据,当前唯一索引使用内部条件获取.
        /// </summary>
        public bool deleteByUnique()
        {
            if (mMgr.mIsDBView || mMgr.mDisableDelete)
            {
                throw new DBProxyException("Delete is disable");
            }
            if (mMgr.mDBAgent == null)
            {
                throw new NullReferenceException("此处不能传递为空的DBAgent对像");
            }
            // The unique-column condition is taken from mMgr.mCondition after the old conditions
            // are cleared, and the delete targets mTableName only.
            mMgr.mDBAgent.clearCondition();
            mMgr.addUniqueCondition(mMgr.mCondition);
            mMgr.mDBAgent.delete(mMgr.mTableName);

            // The event carries a null entity and fires whatever the delete count is.
            mMgr.raiseAutoDataChangedEvent(DataRowState.Deleted, null);

            if (mMgr.mDBAgent.affectedRecord > 0)
            {
                return true;
            }
            else
            {
                mMgr.info = "当前不存在匹配记录,没有删除成功";
                return false;
            }
        }

        /// <summary>
        /// 指定条件删除相关Recode
        /// </summary>
        /// <param name="pConditionName"></param>
        public bool deleteByCondition(string pConditionName = null)
        {
            if (mMgr.mIsDBView || mMgr.mDisableDelete)
            {
                throw new DBProxyException("Delete is disable");
            }
            // Throws NullReferenceException with a message when the agent is null, before any
            // condition is added.
            if (mMgr.mDBAgent == null)
            {
                throw new NullReferenceException("此处不能传递为空的DBAgent对像");
            }
            //添加 动态条件
            if (!string.IsNullOrEmpty(pConditionName))
            {
                mMgr.addDefindCondition(pConditionName);
            }
            mMgr.mDBAgent.delete(mMgr.mTableName);

            mMgr.raiseAutoDataChangedEvent(DataRowState.Deleted, null);

            if (mMgr.mDBAgent.affectedRecord > 0)
            {
                return true;
            }
            else
            {
                mMgr.info = "当前不存在匹配记录,没有删除成功";
                return false;
            }
        }

        /// <summary>
        /// 指定条件删除相关Recode
        /// </summary>
        public bool deleteByOuterCondition()
        {
            // Passes null, so the delete uses only the conditions already set on the agent.
            return deleteByCondition(null);
        }

        public HandleResult<string> deleteAll(bool pTruncate = false)
        {
            try
            {
                // With pTruncate true the table is truncated; otherwise conditions are cleared and
                // a plain delete runs with no filter.
                if (pTruncate)
                {
                    TruncateTable();
                }
                else
                {
                    mMgr.mDBAgent.clearCondition();
                    // The boolean result is ignored, so WriteValue is returned even when zero rows
                    // were deleted.
                    deleteByCondition(null);
                }
                return new HandleResult<string>(EMHandleResult.WriteValue);
            }
            catch (Exception ep)
            {
                return new HandleResult<string>(EMHandleResult.Exception, ep.Message);
            }
        }
        #endregion
    }
}
