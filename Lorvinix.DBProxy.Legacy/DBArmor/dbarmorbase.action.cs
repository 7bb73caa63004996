/*
 * Maps entity objects of type T to SQL writes and reads by reflecting over their DBField, DBKey,
 * DBUnique, subset and condition attributes, and hands the results to the agent in mDBAgent.
 * Single-entity writes go through submitInternal(T), which dispatches on the entity's row state to
 * mFunctions and commits the entity's state only after success. List writes set row states and go
 * through submitInternal(List<T>), which builds one script and executes it once. Statement
 * building depends on a fixed order on the shared agent: clearElement, then parameters and key
 * conditions, then createInsert, createUpdate or createDelete and addSqlString. Reads pair
 * addSelectFromData, which fills the select list, with loadFromReader, which turns a reader row
 * into an entity marked Unchanged.
 */
using System;
using System.Data;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using Lorvinix.ShareModuleV103;

namespace Lorvinix.DBProxy.DBArmor
{
    public partial class DbArmorBase<T> : IDisposable, IDBLink where T:EntityBase, new()
    {
        /// <summary>
        /// 开始事务
        /// </summary>
        public void beginTran()
        {
            // Delegates to the agent. This class keeps no transaction of its own, so mTran,
            // getTran, commitTran and rollbackTran all act on whatever transaction the agent
            // currently holds.
            mDBAgent.beginTransaction();
        }
        ///<summary>
        /// 获取当前事务
        /// </summary>
        [Obsolete("此方法已过时,请使用mTran属性")]
        public IDbTransaction getTran()
        {
            // Reads the same agent field as the mTran getter.
            return mDBAgent.dbTran;
        }
        ///<summary>
        /// 获取当前事务
        /// </summary>
        public IDbTransaction mTran
        {
            get
            {
                return mDBAgent.dbTran;
            }
            set
            {
                // The transaction is stored before the connection is switched. In ADO.NET a
                // command's transaction must belong to the command's connection, so taking
                // value.Connection lets a transaction opened by another object be shared with this
                // one, and later commands run on that connection.
                mDBAgent.dbTran = value;
                // A null transaction or one without a connection leaves the current connection
                // unchanged.
                if (value != null && value.Connection != null)
                {
                    mDBAgent.connection = value.Connection;
                }
            }
        }
        /// <summary>
        /// 设置事务
        /// </summary>
        /// <param name="pTran"></param>
        [Obsolete("此方法已过时,请使用mTran属性")] 
        public void setTran(IDbTransaction pTran)
        {
            // For a transaction that has a connection, this has the same effect as the mTran
            // setter: both the transaction and its connection are handed to the agent.
            mDBAgent.dbTran = pTran;
            // Unlike the mTran setter, this throws on a null transaction.
            mDBAgent.connection = pTran.Connection;
        }
        /// <summary>
        /// 提交事务
        /// </summary>
        public void commitTran()
        {
            // The agent commit runs first; if it throws, the event below is not raised, so
            // listeners are told of the change only after a commit that returned.
            mDBAgent.commitTransaction(true);
            // Always reports Added, whatever the transaction actually did, because events were
            // suppressed during it.
            if (eAutoDataChanged != null)
            {
                eAutoDataChanged(this, new DADataAutoChangedEventArgs(DataRowState.Added));
            }
        }
        /// <summary>
        /// 回滚事务
        /// </summary>
        public void rollbackTran()
        {
            // Unlike beginTran and commitTran, this checks mDBAgent for null and does nothing when
            // it is null. No eAutoDataChanged event is raised for a rollback.
            if (mDBAgent != null)
            {
                mDBAgent.rollbackTransaction(true);
            }
        }
        /// <summary>
        /// 单体对像提交
        /// </summary>
        /// <returns></returns>
        public SuccessFailResult<Int32> submit(T pEntity, string pSubsetName = "")
        {
            // Raises events and keeps the key-exists check, because pNotCheckKeyExist stays at its
            // default of false.
            return submitInternal(pEntity, true, pSubsetName);
        }
        /// <summary>
        /// Dispatches on the entity's row state; Detached and Unchanged entities are not sent and
        /// return a plain Fail with no message.
        /// </summary>
        internal SuccessFailResult<Int32> submitInternal(T pEntity, bool pRaiseEvent, string pSubsetName = "", bool pNotCheckKeyExist = false)
        {
            // Checks run in this order: null entity, view, debug mode, row state. A null entity
            // therefore throws even in debug mode. No disabled-insert, disabled-update or
            // disabled-delete check is made here; insertAndSubmit, updateAndSubmit and
            // deleteAndSubmit check those before calling in, while submit(T) and
            // autoUpdateOrInsert do not.
            if (pEntity == null)
            {
                throw new DBProxyException("本方法只支持从EntityBase继承的实体类");
            }
            if (this.mIsDBView)
            {
                throw new DBProxyException("视图类的对像不支持此操作");
            }
            if (mDebugMode)
            {
                // Debug mode reports success without touching the database or the entity's state.
                return SuccessFailResult<Int32>.mSuccessResult;
            }
            switch (pEntity.mRowState)
            {
                case DataRowState.Added:
                    // pNotCheckKeyExist is forwarded only on the insert path; autoUpdateOrInsert
                    // passes true here. A false return from the function object gives a Fail
                    // result built from this.info, and the entity keeps its Added state.
                    if (!mFunctions.insertByKey(pEntity, pRaiseEvent, pNotCheckKeyExist: pNotCheckKeyExist))
                    {
                        return SuccessFailResult<Int32>.createFailResult(this.info);
                    }
                    // Row state is committed only after the database call succeeds, so a failed
                    // entity keeps its pending state for the caller to retry or roll back.
                    commitStateChanged(pEntity);
                    break;
                case DataRowState.Deleted:
                    // The delete path takes neither the subset name nor the key-exists flag; the
                    // entity's key values are all that identify the row.
                    if (!mFunctions.deleteByKey(pEntity, pRaiseEvent))
                    {
                        return SuccessFailResult<Int32>.createFailResult(this.info);
                    }
                    commitStateChanged(pEntity);
                    break;
                case DataRowState.Modified:
                    // The subset name reaches only this update path, where it is handed to
                    // updateByKey; insert and delete ignore it.
                    if (!mFunctions.updateByKey(pEntity, pRaiseEvent, pSubsetName))
                    {
                        return SuccessFailResult<Int32>.createFailResult(this.info);
                    }
                    commitStateChanged(pEntity);
                    break;
                case DataRowState.Detached:
                case DataRowState.Unchanged:
                default:
                    // Detached and Unchanged entities land here, so submitting an entity that
                    // nobody changed is reported as a Fail, not as a success with zero rows.
                    return new SuccessFailResult<int>(EMSuccessFail.Fail);
            }
            // The affected count is whatever the agent recorded for its last execution.
            return SuccessFailResult<Int32>.createSuccessResult(mDBAgent.affectedRecord);
        }
        /// <summary>
        /// 提交并使用唯一索引确保数据唯一性
        /// </summary>
        /// <param name="pEntity"></param>
        public SuccessFailResult<Int32> insertAndSubmit(T pEntity,bool pNotCheckKeyExist=false)
        {
            // Events are raised; the caller chooses whether the key-exists check is skipped.
            return insertAndSubmitInternal(pEntity, true, pNotCheckKeyExist);
        }
        /// <summary>
        /// The check order differs from submitInternal: the view and disabled-insert checks run
        /// before the null check.
        /// </summary>
        internal SuccessFailResult<Int32> insertAndSubmitInternal(T pEntity, bool pRaiseEvent,bool pNotCheckKeyExist)
        {
            if (this.mIsDBView)
            {
                throw new DBProxyException("视图类的对像不支持此操作");
            }
            if (mDisableInsert)
            {
                throw new DBProxyException("本对像插入功能被禁用");
            }
            if (pEntity == null)
            {
                throw new DBProxyException("本方法只支持从EntityBase继承的实体类");
            }
            // Debug mode returns before the row state is forced to Added, so the entity's state is
            // left as it was.
            if (mDebugMode)
            {
                return SuccessFailResult<Int32>.mSuccessResult;
            }
            var ed = (EntityBase)pEntity;
            // Forces the Added state whatever the entity held before; it is undone with
            // rollbackChanged on failure.
            ed.mRowState = DataRowState.Added;
            // An empty subset name means all insertable columns are sent.
            var sfr = submitInternal(pEntity, pRaiseEvent, "",pNotCheckKeyExist);
            if (sfr.mResult == EMSuccessFail.Fail)
            {
                ed.rollbackChanged();
            }
            return sfr;
        }
        /// <summary>
        /// 批量insert时的提交
        /// </summary>
        /// <param name="pEntitys"></param>
        public virtual SuccessFailResult<Int32> insertAllAndSubmit(List<T> pEntitys)
        {
             
            // The list itself is not null-checked, and ForEach below dereferences it and each
            // element, so a null list or a null element ends in a NullReferenceException before
            // the batch submit could raise its DBProxyException.
            if (this.mIsDBView)
            {
                throw new DBProxyException("The view class to like does not support this operation");
            }
            if (mDisableInsert)
            {
                throw new DBProxyException("To insert function is disabled");
            }
            // Sets insert state on every entity before the debug check, so in debug mode the
            // entities stay marked as inserts.
            pEntitys.ForEach(p => { p.setInsertNotEvent(true); });
            if (mDebugMode)
            {
                return SuccessFailResult<Int32>.mSuccessResult;
            }
            // Goes through the public List overload, so pRaiseEvent is true and eAutoDataChanged
            // fires for the batch. On success that overload commits the state of the entities in
            // pEntitys, so the caller's objects are changed in place.
            var sfr = submit(pEntitys);
            if (sfr.mResult == EMSuccessFail.Fail)
            {
                // On failure every entity is rolled back, including any the batch had already
                // committed.
                pEntitys.ForEach(rollbackStateChanged);
            } 
            return sfr;
        }
        /// <summary>
        /// 提交修改
        /// </summary>
        /// <param name="pEntity"></param>
        public virtual SuccessFailResult<Int32> updateAndSubmit(T pEntity)
        {
            // Events are raised for this update.
            return updateAndSubmitInternal(pEntity, true);
        }
        public virtual SuccessFailResult<Int32> updateAndSubmitInternal(T pEntity,bool pRaiseEvent)
        {
            if (this.mIsDBView)
            {
                throw new DBProxyException("视图类的对像不支持此操作");
            }
            if (mDisableUpdate)
            {
                // The message speaks of insert, but this check guards update.
                throw new DBProxyException("本对像插入功能被禁用");
            }
            if (pEntity == null)
            {
                throw new DBProxyException("本方法只支持从EntityBase继承的实体类");
            }
            // Debug mode returns before the Modified state is forced, so the entity is untouched;
            // deleteAndSubmitInternal differs by marking the entity Deleted before its debug
            // check.
            if (mDebugMode)
            {
                return SuccessFailResult<Int32>.mSuccessResult;
            } 
            var ed = (EntityBase)pEntity;
            // Forces Modified, so all updatable columns go out unless mUseOriginalValue filters
            // out the unchanged ones.
            ed.mRowState = DataRowState.Modified;
            // Calls the single-entity dispatcher with an empty subset name and the key-exists flag
            // at its default; with the state just set to Modified, the dispatcher takes the
            // updateByKey branch.
            var sfr = submitInternal(pEntity, pRaiseEvent, "");
            if (sfr.mResult == EMSuccessFail.Fail)
            {
                ed.rollbackChanged();
            }
            return sfr;
        }
        /// <summary>
        /// 提交多个更新记录
        /// </summary>
        /// <param name="pEntitys"></param>
        public virtual SuccessFailResult<Int32> updateAllAndSubmit(List<T> pEntitys)
        {
            // As in insertAllAndSubmit, the list is not null-checked; the view and disabled-update
            // checks run first, then debug mode returns.
            if (this.mIsDBView)
            {
                throw new DBProxyException("视图类的对像不支持此操作");
            }
            if (mDisableUpdate)
            {
                throw new DBProxyException("本对像插入功能被禁用");
            }
            if (mDebugMode)
            {
                return SuccessFailResult<Int32>.mSuccessResult;
            }
            // Unlike the other batch methods, this runs after the debug-mode return, so debug mode
            // leaves entity states unchanged.
            pEntitys.ForEach(p => { p.setUpdateNotEvent(false); });
            // On success the List overload commits the state of each entity left in pEntitys; on
            // Fail the loop below calls rollbackChanged on every entity.
            var sfr = submit(pEntitys);
            if (sfr.mResult == EMSuccessFail.Fail)
            {
                pEntitys.ForEach(rollbackStateChanged);
            } 
            return sfr;
        }
        /// <summary>
        /// 删除一个实体类
        /// </summary>
        /// <param name="pEntity"></param>
        public virtual SuccessFailResult<Int32> deleteAndSubmit(T pEntity,bool pRaiseEvent= true)
        {
            // Unlike insertAndSubmit and updateAndSubmit, which pass true, this lets the caller
            // choose whether the eAutoDataChanged event is raised.
            return deleteAndSubmitInternal(pEntity, pRaiseEvent);
        }
       internal virtual SuccessFailResult<Int32> deleteAndSubmitInternal(T pEntity,bool pRaiseEvent)
        {
            if (this.mIsDBView)
            {
                throw new DBProxyException("视图类的对像不支持此操作");
            }
            if (mDisableDelete)
            {
                throw new DBProxyException("本对像删除功能被禁用");
            }
            if (pEntity == null)
            {
                throw new DBProxyException("本方法只支持从EntityBase继承的实体类");
            }
            var ed = (EntityBase)pEntity;
            // Row state is set to Deleted before the debug-mode return, so in debug mode the
            // entity remains marked Deleted.
            ed.mRowState = DataRowState.Deleted;
            if (mDebugMode)
            {
                return SuccessFailResult<Int32>.mSuccessResult;
            }
            // With the state set to Deleted, the dispatcher calls deleteByKey; a Fail from it is
            // undone below with rollbackChanged.
            var sfr = submitInternal(pEntity, pRaiseEvent);
            if (sfr.mResult == EMSuccessFail.Fail)
            {
                ed.rollbackChanged();
            }
            return sfr;
        }
        /// <summary>
        /// 删除多个实体类
        /// </summary>
        /// <param name="pEntitys"></param>
        public SuccessFailResult<Int32> deleteAllAndSubmit(List<T> pEntitys,bool pRaiseEvent=true)
        {
            // The same pRaiseEvent choice as deleteAndSubmit, applied to the whole batch.
            return deleteAllAndSubmitInternal(pEntitys, pRaiseEvent);
        }
        internal SuccessFailResult<Int32> deleteAllAndSubmitInternal(List<T> pEntitys, bool pRaiseEvent)
        {
            if (this.mIsDBView)
            {
                throw new DBProxyException("视图类的对像不支持此操作");
            }
            if (mDisableDelete)
            {
                throw new DBProxyException("本对像删除功能被禁用");
            }
            // Debug mode returns before setDeleteNotEvent runs, so, as in updateAllAndSubmit and
            // unlike insertAllAndSubmit, debug mode leaves the entities' states unchanged.
            if (mDebugMode)
            {
                return SuccessFailResult<Int32>.mSuccessResult;
            }
            // Passes a List, so the batch overload builds one combined SQL script instead of one
            // call per entity.
            pEntitys.ForEach(p => { p.setDeleteNotEvent(); });
            var sfr = submitInternal(pEntitys, pRaiseEvent);
            // After a successful run the List overload removes entities in the Deleted state from
            // the list it was given, which is the caller's pEntitys; on Fail nothing was removed
            // and each entity is rolled back.
            if (sfr.mResult == EMSuccessFail.Fail)
            {
                pEntitys.ForEach(rollbackStateChanged);
            } 
            return sfr;
        }
        /// <summary>
        /// 列表数据提交
        /// 通过自动各个数据对像的状态进行insert或update或delete操作
        /// </summary>
        public SuccessFailResult<int> submit(DBList<T> pEntitys, string pSubsetName = "")
        {
            // Raises events and forwards the subset name to the List overload used inside.
            return submitInternal(pEntitys, true, pSubsetName);
        }
        public SuccessFailResult<int> submitInternal(DBList<T> pEntitys,bool pRaiseEvent, string pSubsetName = "")
        {
            // The states are captured before submitting, because recycle afterwards resets or
            // drops the rows that were sent.
            var li = pEntitys.getSubmitList();
            DataRowState cds = pEntitys.getComprehensiveDataRowState();
            // The inner call raises its own event as well as the one below, so listeners can be
            // notified twice for a single submit.
            var sfr = submit(li, pSubsetName);
            // On Fail the DBList is not recycled, so its rows keep their pending states.
            if (sfr.mResult == EMSuccessFail.Successed)
            {
                pEntitys.recycle();
                if (eAutoDataChanged != null)
                {
                    eAutoDataChanged(this, new DADataAutoChangedEventArgs(cds));
                }
                // The success result is rebuilt from the agent's affected count, read again after
                // recycle.
                return SuccessFailResult<Int32>.createSuccessResult(mDBAgent.affectedRecord);
            }
            return sfr;
        }
        /// <summary>
        /// 页提交数据
        /// 要求数据状态与实际位置必须保持一致
        /// 使用方案:
        /// 1)添加数据:insert into table oricol1,olicol2,detailcol1,detailco2....
        /// 2)修改数据:update table set col1=val... where col2=val..., 以及 update table2 set col1=val... where col2=val..
        /// 3)删除数据:delete from table where col1=val, 以及 delete from detailtable where col1=val
        /// 注意的是有些是删除明细数据的语句需要放在前面
        /// </summary>
        /// <param name="pEntitys">要提交的数据列表</param>
        public SuccessFailResult<int> submit(List<T> pEntitys, string pSubsetName = "")
        {
            return submitInternal(pEntitys,true, pSubsetName);
        }
        /// <summary>
        /// Builds one SQL script for all rows and runs it in one execution; rows of disabled
        /// operations are skipped silently.
        /// </summary>
        public SuccessFailResult<int> submitInternal(List<T> pEntitys, bool pRaiseEvent, string pSubsetName = "")
        {
            if (this.mIsDBView)
            {
                throw new DBProxyException("视图类的对像不支持此操作");
            }
            // hasRow records whether any statement was added and decides whether the script is
            // executed at all. rowAffect counts statements added since the last reset, not rows
            // changed in the database: a join insert adds two statements and counts two, while a
            // join delete adds two statements and counts one. isNotSubmit is the flag handed to
            // each addSqlString call.
            bool hasRow = false,isNotSubmit=false;
            int rowAffect = 0;
            // drs collects states with a bitwise OR. DataRowState is a flags enum (Unchanged 2,
            // Added 4, Deleted 8, Modified 16) and drs starts as Unchanged, so a batch with one
            // insert and one delete reports 2 | 4 | 8 = 14, which equals none of the single
            // members.
            DataRowState drs = DataRowState.Unchanged;
            // A null element throws in the middle of the loop, before executeSqlString, so no
            // statement built for earlier rows has been run by this call.
            foreach (var row in pEntitys)
            {
                if (row == null)
                {
                    throw new DBProxyException("本方法只支持从EntityBase继承的实体类");
                }
                EntityBase er = (EntityBase)row;
                // The agent's parameters and conditions are reset for each row so values do not
                // leak between statements.
                mDBAgent.clearElement();
                switch (er.mRowState)
                {
                    case DataRowState.Added:
                        //添加功能是否禁用,如果是则跳过
                        if (mDisableInsert)
                        {
                            // A skipped row adds no statement and keeps its Added state through
                            // the loop; after a successful run it still goes through the
                            // commitStateChanged pass with every other entity left in the list.
                            break;
                        }
                        // With a parent join the parent-table insert is built first so the child
                        // row can refer to an existing parent row.
                        if (mDBAgent.mJoinParent)
                        {
                            // The parent-class builder takes only properties declared directly on
                            // T's base type, so this statement holds the parent table's columns,
                            // including a key declared there unless it is an identity column.
                            var res1 = createParameterFromDataForParentClass(row, true);
                            if (res1.mResult == EMHandleResult.Successed)
                            {
                                // The SQL text is taken from the agent at this moment, so
                                // createInsert has to run before clearElement wipes the parameters
                                // for the child statement.
                                mDBAgent.addSqlString(mDBAgent.createInsert(true), isNotSubmit);
                                hasRow = true;
                                // isNotSubmit is reset after each statement that used it, so only
                                // the first statement after the threshold carries true.
                                isNotSubmit = false;
                                ++rowAffect;
                                drs |= DataRowState.Added;
                            }
                            // Parameters are cleared between the parent and child inserts because
                            // each statement reads the agent's current parameter set.
                            mDBAgent.clearElement();
                            // The child-table statement gets key properties even when they are
                            // declared on the base type, plus every property not declared directly
                            // on the base type, so the child row carries the same key as its
                            // parent row.
                            var res2 = createParameterFromDataForSubClass(row, true);
                            if (res2.mResult == EMHandleResult.Successed)
                            {
                                mDBAgent.addSqlString(mDBAgent.createInsert(false), isNotSubmit);
                                hasRow = true;
                                isNotSubmit = false;
                                ++rowAffect;
                                drs |= DataRowState.Added;
                            }
                        }
                        else
                        {
                            // Without a join, one insert carries every DBField column that is
                            // neither identity nor read-only; a DBFunction column sends its
                            // expression instead of the property value.
                            var res = createParameterFromData(row, true);
                            if (res.mResult == EMHandleResult.Successed)
                            {
                                mDBAgent.addSqlString(mDBAgent.createInsert(false), isNotSubmit);
                                hasRow = true;
                                isNotSubmit = false;
                                ++rowAffect;
                                drs |= DataRowState.Added;
                            }
                        }
                        break;
                    case DataRowState.Deleted:
                        //删除功能是否禁用,如果是则跳过
                        if (mDisableDelete)
                        {
                            break;
                        }
                        // Delete statements are conditioned only on key properties; without any
                        // DBKeyAttribute no key condition is added for the row.
                        addKeyCondition((T)row);
                        // createDelete builds from the key conditions just added and reads no
                        // other property, so a Deleted entity needs only its key values set.
                        mDBAgent.addSqlString(mDBAgent.createDelete(), isNotSubmit);
                        if (mDBAgent.mJoinParent)
                        {
                            // The second delete targets the joined parent table; it is added after
                            // the main-table delete.
                            mDBAgent.addSqlString(mDBAgent.createDeleteSecondTable(), isNotSubmit);
                        }
                        hasRow = true;
                        isNotSubmit = false;
                        // Both delete statements of a joined row count once, unlike the join
                        // insert and update branches, which count each statement they add.
                        ++rowAffect;
                        drs |= DataRowState.Deleted;
                        break;
                    case DataRowState.Modified:
                        //修改功能是否禁用,如果是则跳过
                        if (mDisableUpdate)
                        {
                            break;
                        }
                        // On update the child table goes first and then the parent; each statement
                        // needs its own key condition because clearElement wipes conditions.
                        if (mDBAgent.mJoinParent)
                        {
                            //根表操作
                            var res2 = createParameterFromDataForSubClass(row, false, pSubsetName);
                            addKeyCondition((T)row);
                            if (res2.mResult == EMHandleResult.Successed)
                            {
                                // createUpdate returns a HandleResult whose mValue is the SQL
                                // text, unlike createInsert and createDelete, which hand back the
                                // text directly, so its mResult is checked before the text is
                                // used.
                                var ier1 = mDBAgent.createUpdate(false);
                                if (ier1.mResult != EMHandleResult.Successed)
                                {
                                    // A failed update build skips the rest of this row, including
                                    // the parent update, but not the remaining rows.
                                    continue;
                                }
                                mDBAgent.addSqlString(ier1.mValue, isNotSubmit);
                                hasRow = true;
                                isNotSubmit = false;
                                ++rowAffect;
                                drs |= DataRowState.Modified;
                            }

                            //父表操作
                            mDBAgent.clearElement();
                            // Only base-declared properties are taken, filtered by the same
                            // update-subset and unchanged-value rules as the child.
                            var res1 = createParameterFromDataForParentClass(row, false, pSubsetName);
                            addKeyCondition((T)row);
                            if (res1.mResult == EMHandleResult.Successed)
                            {
                                var ier = mDBAgent.createUpdate(true);
                                if (ier.mResult != EMHandleResult.Successed)
                                {
                                    // As in the child branch, a failed build skips to the next
                                    // row; continue also bypasses the 1000-statement check at the
                                    // bottom of the loop, so the counter can climb past 1001
                                    // before the next row resets it.
                                    continue;
                                }
                                mDBAgent.addSqlString(ier.mValue, isNotSubmit);
                                hasRow = true;
                                isNotSubmit = false;
                                ++rowAffect;
                                drs |= DataRowState.Modified;
                            }
                        }
                        else
                        {
                            // Here the key condition is added before the SET parameters, the
                            // reverse of the join branch; both are on the agent by the time
                            // createUpdate reads them.
                            addKeyCondition((T)row);
                            var res = createParameterFromData(row, false, pSubsetName);
                            if (res.mResult == EMHandleResult.Successed)
                            {
                                var ier = mDBAgent.createUpdate(false);
                                if (ier.mResult != EMHandleResult.Successed)
                                {
                                    continue;
                                }
                                mDBAgent.addSqlString(ier.mValue, isNotSubmit);
                                hasRow = true;
                                isNotSubmit = false;
                                ++rowAffect;
                                drs |= DataRowState.Modified;
                            }
                        }
                        break;
                }
                // After more than 1000 counted statements the next statement is added with
                // isNotSubmit true, and the counter restarts; for example after 1001 statements
                // the count goes back to 0.
                if (rowAffect > 1000)
                {
                    isNotSubmit = true;
                    rowAffect = 0;
                }
            }
            //如果没有发生任何修改，则直接返回
            if (hasRow)
            {
                // In debug mode the statements are built but not run, and the affected count is
                // the local counter.
                if (this.mDebugMode)
                {
                    // The reported count is the counter after any resets: 1,500 single-statement
                    // rows reach 1,001 and reset to 0, then end at 499, so debug mode reports 499.
                    mDBAgent.affectedRecord = rowAffect;
                }
                else
                {
                    try
                    {
                        // Runs the script built in the loop, once for the whole list; if it
                        // throws, neither the removal nor the state commits below take place.
                        mDBAgent.executeSqlString(true, false);
                        //做完数据库操作后，自动删除无效数据及重置记录状态
                        pEntitys.RemoveAll(deleteConfirm);
                        // RemoveAll has just taken Deleted entities out of the caller's list, so
                        // this commit pass reaches only the remaining entities, whatever their
                        // state.
                        pEntitys.ForEach(commitStateChanged);
                    }
                    catch (Exception ex)
                    {
                        // Errors become a Fail result holding the message; the exception is not
                        // rethrown.
                        return SuccessFailResult<Int32>.createFailResult(ex.Message);
                    }
                }
            }
            // Raised even when nothing was written (drs stays Unchanged), and also in debug mode.
            if (pRaiseEvent && eAutoDataChanged != null)
            {
                eAutoDataChanged(this,new DADataAutoChangedEventArgs(drs));
            }
            // When no statement was added, nothing in this method sets affectedRecord, so the
            // success result carries whatever count the agent last recorded.
            return SuccessFailResult<Int32>.createSuccessResult(mDBAgent.affectedRecord);
        }
        /// <summary>
        /// 删除数据检查
        /// </summary>
        /// <param name="pData"></param>
        /// <returns></returns>
        bool deleteConfirm(T pData)
        {
            // Used as the RemoveAll predicate after a successful batch; returning true drops the
            // entity from the caller's list.
            if (pData == null)
            {
                throw new DBProxyException("本方法只支持从EntityBase继承的实体类");
            }
            if (pData.mRowState == DataRowState.Deleted)
            {
                return true;
            }
            return false;
        }
        /// <summary>
        /// 指定一个数据源，自动判断用insert或是update
        /// </summary>
        /// <param name="pData"></param>
        /// <returns></returns>
        public SuccessFailResult<int> autoUpdateOrInsert(T pData)
        {
            // Decides by a key lookup first; the submit then skips the key-exists check, because
            // existence was just tested.
            if (this.mFunctions.existByKey(pData))
            {
                pData.setUpdate(true);
            }
            else
            {
                pData.setInsert(true);
            }
            // The existence lookup above runs before submitInternal's null, view and debug-mode
            // checks, so it reaches mFunctions even in debug mode.
            return this.submitInternal(pData, true,"",true);
        }
        #region 辅助方法
        /// <summary>
        /// 恢复状态
        /// </summary>
        /// <param name="pData"></param>
        private void rollbackStateChanged(T pData)
        {
            // Method group for the batch ForEach calls; each entity gets rollbackChanged after a
            // failed batch.
            pData.rollbackChanged();
        }
        /// <summary>
        /// 提交状态
        /// </summary>
        /// <param name="pData"></param>
        private void commitStateChanged(T pData)
        {
            // mUseOriginalValue tells commitChanged whether the shadow copy should be refreshed as
            // well.
            pData.commitChanged(mUseOriginalValue);
        }
        /// <summary>
        /// 添加要输出的字段
        /// </summary>
        internal void addSelecFromData()
        {
            // Builds the full select list from writable DBField properties, along with any ORDER
            // BY taken from DBOrderAttribute.
            Type t = typeof(T);
            // GetProperties returns the public properties of T and of its base types, so with a
            // join the base-declared columns are found here and prefixed below.
            PropertyInfo[] proper = t.GetProperties();
            if (proper == null || proper.Length == 0)
            {
                return;
            }
            // The select list is emptied so each call starts afresh; ORDER BY entries added
            // through addOrder are not cleared here.
            mDBAgent.clearSelect();
            foreach (PropertyInfo p in proper)
            {
                // A column is selected only for a writable property, since a value read back has
                // to be assigned to it.
                if (p.IsDefined(typeof(DBFieldAttribute), true) && p.CanWrite)
                {
                    DBFieldAttribute attr = System.Attribute.GetCustomAttribute(p, typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (attr != null)
                    {
                        string fieldname = attr.mDBFiledName;
                        if (string.IsNullOrEmpty(fieldname))
                        {
                            fieldname = p.Name;
                        }
                        if (p.IsDefined(typeof(DBOrderAttribute), true))
                        {
                            DBOrderAttribute ba = System.Attribute.GetCustomAttribute(p, typeof(DBOrderAttribute)) as DBOrderAttribute;
                            // Both the direction and the index come from the attribute and are
                            // handed to the agent unchanged.
                            mDBAgent.addOrder(fieldname, ba.mASC, ba.mIndex);
                        }
                        //加上表名
                        if (mDBAgent.mJoinParent && p.DeclaringType == t.BaseType)
                        {
                            // Example: with a join, a field Name declared on the immediate base
                            // type is selected as mySecondObjectName followed by ".Name"; a field
                            // declared on T itself, or on an ancestor further up, stays
                            // unqualified.
                            mDBAgent.addSelect(mDBAgent.mySecondObjectName + "." + fieldname);
                        }
                        else
                        {
                            mDBAgent.addSelect(fieldname);
                        }
                    }
                }
            }
        }
        /// <summary>
        /// 添加要输出的字段
        /// </summary>
        internal void addSelectFromData(string pSubsetName)
        {
            // An empty subset name falls back to selecting every mapped field.
            if (string.IsNullOrEmpty(pSubsetName))
            {
                addSelecFromData();
                return;
            }
            Type t = typeof(T);
            PropertyInfo[] proper = t.GetProperties();
            if (proper == null || proper.Length == 0)
            {
                return;
            }
            mDBAgent.clearSelect();
            foreach (PropertyInfo p in proper)
            {
                // Properties without any read-subset attribute are skipped before the field check,
                // so for a named subset they are never selected, keys included.
                if (!p.IsDefined(typeof(DBReadSubsetAttribute), true))
                {
                    continue;
                }
                if (p.IsDefined(typeof(DBFieldAttribute), true) && p.CanWrite)
                {
                    DBFieldAttribute attr = System.Attribute.GetCustomAttribute(p, typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (attr != null)
                    {
                        string fieldname = attr.mDBFiledName;
                        if (string.IsNullOrEmpty(fieldname))
                        {
                            fieldname = p.Name;
                        }
                        // The order is added before the subset-name match, so a field in a
                        // different subset still contributes to ORDER BY.
                        if (p.IsDefined(typeof(DBOrderAttribute), true))
                        {
                            DBOrderAttribute ba = System.Attribute.GetCustomAttribute(p, typeof(DBOrderAttribute)) as DBOrderAttribute;
                            mDBAgent.addOrder(fieldname, ba.mASC, ba.mIndex);
                        }
                        // GetCustomAttributes returns every read-subset attribute on the property,
                        // so one property can be listed under several subset names.
                        foreach (Attribute o in System.Attribute.GetCustomAttributes(p, typeof(DBReadSubsetAttribute)))
                        {
                            // A property can belong to several subsets; the first matching name
                            // adds it once and stops.
                            if ((o as DBReadSubsetAttribute).mSubsetName == pSubsetName)
                            {
                                //加上表名
                                if (mDBAgent.mJoinParent && p.DeclaringType == t.BaseType)
                                {       
                                    mDBAgent.addSelect(mDBAgent.mySecondObjectName + "." + fieldname);
                                    break;
                                }
                                else
                                {
                                    mDBAgent.addSelect(fieldname);
                                    break;
                                }
                            }
                        }
                    }
                }
            }
        }
        /// <summary>
        /// 添加键字段标记
        /// </summary>
        internal void addKeyCondition(T pData)
        {
            // Every key property becomes an equality condition, so compound keys match on all of
            // their columns.
            PropertyInfo[] proper = typeof(T).GetProperties();
            if (proper == null || proper.Length == 0)
            {
                return;
            }
            foreach (PropertyInfo p in proper)
            {
                // Only readable key properties with a DBField attribute count; the column name
                // falls back to the property name as everywhere else in this class.
                if (p.CanRead && p.IsDefined(typeof(DBKeyAttribute), true) && p.IsDefined(typeof(DBFieldAttribute), true))
                {
                    DBFieldAttribute attr = System.Attribute.GetCustomAttribute(p, typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (attr != null)
                    {
                        String fieldName = attr.mDBFiledName;
                        if (string.IsNullOrEmpty(fieldName))
                        {
                            fieldName = p.Name;
                        }
                        // The property's current value becomes the comparison value, so changing a
                        // key property before a delete or update points the statement at a
                        // different row.
                        mDBAgent.addCondition2(fieldName, CompareType.Equal, p.GetValue(pData, null), attr.mInfo);
                    }
                }
            }
        }
        /// <summary>
        /// 添加唯一字段检查
        /// </summary>
        /// <param name="pData"></param>
        internal void addUniqueCondition(T pData)
        {
            // Adds one equality condition per readable DBUnique field, taking each value from the
            // entity as it is now; with several unique fields, each one is added.
            PropertyInfo[] proper = typeof(T).GetProperties();
            if (proper == null || proper.Length == 0)
            {
                return;
            }
            foreach (PropertyInfo p in proper)
            {
                if (p.CanRead && p.IsDefined(typeof(DBUniqueAttribute), true) && p.IsDefined(typeof(DBFieldAttribute), true))
                {
                    DBFieldAttribute attr = System.Attribute.GetCustomAttribute(p, typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (attr != null)
                    {
                        String fieldName = attr.mDBFiledName;
                        if (string.IsNullOrEmpty(fieldName))
                        {
                            fieldName = p.Name;
                        }
                        mDBAgent.addCondition2(fieldName, CompareType.Equal, p.GetValue(pData, null), attr.mInfo);
                    }
                }
            }
        }
        /// <summary>
        /// 添加唯一字段检查,select行
        /// </summary>
        internal void addUniqueSelect()
        {
            PropertyInfo[] proper = typeof(T).GetProperties();
            if (proper == null || proper.Length == 0)
            {
                return;
            }
            foreach (PropertyInfo p in proper)
            {
                // Only the first unique field is selected; further unique fields are ignored.
                if (p.CanWrite && p.IsDefined(typeof(DBUniqueAttribute), true) && p.IsDefined(typeof(DBFieldAttribute), true))
                {
                    DBFieldAttribute attr = System.Attribute.GetCustomAttribute(p, typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (attr != null)
                    {
                        String fieldName = attr.mDBFiledName;
                        if (string.IsNullOrEmpty(fieldName))
                        {
                            fieldName = p.Name;
                        }
                        mDBAgent.addSelect(fieldName);
                        return;
                    }
                }
            }
        }
        /// <summary>
        /// 添加主键字段检查
        /// </summary>
        internal void addKeySelect()
        {
            PropertyInfo[] proper = typeof(T).GetProperties();
            if (proper == null || proper.Length == 0)
            {
                return;
            }
            // Only the first key field is registered; see addKeyField for the compound-key
            // version.
            foreach (PropertyInfo p in proper)
            {
                if (p.CanRead && p.IsDefined(typeof(DBKeyAttribute), true) && p.IsDefined(typeof(DBFieldAttribute), true))
                {
                    DBFieldAttribute attr = System.Attribute.GetCustomAttribute(p, typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (attr != null)
                    {
                        String fieldName = getFieldName(p, attr);
                        // The column name comes from getFieldName, which applies the same
                        // property-name fallback as the inline code elsewhere.
                        mDBAgent.addKeySelect(fieldName);
                        return;
                    }
                }
            }
        }
        /// <summary>
        /// 添加主键字段检查
        /// </summary>
        internal void addKeyField()
        {
            PropertyInfo[] proper = typeof(T).GetProperties();
            if (proper == null || proper.Length == 0)
            {
                return;
            }
            // There is no early return, so every readable key field is registered with the agent,
            // which covers compound keys.
            foreach (PropertyInfo p in proper)
            {
                if (p.CanRead && p.IsDefined(typeof(DBKeyAttribute), true) && p.IsDefined(typeof(DBFieldAttribute), true))
                {
                    DBFieldAttribute attr = System.Attribute.GetCustomAttribute(p, typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (attr != null)
                    {
                        String fieldName = getFieldName(p, attr);
                        mDBAgent.addKeyField(fieldName);
                    }
                }
            }
        }
        /// <summary>
        /// 添加唯一字段检查,排除自动增长类型
        /// </summary>
        /// <param name="pData"></param>
        internal void addUniqueExculdeKeyCondition(T pData)
        {
            // Matches other rows with the same unique values but a different key, so the entity
            // does not conflict with itself on update.
            PropertyInfo[] proper = typeof(T).GetProperties();
            if (proper == null || proper.Length == 0)
            {
                return;
            }
            foreach (PropertyInfo p in proper)
            {
                // Unique fields add Equal conditions and key fields add NotEqual conditions from
                // the same entity's values; a property marked both DBUnique and DBKey gets both
                // conditions on its column.
                if (p.CanRead && p.IsDefined(typeof(DBUniqueAttribute), true) && p.IsDefined(typeof(DBFieldAttribute), true))
                {
                    DBFieldAttribute attr = System.Attribute.GetCustomAttribute(p, typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (attr != null)
                    {
                        String fieldName = attr.mDBFiledName;
                        if (string.IsNullOrEmpty(fieldName))
                        {
                            fieldName = p.Name;
                        }
                        mDBAgent.addCondition2(fieldName, CompareType.Equal, p.GetValue(pData, null), attr.mInfo);
                    }
                }
                if (p.CanRead && p.IsDefined(typeof(DBKeyAttribute), true) && p.IsDefined(typeof(DBFieldAttribute), true))
                {
                    DBFieldAttribute attr = System.Attribute.GetCustomAttribute(p, typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (attr != null)
                    {
                        String fieldName = attr.mDBFiledName;
                        if (string.IsNullOrEmpty(fieldName))
                        {
                            fieldName = p.Name;
                        }
                        mDBAgent.addCondition2(fieldName, CompareType.NotEqual, p.GetValue(pData, null), attr.mInfo);
                    }
                }
            }
        }
        /// <summary>
        /// 从查询条件定义中自动添加条件字段
        /// </summary>
        /// <param name="pConditionName">查询条件组定义的名称</param>
        public void addDefindCondition(string pConditionName)
        {
            // Existing conditions are always cleared, even if the name matches nothing.
            clearCondition();
            var lType = typeof(T);
            var proper = lType.GetProperties();
            if (proper == null || proper.Length == 0)
            {
                return;
            }
            //条件组优先
            bool isOk = false;
            // Named condition groups on DBConditionAttribute take priority; a property name is
            // used only when no group matched.
            foreach (PropertyInfo p in proper)
            {
                if (p.CanRead && p.IsDefined(typeof(DBConditionAttribute), true) && p.IsDefined(typeof(DBFieldAttribute), true))
                {
                    DBConditionAttribute[] attrInfo = System.Attribute.GetCustomAttributes(p, typeof(DBConditionAttribute)) as DBConditionAttribute[];
                    if (attrInfo != null && attrInfo.Length > 0)
                    {
                        // Matching the condition name is case-sensitive, unlike the subset
                        // matching used for updates.
                        var pconditionAttr = attrInfo.FirstOrDefault(p1 => p1.mConditionName.Equals(pConditionName));
                        if (pconditionAttr != null)
                        {
                            DBFieldAttribute attr = System.Attribute.GetCustomAttribute(p, typeof(DBFieldAttribute)) as DBFieldAttribute;
                            if (attr != null)
                            {
                                String fieldName = attr.mDBFiledName;
                                if (string.IsNullOrEmpty(fieldName))
                                {
                                    fieldName = p.Name;
                                }
                                // With a join, every field is qualified with its table so that
                                // columns present in both tables stay unambiguous.
                                if (mDBAgent.mJoinParent)
                                {
                                    // DeclaringType is compared with the immediate base type only;
                                    // properties declared on T or on any other ancestor are
                                    // qualified with objectName.
                                    if (p.DeclaringType == lType.BaseType)
                                    {
                                        fieldName = mDBAgent.mySecondObjectName + "." + fieldName;
                                    }
                                    else
                                    {
                                        fieldName = mDBAgent.objectName + "." + fieldName;
                                    }
                                }
                                // mCondition and mConditionFellow are read with T's PropertyInfo
                                // objects, so each must be an instance of T or a derived type,
                                // since PropertyInfo.GetValue rejects a target of another type.
                                var conpareType = pconditionAttr.mCompareType;
                                // Between and NotBetween ignore mValue and the field's mInfo and
                                // are added with LogicType.And; every other compare type goes
                                // through addCondition2 with mInfo.
                                if(conpareType==CompareType.Between||conpareType==CompareType.NotBetween){
                                    // The lower bound comes from mCondition and the upper from
                                    // mConditionFellow, both read from the same property.
                                    if (conpareType == CompareType.NotBetween)
                                        mDBAgent.addNotBetweenCondition3(fieldName, p.GetValue(mCondition, null), p.GetValue(mConditionFellow, null), LogicType.And, false);
                                    else
                                        mDBAgent.addBetweenCondition3(fieldName, p.GetValue(mCondition, null), p.GetValue(mConditionFellow, null), LogicType.And, false);
                                    isOk = true;
                                }
                                else
                                {
                                    // A set mValue is passed as the string itself, so mValue "1"
                                    // is compared as "1" whatever the property type, and
                                    // mCondition is not read for that property.
                                    if (string.IsNullOrEmpty(pconditionAttr.mValue))
                                    {
                                        //没有设置比较值,从条件值属性中获取
                                        mDBAgent.addCondition2(fieldName, pconditionAttr.mCompareType,
                                            p.GetValue(mCondition, null), attr.mInfo);
                                        isOk = true;
                                    }
                                    else
                                    {
                                        //设置了值,则直接用比较值,而非条件值属性
                                        mDBAgent.addCondition2(fieldName, pconditionAttr.mCompareType,
                                            pconditionAttr.mValue, attr.mInfo);
                                        isOk = true;
                                    }
                                }
                            }
                        }
                    }
                }
            }
            if (!isOk)
            {
                //直接度指定的属性
                System.Reflection.PropertyInfo equpi = lType.GetProperty(pConditionName);
                if (equpi != null)
                {
                    if (equpi.CanRead && equpi.IsDefined(typeof(DBFieldAttribute), true))
                    {
                        DBFieldAttribute attr = System.Attribute.GetCustomAttribute(equpi, typeof(DBFieldAttribute)) as DBFieldAttribute;
                        if (attr != null)
                        {
                            String fieldName = attr.mDBFiledName;
                            if (string.IsNullOrEmpty(fieldName))
                            {
                                fieldName = equpi.Name;
                            }
                            if (mDBAgent.mJoinParent)
                            {
                                if (equpi.DeclaringType == lType.BaseType)
                                {
                                    fieldName = mDBAgent.mySecondObjectName + "." + fieldName;
                                }
                                else
                                {
                                    fieldName = mDBAgent.objectName + "." + fieldName;
                                }
                            }
                            mDBAgent.addCondition2(fieldName, CompareType.Equal, equpi.GetValue(mCondition, null), attr.mInfo);
                        }
                    }
                }
            }
        }
        /// <summary>
        /// 建立数据
        /// </summary>
        internal HandleResult<string> createParameterFromData(T pData, bool pInsert, string pSubsetName = "")
        {
            // Returns Failed when no parameter was added, and callers then skip the statement;
            // this also happens when every column was filtered out.
            HandleResult<string> lResult = new HandleResult<string>(EMHandleResult.Failed);
            var lType = typeof(T);
            PropertyInfo[] proper = lType.GetProperties();
            if (proper == null || proper.Length == 0)
            {
                return lResult;
            }
            // Parameters are appended to the agent's current list; the batch submit runs
            // clearElement before each builder so one statement's values do not mix with
            // another's.
            foreach (PropertyInfo p in proper)
            {
                if (p.IsDefined(typeof(DBFieldAttribute), true) && p.CanRead)
                {
                    DBFieldAttribute attr = System.Attribute.GetCustomAttribute(p, typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (attr != null)
                    {
                        String fieldName = attr.mDBFiledName;
                        if (string.IsNullOrEmpty(fieldName))
                        {
                            fieldName = p.Name;
                        }
                        // Identity and read-only columns are never written, either on insert or on
                        // update.
                        if (!attr.mAutoIdentity && !attr.mReadonly)
                        {
                            if (pInsert)
                            {
                                // A DBFunction column sends the attribute's expression marked as
                                // ParameterType.DBFunction, and the property value is not read.
                                if (attr.mIsDBFunction)
                                {
                                    mDBAgent.addValueParamterWithInternal(fieldName, attr.mDBFunctionExpression, p.PropertyType, attr, ParameterType.DBFunction);
                                }
                                else
                                {
                                    //添加insert时无需判断是Insert还是Update，都需要加,insert时要排除自动增长字段
                                    mDBAgent.addValueParamterWithInternal(fieldName, p.GetValue(pData, null), p.PropertyType, attr,
                                        ParameterType.normal);
                                }
                            }
                            else
                            {
                                // Key columns are excluded from SET on update because they form
                                // the WHERE condition instead.
                                if (!p.IsDefined(typeof(DBKeyAttribute), true))
                                {
                                    // Insert-only columns are left out of every update.
                                    if (!attr.mInsertonly)
                                    {
                                        if (!string.IsNullOrEmpty(pSubsetName))
                                        {
                                            // Attribute.GetCustomAttribute reads a single
                                            // attribute and throws AmbiguousMatchException if it
                                            // finds several, so each property has one update
                                            // subset name here, whereas the read-subset code loops
                                            // over all of them.
                                            if (!p.IsDefined(typeof(DBUpdateSubsetAttribute), true)) continue;
                                            DBUpdateSubsetAttribute sa = System.Attribute.GetCustomAttribute(p, typeof(DBUpdateSubsetAttribute)) as DBUpdateSubsetAttribute;
                                            // Subset names match case-insensitively here, unlike
                                            // the read subsets, which use ==.
                                            if (sa == null || string.Compare(pSubsetName, sa.mSubsetUpdateName, true) != 0) continue;
                                        }
                                        //添加修改项
                                        if (attr.mIsDBFunction)
                                        {
                                            mDBAgent.addValueParamterWithInternal(fieldName, attr.mDBFunctionExpression, p.PropertyType, attr, ParameterType.DBFunction);
                                        }
                                        else
                                        {
                                            //不Update无值属性
                                            if (mUseOriginalValue&&pData._OriginalData!=null)
                                            {
                                                var thisV =p.GetValue(pData, null);
                                                var orV = p.GetValue(pData._OriginalData, null);
                                                if (thisV == null && orV == null)
                                                {
                                                    continue;
                                                }
                                                else if (thisV != null && orV != null && (thisV.Equals(orV) || thisV == orV))
                                                {
                                                    continue;
                                                }
                                            }                                        
                                      
                                            mDBAgent.addValueParamterWithInternal(fieldName, p.GetValue(pData, null), p.PropertyType, attr,
                                                 ParameterType.normal);
                                        }
                                    }
                                }
                            }
                        }
                    }
                }
            }
            // Success depends on the agent's whole parameter list, not only on what this call
            // added.
            if (mDBAgent.parameters != null&&mDBAgent.parameters.Count>0)
            {
                // In the join branches clearElement runs just before this builder, so there an
                // update whose columns were all filtered out as unchanged fails here and adds no
                // statement.
                lResult.mResult = EMHandleResult.Successed;
            }
            return lResult;
        }
        /// <summary>
        /// 为子类创建数据
        /// </summary>
        /// <param name="pData"></param>
        /// <param name="pInsert"></param>
        /// <param name="pSubsetName"></param>
        /// <returns></returns>
        internal HandleResult<string> createParameterFromDataForSubClass(T pData, bool pInsert, string pSubsetName = "")
        {
            HandleResult<string> lResult = new HandleResult<string>(EMHandleResult.Failed);
            var lType = typeof(T);
            PropertyInfo[] proper = lType.GetProperties();
            if (proper == null || proper.Length == 0)
            {
                return lResult;
            }
            foreach (PropertyInfo p in proper)
            {
                if (p.IsDefined(typeof(DBFieldAttribute), true) && p.CanRead)
                {
                    DBFieldAttribute attr = System.Attribute.GetCustomAttribute(p, typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (attr != null)
                    {
                        String fieldName = attr.mDBFiledName;
                        if (string.IsNullOrEmpty(fieldName))
                        {
                            fieldName = p.Name;
                        }
                        if (!attr.mAutoIdentity && !attr.mReadonly)
                        {
                            if (pInsert)
                            {
                                //属继承表关键字的不于插入
                                if (p.IsDefined(typeof(DBKeyAttribute), true) || p.DeclaringType != lType.BaseType)
                                {
                                    if (attr.mIsDBFunction)
                                    {
                                        mDBAgent.addValueParamterWithInternal(fieldName, attr.mDBFunctionExpression, p.PropertyType, attr, ParameterType.DBFunction);
                                    }
                                    else
                                    {
                                        //添加insert时无需判断是Insert还是Update，都需要加,insert时要排除自动增长字段
                                        mDBAgent.addValueParamterWithInternal(fieldName, p.GetValue(pData, null), p.PropertyType, attr,
                                            ParameterType.normal);
                                    }
                                }
                            }
                            else
                            {
                                // On update, key columns go to the WHERE clause and base-declared
                                // columns are left to the parent statement.
                                if (!p.IsDefined(typeof(DBKeyAttribute), true))
                                {
                                    if (!attr.mInsertonly)
                                    {
                                        if (!string.IsNullOrEmpty(pSubsetName))
                                        {
                                            if (!p.IsDefined(typeof(DBUpdateSubsetAttribute), true)) continue;
                                            DBUpdateSubsetAttribute sa = System.Attribute.GetCustomAttribute(p, typeof(DBUpdateSubsetAttribute)) as DBUpdateSubsetAttribute;
                                            if (sa == null || string.Compare(pSubsetName, sa.mSubsetUpdateName, true) != 0) continue;
                                        }
                                        //属继承表关键字的不于插入
                                        if (p.DeclaringType != lType.BaseType)
                                        {
                                            //添加修改项
                                            if (attr.mIsDBFunction)
                                            {
                                                mDBAgent.addValueParamterWithInternal(fieldName, attr.mDBFunctionExpression, p.PropertyType, attr, ParameterType.DBFunction);
                                            }
                                            else
                                            {
                                                //不Update无值属性
                                                if (mUseOriginalValue&&pData._OriginalData!=null)
                                                {
                                                    var thisV = p.GetValue(pData, null);
                                                    var orV = p.GetValue(pData._OriginalData, null);
                                                    if (thisV == null && orV == null)
                                                    {
                                                        continue;
                                                    }
                                                    else if (thisV != null && orV != null && (thisV.Equals(orV)||thisV==orV))
                                                    {
                                                        continue;
                                                    }
                                                }

                                                mDBAgent.addValueParamterWithInternal(fieldName, p.GetValue(pData, null), p.PropertyType, attr,
                                                    ParameterType.normal);
                                            }
                                        }
                                    }
                                }
                            }
                        }
                    }
                }
            }
            if (mDBAgent.parameters != null&&mDBAgent.parameters.Count>0)
            {
                lResult.mResult = EMHandleResult.Successed;
            }
            return lResult;
        }
        /// <summary>
        /// 为父类创建数据
        /// </summary>
        /// <param name="pData"></param>
        /// <param name="pInsert"></param>
        /// <param name="pSubsetName"></param>
        /// <returns></returns>
        internal HandleResult<string> createParameterFromDataForParentClass(T pData, bool pInsert, string pSubsetName = "")
        {
            HandleResult<string> lResult = new HandleResult<string>(EMHandleResult.Failed);
            var lType = typeof(T);
            PropertyInfo[] proper = lType.GetProperties();
            if (proper == null || proper.Length == 0)
            {
                return lResult;
            }
            foreach (PropertyInfo p in proper)
            {
                if (p.IsDefined(typeof(DBFieldAttribute), true) && p.CanRead)
                {
                    DBFieldAttribute attr = System.Attribute.GetCustomAttribute(p, typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (attr != null)
                    {
                        String fieldName = attr.mDBFiledName;
                        if (string.IsNullOrEmpty(fieldName))
                        {
                            fieldName = p.Name;
                        }
                        if (!attr.mAutoIdentity && !attr.mReadonly)
                        {
                            //属继承表关键字的不于插入
                            if (p.DeclaringType == lType.BaseType)
                            {
                                if (pInsert)
                                {
                                    if (attr.mIsDBFunction)
                                    {
                                        mDBAgent.addValueParamterWithInternal(fieldName, attr.mDBFunctionExpression, p.PropertyType, attr, ParameterType.DBFunction);
                                    }
                                    else
                                    {
                                        //添加insert时无需判断是Insert还是Update，都需要加,insert时要排除自动增长字段
                                        mDBAgent.addValueParamterWithInternal(fieldName, p.GetValue(pData, null), p.PropertyType, attr,
                                           ParameterType.normal);
                                    }
                                }
                                else
                                {
                                    if (!p.IsDefined(typeof(DBKeyAttribute), true))
                                    {
                                        if (!attr.mInsertonly)
                                        {
                                            if (!string.IsNullOrEmpty(pSubsetName))
                                            {
                                                if (!p.IsDefined(typeof(DBUpdateSubsetAttribute), true)) continue;
                                                DBUpdateSubsetAttribute sa = System.Attribute.GetCustomAttribute(p, typeof(DBUpdateSubsetAttribute)) as DBUpdateSubsetAttribute;
                                                if (sa == null || string.Compare(pSubsetName, sa.mSubsetUpdateName, true) != 0) continue;
                                            }
                                            //添加修改项
                                            if (attr.mIsDBFunction)
                                            {
                                                mDBAgent.addValueParamterWithInternal(fieldName, attr.mDBFunctionExpression, p.PropertyType, attr, ParameterType.DBFunction);
                                            }
                                            else
                                            {
                                                //不Update无值属性
                                                if (mUseOriginalValue&&pData._OriginalData!=null)
                                                {
                                                    var thisV = p.GetValue(pData, null);
                                                    var orV = p.GetValue(pData._OriginalData, null);
                                                    if (thisV == null && orV == null)
                                                    {
                                                        continue;
                                                    }
                                                    else if (thisV != null && orV != null && (thisV.Equals(orV)||thisV==orV))
                                                    {
                                                        continue;
                                                    }
                                                }

                                                mDBAgent.addValueParamterWithInternal(fieldName, p.GetValue(pData, null), p.PropertyType, attr,
                                                   ParameterType.normal);
                                            }
                                        }
                                    }
                                }
                            }
                        }
                    }
                }
            }
            if (mDBAgent.parameters != null&&mDBAgent.parameters.Count>0)
            {
                lResult.mResult = EMHandleResult.Successed;
            }
            return lResult;
        }
        /// <summary>
        /// 批量修改多个字段
        /// </summary>
        /// <param name="pMultiUpdateName">名称空间</param>
        internal void createMultiUpdateParameter(string pMultiUpdateName)
        {
            // Values are appended to the agent without clearing it first; whatever the agent
            // already holds stays in place.
            var lType = typeof(T);
            PropertyInfo[] proper = lType.GetProperties();
            if (proper == null || proper.Length == 0)
            {
                return;
            }
            foreach (PropertyInfo p in proper)
            {
                if (p.CanRead && p.IsDefined(typeof(DBFieldAttribute), true) &&
                    p.IsDefined(typeof(DBUpdateMultiAttribute), true) && !p.IsDefined(typeof(DBKeyAttribute), true))
                {
                    DBFieldAttribute attr = System.Attribute.GetCustomAttribute(p, typeof(DBFieldAttribute)) as DBFieldAttribute;
                    DBUpdateMultiAttribute attrUM = System.Attribute.GetCustomAttribute(p, typeof(DBUpdateMultiAttribute)) as DBUpdateMultiAttribute;
                    // Identity, insert-only and read-only columns never take part in a
                    // multi-update, and key properties were already excluded by the check above.
                    if (attr != null && !attr.mAutoIdentity && !attr.mInsertonly && !attr.mReadonly && attrUM != null)
                    {
                        // An empty name selects every DBUpdateMulti property; otherwise matching
                        // ignores case.
                        if (string.IsNullOrEmpty(pMultiUpdateName) || String.Equals(attrUM.mMultiUpdateName, pMultiUpdateName, StringComparison.OrdinalIgnoreCase))
                        {
                            String fieldName = attr.mDBFiledName;
                            if (string.IsNullOrEmpty(fieldName))
                            {
                                fieldName = p.Name;
                            }
                            if (attr.mIsDBFunction)
                            {
                                mDBAgent.addValueParamterWithInternal(fieldName, attr.mDBFunctionExpression, p.PropertyType, attr, ParameterType.DBFunction);
                            }
                            else
                            {
                                // Values come from _DefaultData, not from a passed entity, so
                                // createDefaultData must be called first or a null target fails.
                                mDBAgent.addValueParamterWithInternal(fieldName, p.GetValue(_DefaultData, null), p.PropertyType, attr,
                                                      ParameterType.normal);
                            }
                        }
                    }
                }
            }
        }
        /// <summary>
        /// 从阅读器中加载数据
        /// </summary>
        /// <param name="reader"></param>
        /// <param name="row"></param>
        /// <returns></returns>
        internal T loadFromReader(System.Data.IDataReader reader, int row)
        {
            // getEmptyData is called without a creator value first; this instance is kept unless a
            // creator column with a value is found below.
            var createT = getEmptyData();
            if (mUseOriginalValue)
            {
                // The shadow copy receives every value assigned below, and the update builders
                // compare against it to leave unchanged columns out.
                createT._OriginalData = (EntityBase)getEmptyData();
            }
            PropertyInfo[] proper = typeof(T).GetProperties();
            if (proper == null || proper.Length == 0)
            {
                throw new Exception("数据类型不对,无法从数据库读取值");
            }
            ///两次循环,顺序不能颠倒
            ///先创建的对台赋值,构成查询内部的属性,不会访问数据库,从而避免查询嵌套
            object createTypeV = null;
            // First pass: find the creator field so that the entity subtype is built before any
            // values are assigned.
            foreach (PropertyInfo p in proper)
            {
                // Only the first property carrying both DBDataCreator and DBField is examined.
                if (p.IsDefined(typeof(DBDataCreatorAttribute), true) &&
                    p.IsDefined(typeof(DBFieldAttribute), true))
                {
                    DBFieldAttribute attr = System.Attribute.GetCustomAttribute(p, typeof(DBFieldAttribute)) as DBFieldAttribute;
                    // break, not continue: a missing attribute or a NULL creator value ends the
                    // search, and the default instance is kept.
                    if (attr == null) break;
                    String fieldName = getFieldName(p, attr);
                    if (reader.IsDBNull(reader.GetOrdinal(fieldName)))
                    {
                        break;
                    }
                    // The raw reader value is passed to getEmptyData as is, with no type
                    // conversion.
                    createTypeV = reader.GetValue(reader.GetOrdinal(fieldName));
                    break;
                }
            }
            if (createTypeV != null)
            {
                // The first instance is discarded and replaced by one built for the creator value.
                createT = getEmptyData(createTypeV);
                if (mUseOriginalValue)
                {
                    createT._OriginalData = (EntityBase)getEmptyData(createTypeV);
                }
                proper = typeof(T).GetProperties();
                if (proper == null || proper.Length == 0)
                {
                    throw new Exception("数据类型不对,无法从数据库读取值");
                }
            }
            //开始赋值
            foreach (PropertyInfo p in proper)
            {
                // This pass does not check CanWrite; a DBField property without a setter makes
                // PropertyInfo.SetValue throw when its column holds a value.
                if (p.IsDefined(typeof(DBFieldAttribute), true))
                {
                    DBFieldAttribute attr = System.Attribute.GetCustomAttribute(p, typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (attr != null)
                    {
                        String fieldName = attr.mDBFiledName;
                        if (string.IsNullOrEmpty(fieldName))
                        {
                            fieldName = p.Name;
                        }
                        // GetOrdinal throws when the select list lacks a mapped column, so the
                        // query must return every DBField column.
                        if (!reader.IsDBNull(reader.GetOrdinal(fieldName)))
                        {
                            // A NULL column is not assigned, so the property keeps the value the
                            // new instance was created with.
                            setValueInternal(createT, p, reader, fieldName);
                        }
                    }
                }
            }
            // mRowIndex on the entity and on its shadow is the row number the caller passed in.
            createT.mRowIndex = row;
            // Reset to Unchanged after assignment, so property setters that mark changes do not
            // leave a freshly read row dirty.
            createT.mRowState = DataRowState.Unchanged;
            if (mUseOriginalValue)
            {
                createT._OriginalData.mRowIndex = row;
                createT._OriginalData.mRowState = DataRowState.Unchanged;
            }
            return createT;
        }
        /// <summary>
        /// 实际赋值
        /// </summary>
        /// <param name="pData"></param>
        /// <param name="p"></param>
        /// <param name="reader"></param>
        private void setValueInternal(T pData, PropertyInfo p, IDataReader reader, string pFieldName)
        {
            // The ordinal is resolved again from the field name, and the value comes back in
            // whatever type the provider returns before the conversions below.
            object setV = reader.GetValue(reader.GetOrdinal(pFieldName));
            //基本的类型兼备校正
            if (p.PropertyType==typeof(double)||p.PropertyType==typeof(double?))
            {
                // Converts provider types to the exact property type, because
                // PropertyInfo.SetValue does not widen or narrow; for example an Int64 column goes
                // into an int property only after Convert.ToInt32.
                setV = Convert.ToDouble(setV);
            }
            else if(p.PropertyType==typeof(float)||p.PropertyType==typeof(float?))
            {
                setV = Convert.ToSingle(setV);
            }
            else if(p.PropertyType==typeof(char)||p.PropertyType==typeof(char?))
            {
                setV = Convert.ToChar(setV);
            }
            else if (p.PropertyType == typeof(decimal) || p.PropertyType == typeof(decimal?))
            {
                setV = Convert.ToDecimal(setV);
            }
            else if (p.PropertyType == typeof(short) || p.PropertyType == typeof(short?))
            {
                setV = Convert.ToInt16(setV);
            }
            else if (p.PropertyType == typeof(int) || p.PropertyType == typeof(int?))
            {
                setV = Convert.ToInt32(setV);
            }
            else if (p.PropertyType == typeof(long) || p.PropertyType == typeof(long?))
            {
                setV = Convert.ToInt64(setV);
            }
            else if (p.PropertyType == typeof(ushort) || p.PropertyType == typeof(ushort?))
            {
                setV = Convert.ToUInt16(setV);
            }
            else if (p.PropertyType == typeof(uint) || p.PropertyType == typeof(uint?))
            {
                setV = Convert.ToUInt32(setV);
            }
            else if (p.PropertyType == typeof(byte) || p.PropertyType == typeof(byte?))
            {
                setV = Convert.ToByte(setV);
            }
            p.SetValue(pData, setV, null);
            if (mUseOriginalValue)
            {
                // The same value is copied to the shadow, so a freshly loaded entity compares
                // equal column by column.
                p.SetValue(pData._OriginalData, setV, null);
            }
        }
        /// <summary>
        /// 获取字段名
        /// </summary>
        /// <param name="pPropertyInfo"></param>
        /// <param name="pAttr"></param>
        /// <returns></returns>
        private string getFieldName(PropertyInfo pPropertyInfo, DBFieldAttribute pAttr)
        {
            // An empty mDBFiledName means the column has the property's own name.
            String fieldName = pAttr.mDBFiledName;
            if (string.IsNullOrEmpty(fieldName))
            {
                fieldName = pPropertyInfo.Name;
            }
            return fieldName;
        }
        /// <summary>
        /// loadFromReader重载，加载指定子集的属性
        /// </summary>
        /// <param name="reader"></param>
        /// <param name="row"></param>
        /// <param name="pSubsetName"></param>
        /// <returns></returns>
        internal T loadFromReader(IDataReader reader, int row, String pSubsetName)
        {
            // An empty subset name delegates to the full load, including its DBDataCreator
            // handling.
            if (string.IsNullOrEmpty(pSubsetName))
            {
                return loadFromReader(reader, row);
            }
            // Unlike the full overload, no DBDataCreator lookup is made, so the entity is the
            // instance getEmptyData returns without a creator value.
            var createT = getEmptyData();
            if (mUseOriginalValue)
            {
                createT._OriginalData = (EntityBase)getEmptyData();
            }
            PropertyInfo[] proper = typeof(T).GetProperties();
            if (proper == null || proper.Length == 0)
            {
                throw new Exception("数据类型不对,无法从数据库读取值");
            }
            // Only properties in the named read subset are filled; the others keep the values from
            // getEmptyData.
            foreach (PropertyInfo p in proper)
            {
                if (!p.IsDefined(typeof(DBReadSubsetAttribute), true))
                {
                    continue;
                }

                if (p.IsDefined(typeof(DBFieldAttribute), true))
                {
                    DBFieldAttribute attr = System.Attribute.GetCustomAttribute(p, typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (attr != null)
                    {
                        String fieldName = attr.mDBFiledName;
                        if (string.IsNullOrEmpty(fieldName))
                        {
                            fieldName = p.Name;
                        }
                        foreach (Attribute o in System.Attribute.GetCustomAttributes(p, typeof(DBReadSubsetAttribute)))
                        {
                            // Subset names match case-sensitively with ==, as in
                            // addSelectFromData, so the select list and the load agree on which
                            // columns belong to the subset.
                            if ((o as DBReadSubsetAttribute).mSubsetName == pSubsetName)
                            {
                                // A NULL column leaves the default value and stops checking this
                                // property's other subset attributes.
                                if (reader.IsDBNull(reader.GetOrdinal(fieldName)))
                                {
                                    break;
                                }
                                setValueInternal(createT, p, reader, fieldName);
                                break;
                            }
                        }
                    }
                }
            }
            // Row index and Unchanged state are set as in the full overload, after every value is
            // assigned.
            createT.mRowIndex = row;
            createT.mRowState = DataRowState.Unchanged;
            if (mUseOriginalValue)
            {
                createT._OriginalData.mRowIndex = row;
                createT._OriginalData.mRowState = DataRowState.Unchanged;
            }
            return createT;
        }
        #endregion
        #region 属性方法
        /// <summary>
        /// 获取一个空数据
        /// </summary>
        /// <param name="pCreaterType"></param>
        /// <returns></returns>
        public virtual T getEmptyData(Object pCreaterType = null)
        {
            // Subclasses override this to return a subtype chosen by pCreaterType; the base
            // ignores the argument.
            return new T();
        }
        #endregion
        #region 工具类
        /// <summary>
        /// 获取对应数据库的增强方法类
        /// </summary>
        protected DBArmorFunction<T> getArmorFunctionObject(SupportDb pDBType)
        {
            // Returns a new function object bound to this instance on each call: OleDb and Access
            // get the OleDb implementation, SQL Server and any other value the SQL Server one.
            switch (pDBType)
            {
                case SupportDb.oleDb:
                    {
                        return new OleDBArmorFunction<T>(this);
                    }
                case SupportDb.sqlServer:
                    {
                        return new SqlDBArmorFunction<T>(this);
                    }
                // Access shares the OleDb implementation; unknown types fall back to SQL Server.
                case SupportDb.access:
                    {
                        return new OleDBArmorFunction<T>(this);
                    }
                default:
                    {
                        return new SqlDBArmorFunction<T>(this);
                    }
            }
        }
        /// <summary>
        /// 获取对应数据库的统计对像
        /// </summary>
        protected DBArmorStatistics<T> getDBArmorStatistics(SupportDb pDBType)
        {
            // The database type is ignored: the SQL Server statistics object is used for every
            // type.
            return new SqlDBArmorStatistics<T>(this);
        }
        #endregion
    }
}
