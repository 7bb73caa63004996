/*
 * Adds an asynchronous write and condition-building layer over DbArmorBase<T> for entity type T.
 * Each constructor, and createConnectionManager, picks a database-specific DBArmorFunctionV1<T>
 * from the SupportDb value and keeps it in mFunctionsV1, which the insert, update and delete paths
 * call. The public insert, update and delete methods check the view, disable and virtual-debug
 * flags and set the entity's row state. They then go through submitInternalAsync, which dispatches
 * on that state and commits the entity's state after a successful write. The condition and
 * update-parameter helpers use reflection over T's DBField properties to fill mDBAgent with
 * conditions and SET parameters, so in the update-from-default methods they run before
 * mDBAgent.updateAsync.
 */
using System;
using System.Collections.Generic;
using System.Collections.Concurrent;
using System.Data;
using System.Linq;
using System.Reflection;
using System.Reflection.Emit;
using System.Data.Common;
using System.Threading.Tasks;
using Lorvinix.Contracts.DBProxy.V1;
using Lorvinix.Contracts.DBProxy.V1.Core;
using System.Diagnostics;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// T must derive from EntityBase and have a parameterless constructor, so every entity handed
    /// in exposes mRowState and the commit and rollback calls used below.
    /// </summary>
    public class DbArmorBaseV1<T> : DbArmorBase<T> where T : EntityBase, new()
    {
        /// <summary>
        /// Holds the operation object for the current database type. createConnectionManager
        /// replaces it, so a reference taken before that call can still point to the object for the
        /// old type.
        /// </summary>
        public DBArmorFunctionV1<T> mFunctionsV1;

        /// <summary>
        /// The base constructor runs first and sets mDBType, so the function object built here
        /// already matches the database type.
        /// </summary>
        protected DbArmorBaseV1() : base()
        {
            this.mFunctionsV1 = this.getArmorFunctionV1Object(this.mDBType);

        }
        /// <summary>
        /// Each public constructor follows the same pattern: the base stores the database type and
        /// the connection details, then the matching function object is created from mDBType.
        /// </summary>
        public DbArmorBaseV1(Lorvinix.Contracts.DBProxy.V1.SupportDb currentDBType, string pConnectionString) : base(currentDBType, pConnectionString)
        {
            this.mFunctionsV1 = this.getArmorFunctionV1Object(this.mDBType);
        }
        /// <summary>
        /// Same as the string overload, but the base receives an existing DbConnection instead of a
        /// connection string.
        /// </summary>
        public DbArmorBaseV1(Lorvinix.Contracts.DBProxy.V1.SupportDb currentDBType, System.Data.Common.DbConnection pConnection) : base(currentDBType, pConnection)
        {
            this.mFunctionsV1 = this.getArmorFunctionV1Object(this.mDBType);
        }
  
        /// <summary>
        /// The link-search flag and the optional search objects go only to the base; this class
        /// just builds the function object afterwards.
        /// </summary>
        public DbArmorBaseV1(Lorvinix.Contracts.DBProxy.V1.SupportDb currentDBType, string pConnectionString, bool pSearchLink, List<object> pSearchObject = null) : base(currentDBType, pConnectionString, pSearchLink, pSearchObject)
        {
            this.mFunctionsV1 = this.getArmorFunctionV1Object(this.mDBType);
        }

        #region "取得对象"

        /// <summary>
        /// Maps the database type to its function object and passes this instance, so the object
        /// can reach this proxy's connection, agent and flags. SQLite and Access both get the OleDB
        /// variant, MySQL gets its own, and SQL Server and any value not listed get the SqlDB
        /// variant. Every call builds a new object.
        /// </summary>
        protected DBArmorFunctionV1<T> getArmorFunctionV1Object(Lorvinix.Contracts.DBProxy.V1.SupportDb e1)
        {
            switch (e1)
            {
                case Lorvinix.Contracts.DBProxy.V1.SupportDb.SQLite:
                    {
                        return new OleDBArmorFunctionV1<T>(this);
                    }
                case Lorvinix.Contracts.DBProxy.V1.SupportDb.SQLServer:
                    {
                        return new SqlDBArmorFunctionV1<T>(this);
                    }
                case Lorvinix.Contracts.DBProxy.V1.SupportDb.Access:
                    {
                        return new OleDBArmorFunctionV1<T>(this);
                    }
                case Lorvinix.Contracts.DBProxy.V1.SupportDb.MySQL:
                    {
                        return new MySqlDBArmorFunctionV1<T>(this);
                    }
                default:
                    {
                        return new SqlDBArmorFunctionV1<T>(this);
                    }
            }
        }
        #endregion


        /// <summary>
        /// Updates mDBType and mFunctionsV1 before the base creates the connection manager, so the
        /// function object already matches the new type even if the base call then fails. Any
        /// exception becomes a failed result instead of propagating.
        /// </summary>
        public override Lorvinix.ShareModule.SuccessFailResult createConnectionManager(Contracts.DBProxy.V1.SupportDb pDbType, DbConnection pConnection)
        {
            try
            {
                mDBType = pDbType;
                mFunctionsV1 = getArmorFunctionV1Object(pDbType);

                return base.createConnectionManager(pDbType, pConnection);
            }
            catch (Exception exp)
            {
                return Lorvinix.ShareModule.SuccessFailResult.createResultByException(exp);
            }
        }

        #region "submit系列";

        /// <summary>
        /// Central write dispatcher: the entity's mRowState picks insert, delete or update, and
        /// commitStateChanged runs through trueNext only on a successful result. Unchanged, or any
        /// other state, writes nothing and returns mDoNothing. A null entity and a view object
        /// throw before the try block, so those exceptions reach the caller; exceptions from the
        /// write itself come back as failed results.
        /// </summary>
        internal async Task<Lorvinix.ShareModule.SuccessFailResult> submitInternalAsync(T pEntity, bool pRaiseEvent, bool pNotCheckKeyExist = false)
        {
            if (pEntity == null)
            {
                throw new DBProxyException("This method supports only entity classes that are inherited from EntityBase");
            }
            if (this.mIsDBView)
            {
                throw new DBProxyException("The object of the view class does not support this operation");
            }
            // T derives from EntityBase, so this cast always succeeds. It only gives access to
            // mRowState.
            EntityBase e2 = pEntity as EntityBase;
            try
            {
                switch (e2.mRowState)
                {
                    case DataRowState.Added:
                        {
                            // pNotCheckKeyExist is passed through so the insert can skip its own
                            // key lookup, as autoUpdateOrInsertAsync does after it has already
                            // tested existence.
                            return (await mFunctionsV1.insertByKeyAsync(pEntity, pRaiseEvent, pNotCheckKeyExist))
                                .trueNext(p =>commitStateChanged(pEntity));
                        }
                    case DataRowState.Deleted:
                        {
                            return (await mFunctionsV1.deleteByKeyAsync(pEntity, pRaiseEvent))
                                .trueNext(p => commitStateChanged(pEntity));
                        }
                    case DataRowState.Modified:
                        {
                            // The entity is passed as both the first and the second argument.
                            // updateDefaultByKeyAsync passes mCondition in the second slot
                            // instead.
                            return (await mFunctionsV1.updateByKeyAsync(pEntity, pEntity, pRaiseEvent))
                                .trueNext(p => commitStateChanged(pEntity));
                        }
                    default://.Unchanged
                        {
                            return Lorvinix.ShareModule.SuccessFailResult.mDoNothing;
                        }
                }
            }
            catch (Exception exp)
            {
                return Lorvinix.ShareModule.SuccessFailResult.createExceptionFail("{9F3167AE-2349-44D8-9E2B-D33A02E27A1B}", "submitInternalAsync", exp);
            }
        }

        /// <summary>
        /// Tests key existence synchronously through the base mFunctions object, marks the entity
        /// for update or insert to match, then submits with events raised and the insert-side key
        /// check turned off, because existence was just tested.
        /// </summary>
        public async Task<Lorvinix.ShareModule.SuccessFailResult> autoUpdateOrInsertAsync(T pData)
        {
            if (mFunctions.existByKey(pData) == true)
            {
                pData.setUpdate(true);
            }
            else
            {
                pData.setInsert(true);
            }
            // The third argument is pNotCheckKeyExist, so an insert here does not repeat the
            // existence lookup.
            return await submitInternalAsync(pData, true,true).ConfigureAwait(false);
        }

        /// <summary>
        /// 普通提交,
        /// 不要从写此方法，来实现自己的特殊提交要求
        /// </summary>
        /// <param name="pEntity"></param>
        /// <returns></returns>
        public async Task<Lorvinix.ShareModule.SuccessFailResult<int>> submitAsync(T pEntity)
        {
            // Raises events and keeps the key check. The entity must already carry a row state,
            // for example from setInsert or setUpdate; otherwise submitInternalAsync writes
            // nothing.
            return await submitInternalAsync(pEntity, true).ConfigureAwait(false);
        }

        #endregion

        #region "插入Or修改"

        /// <summary>
        /// Public entry point that always raises events. insertAndCallLinkWR uses the non-event
        /// path instead, so that it can raise a single event after the commit.
        /// </summary>
        public Task<Lorvinix.ShareModule.SuccessFailResult> insertAndSubmitAsync(T pEntity, bool pNotCheckKeyExist = false)
        {
            return insertAndSubmitInternalAsync(pEntity, true, pNotCheckKeyExist);
        }

        /// <summary>
        /// The guards throw rather than return failures, and virtual debug mode returns success
        /// without touching the database. The row state is forced to Added whatever it was before.
        /// When the submit result reports failure, rollbackChanged is called on the entity before
        /// the result is returned.
        /// </summary>
        internal async Task<Lorvinix.ShareModule.SuccessFailResult> insertAndSubmitInternalAsync(T pEntity, bool pRaiseEvent, bool pNotCheckKeyExist)
        {
            if (mIsDBView) { throw new DBProxyException("The object of the view class does not support this operation"); }
            if (mDisableInsert) { throw new DBProxyException("The image insertion function is disabled"); }
            if (pEntity == null) { throw new DBProxyException("This method supports only entity classes that are inherited from EntityBase"); }
            if (mVirtualDebugMode == true) { return Lorvinix.ShareModule.SuccessFailResult.mSuccessResult; }

            try
            {
                // Setting Added on the EntityBase view is what makes submitInternalAsync take the
                // insert branch.
                EntityBase efor = pEntity;
                efor.mRowState = DataRowState.Added;
                var fx= await submitInternalAsync(pEntity, pRaiseEvent, pNotCheckKeyExist).ConfigureAwait(false);
                if (fx.isFalse()) 
                {
                    efor.rollbackChanged();
                }

                return fx;
  
            }
            catch (Exception exp)
            {
                return Lorvinix.ShareModule.SuccessFailResult.createExceptionFail("insertAndSubmitInternalAsync exception",exp);
            }
        }

        /// <summary>
        /// Virtual entry point that always raises events and forwards to the internal update.
        /// </summary>
        public virtual Task<Lorvinix.ShareModule.SuccessFailResult> updateAndSubmitAsync(T pEntity)
        {
            return updateAndSubmitInternalAsync(pEntity, true);
        }

        /// <summary>
        /// Forces Modified so the submit takes the update branch. After a success, commitChanged
        /// also runs with mUseOriginalValue, in addition to the commitStateChanged done inside
        /// submitInternalAsync. No rollback runs on failure, and virtual debug mode returns
        /// mSuccess without a write.
        /// </summary>
        internal virtual async Task<Lorvinix.ShareModule.SuccessFailResult> updateAndSubmitInternalAsync(T pEntity, bool pRaiseEvent)
        {
            if (mIsDBView == true) { throw new DBProxyException("The object of the view class does not support this operation"); }
            if (mDisableUpdate) { throw new DBProxyException("The object update function is disabled"); }
            if (pEntity == null) { throw new DBProxyException("This method supports only entity classes that are inherited from EntityBase"); }
            if (mVirtualDebugMode == true) { return Lorvinix.ShareModule.SuccessFailResult.mSuccess; }
            try
            {
                EntityBase efor = pEntity as EntityBase;
                efor.mRowState = DataRowState.Modified;
                return (await submitInternalAsync(pEntity, pRaiseEvent))
                    .trueNext(p => efor.commitChanged(mUseOriginalValue));
            }
            catch (Exception exp)
            {
                return Lorvinix.ShareModule.SuccessFailResult.createFailResultAutoConcat("updateAndSubmitInternalAsync exception", exp);
    
            }
        }

        /// <summary>
        /// Awaits the internal delete; pRaiseEvent defaults to true but can be turned off by the
        /// caller.
        /// </summary>
        public virtual async Task<Lorvinix.ShareModule.SuccessFailResult> deleteAndSubmitASync(T pEntity, bool pRaiseEvent = true)
        {
            return await deleteAndSubmitInternalAsync(pEntity, pRaiseEvent).ConfigureAwait(false);
        }

        /// <summary>
        /// The row state is set to Deleted before the virtual-debug check, so in debug mode the
        /// entity ends up marked Deleted even though nothing is written. There is no try block
        /// here, so guard exceptions propagate; exceptions inside the write are already wrapped by
        /// submitInternalAsync.
        /// </summary>
        internal virtual async Task<Lorvinix.ShareModule.SuccessFailResult> deleteAndSubmitInternalAsync(T pEntity, bool pRaiseEvent)
        {
            if (mIsDBView == true) { throw new DBProxyException("The object of the view class does not support this operation"); }
            if (mDisableDelete == true) { throw new DBProxyException("The object deletion function is disabled"); }
            if (pEntity == null) { throw new DBProxyException("This method supports only entity classes that are inherited from EntityBase"); }


            EntityBase efor = pEntity as EntityBase;
            efor.mRowState = DataRowState.Deleted;
            if (mVirtualDebugMode == true) { return Lorvinix.ShareModule.SuccessFailResult.mSuccessResult; }
            var fx= await submitInternalAsync(pEntity, pRaiseEvent).ConfigureAwait(false);

            if (fx.isTrue())
            {
                efor.rollbackChanged();
            }

            return fx;
        }
       

        #endregion

        #region "LinkWR"
        /// <summary>
        /// Synchronous insert that runs the link handlers and the entity insert in one transaction.
        /// Without pTran it begins and later commits its own transaction; with pTran it binds to
        /// the caller's transaction and leaves commit and rollback to the caller. Every step uses
        /// throwIfFalse, so any failure jumps to the catch, which rolls back only a transaction
        /// this method started.
        /// </summary>
        public virtual Lorvinix.ShareModule.SuccessFailResult insertAndCallLinkWR(T pData, IDbTransaction pTran = null, bool pNotCheckKeyExist = false)
        {
            try
            {
                searchLink(false);
                if (pTran == null)
                {
                    beginTran().throwIfFalse();
                }
                else
                {
                    bindTran(pTran).throwIfFalse();
                }
                // The link handlers run before the entity insert, inside mTran, which beginTran or
                // bindTran has just set.
                callLinkInsertWR(pData, mTran).throwIfFalse();
                // The insert runs with events off, so the only change event is the one raised
                // after the commit.
                insertAndSubmitInternal(pData, false, pNotCheckKeyExist).throwIfFalse();
                if (pTran == null)
                {
                    commitTran().throwIfFalse();
                }
                // Raised only after the commit, or after the insert when the caller owns the
                // transaction, so listeners never see a rolled-back insert.
                raiseAutoDataChangedEvent(DataRowState.Added, pData);
                return Lorvinix.ShareModule.SuccessFailResult.mSuccess;
            }
            catch (Exception exp)
            {
                if (pTran == null)
                {
                    rollbackTran();
                }
                return Lorvinix.ShareModule.SuccessFailResult.createResultByException(exp);
            }
        }


        /// <summary>
        /// Creates one handler per Type in _LinkObject with Activator.CreateInstance and calls
        /// linkInsert on it with this proxy, the data and the transaction; the using block disposes
        /// each handler. Each type needs a public parameterless constructor. A type that does not
        /// implement IDBLink gives null from the as cast, so the call throws. The first exception
        /// stops the loop and becomes a failed result.
        /// </summary>
        protected Lorvinix.ShareModule.SuccessFailResult callLinkInsertWR(object pLinkData, IDbTransaction pTrans)
        {
            if (_LinkObject == null || _LinkObject.Count <= 0) { return Lorvinix.ShareModule.SuccessFailResult.mDoNothing; }
            try
            {
                foreach (Type item in _LinkObject)
                {
                    using (Lorvinix.Contracts.DBProxy.V1.IDBLink linkUpdate = System.Activator.CreateInstance(item) as Lorvinix.Contracts.DBProxy.V1.IDBLink)
                    {
                        linkUpdate.linkInsert(this, pLinkData, pTrans);
                    }
                }
                return Lorvinix.ShareModule.SuccessFailResult.mSuccess;
            }
            catch (Exception exp)
            {
                return Lorvinix.ShareModule.SuccessFailResult.createExceptionFail(exp);
            }
        }
        #endregion 

        #region "条件系列"

  
        /// <summary>
        /// 根据内部条件对象中已变更的字段或预置的必要条件字段添加条件；
        /// </summary>
        /// <returns></returns>
        [Obsolete("由于会导致条件不确定性,将淘汰")]
        internal Lorvinix.ShareModule.SuccessFailResult addConditionByAutoCheckFromInnerCondition()
        {
            //创建查询条件
            clearDBAgentCondition();
            // Conditions come only from preset condition fields or from properties that changed in
            // mCondition, so this refuses to run when mUseOriginalValue is off and no preset field
            // exists. Existing agent conditions are already cleared at this point, even on this
            // early return.
            if (mUseOriginalValue == false && this.haveConditionNeedField() == false) { return Lorvinix.ShareModule.SuccessFailResult.createFail("AutoCondition cannot be used because mUseOriginalValue is not enabled and required fields are not added"); }

            Type efor = typeof(T);
            PropertyInfo[] e1 = efor.GetProperties();
            if (e1 == null || e1.Length == 0) { return Lorvinix.ShareModule.SuccessFailResult.mDoNothing; }
            //*****************************用于生成特殊查询***************************
            try
            {
                int i0 = 0;
                // Each readable DBField property of T gives at most one condition. A preset entry
                // from getConditionNeedFieldDefind wins and supplies the comparison type.
                // Otherwise the property qualifies only if checkFieldChangedForCondition reports
                // it, and it is then compared with Equal.
                foreach (PropertyInfo efor1 in e1)
                {
                                       // 如果不能读，或非数据属性 则跳过;
                    if (efor1.CanRead == false || efor1.IsDefined(typeof(Lorvinix.Contracts.DBProxy.V1.DBFieldAttribute), true) == false) { continue; }

                    // getFieldRealName maps the property to its column name. A failure throws into
                    // the catch and ends the whole build with a failed result.
                    String realFieldName = getFieldRealName(efor1).throwIfFalse().mValue;
                    Lorvinix.Contracts.DBProxy.V1.DBFieldAttribute e4 = System.Attribute.GetCustomAttribute(efor1, typeof(Lorvinix.Contracts.DBProxy.V1.DBFieldAttribute)) as Lorvinix.Contracts.DBProxy.V1.DBFieldAttribute;
                    Lorvinix.Contracts.DBProxy.V1.CompareType Equal1 = CompareType.Equal;

                    var ncValue = getConditionNeedFieldDefind(efor1);
                    // Stays mUnknown for preset fields, so the change check runs only for fields
                    // without a preset.
                    var autoCheck = Lorvinix.ShareModule.YesNoResult.mUnknown;
                    if (ncValue.isTrue())
                    {
                        //如果有定义就用预置条件；
                        Equal1 = ncValue.mValue;
                    }
                    else
                    {
                        autoCheck = checkFieldChangedForCondition(mCondition, efor1, e4);
                    }

                    if (ncValue.isTrue() || autoCheck.isTrue())
                    {
                        // Between comparisons take the lower bound from mCondition and the upper
                        // bound from mConditionFellow, so both objects must hold a value for that
                        // property. For example, a preset Between with 10 in mCondition and 20 in
                        // mConditionFellow adds one AND range condition from 10 to 20.
                        // throwIfFalseOrNothing makes an invalid or empty checked value abort the
                        // build.
                        switch (Equal1)
                        {
                            case CompareType.Between:
                            case CompareType.IgnoreCase_Between:
                                {
                                    var value1 = checkConditionValue(realFieldName, e4, efor1.GetValue(mCondition, null)).throwIfFalseOrNothing().mValue;
                                    var value2 = checkConditionValue(realFieldName, e4, efor1.GetValue(mConditionFellow, null)).throwIfFalseOrNothing().mValue;
                                    mDBAgent.addBetweenCondition3(realFieldName, value1, value2, LogicType.And, false);

                                }
                                break;
                            default:
                                {
                                    var value1 = checkConditionValue(realFieldName, e4, efor1.GetValue(mCondition, null)).throwIfFalseOrNothing().mValue;
                                    mDBAgent.addCondition2(realFieldName, Equal1, value1, efor1.Name);
                                }
                                break;
                        }
                        // i0 counts the added conditions. Zero gives a DoNothing result, which
                        // lets callers tell "nothing to filter on" apart from a failure.
                        i0++;
                    }
                }

                if (i0 > 0)
                {
                    return Lorvinix.ShareModule.SuccessFailResult.mSuccess;
                }
                else
                {
                    return Lorvinix.ShareModule.SuccessFailResult.createDoNothing("No conditions are added");
                }
                //创建查询条件EOF
            }
            catch (Exception exp)
            {
                return Lorvinix.ShareModule.SuccessFailResult.createExceptionFail(exp);
            }
        }

        /// <summary>
        /// Same reflection walk as the obsolete variant, but only preset condition fields count and
        /// changes in mCondition are ignored, so the conditions depend only on which fields were
        /// registered. Agent conditions are cleared before the preset check, so a failing call
        /// still leaves the agent with no conditions.
        /// </summary>
        internal Lorvinix.ShareModule.SuccessFailResult addConditionFromInnerConditionBySetFields()
        {
            //创建查询条件
            clearDBAgentCondition();
            if (haveConditionNeedField() == false) { return Lorvinix.ShareModule.SuccessFailResult.createFail("Can't use addConditionFromNeedCondition without add fields, necessary conditions"); }

            Type efor = typeof(T);
            PropertyInfo[] e1 = efor.GetProperties();
            if (e1 == null || e1.Length == 0) { return Lorvinix.ShareModule.SuccessFailResult.mDoNothing; }
            //*****************************用于生成特殊查询***************************
            try
            {
                int i0 = 0;
                foreach (PropertyInfo efor1 in e1)
                {

                    // 如果不能读，或非数据属性 则跳过;
                    if (efor1.CanRead == false || efor1.IsDefined(typeof(Lorvinix.Contracts.DBProxy.V1.DBFieldAttribute), true) == false) { continue; }

                    // As above, a column-name lookup failure throws into the catch and ends the
                    // build.
                    String realFieldName = getFieldRealName(efor1).throwIfFalse().mValue;
                    Lorvinix.Contracts.DBProxy.V1.DBFieldAttribute e4 = System.Attribute.GetCustomAttribute(efor1, typeof(Lorvinix.Contracts.DBProxy.V1.DBFieldAttribute)) as Lorvinix.Contracts.DBProxy.V1.DBFieldAttribute;
                    Lorvinix.Contracts.DBProxy.V1.CompareType Equal1 = CompareType.Equal;

                    var ncValue = getConditionNeedFieldDefind(efor1);

                    //跳过未定义要作为条件的字段；
                    if (ncValue.isTrue())
                    {

                        //如果有定义就用预置条件；
                        Equal1 = ncValue.mValue;

                        // The comparison type comes from the preset. The Between variants read
                        // both bounds, one from mCondition and one from mConditionFellow; every
                        // other type reads a single value from mCondition.
                        switch (Equal1)
                        {
                            case CompareType.Between:
                            case CompareType.IgnoreCase_Between:
                                {
                                    var value1 = checkConditionValue(realFieldName, e4, efor1.GetValue(mCondition, null)).throwIfFalseOrNothing().mValue;
                                    var value2 = checkConditionValue(realFieldName, e4, efor1.GetValue(mConditionFellow, null)).throwIfFalseOrNothing().mValue;
                                    mDBAgent.addBetweenCondition3(realFieldName, value1, value2, LogicType.And, false);

                                }
                                break;
                            default:
                                {
                                    var value1 = checkConditionValue(realFieldName, e4, efor1.GetValue(mCondition, null)).throwIfFalseOrNothing().mValue;
                                    mDBAgent.addCondition2(realFieldName, Equal1, value1, efor1.Name);
                                }
                                break;
                        }

                        i0++;
                    }
                }
                //创建查询条件EOF

                if (i0 > 0)
                {
                    return Lorvinix.ShareModule.SuccessFailResult.mSuccess;
                }
                else
                {
                    return Lorvinix.ShareModule.SuccessFailResult.createDoNothing("No conditions are added");
                }
            }
            catch (Exception exp)
            {
                return Lorvinix.ShareModule.SuccessFailResult.createExceptionFail(exp);
            }

        }

        /// <summary>
        /// 设置DBAgent的逻辑模板;
        /// </summary>
        public Lorvinix.ShareModule.SuccessFailResult setLogicTemplate(string pLogicTemplate)
        {
            // The assert fires only in debug builds; the null check after it gives release builds
            // a failed result instead of a NullReferenceException.
            System.Diagnostics.Debug.Assert(mDBAgent!=null, "Object mDBAgent cannot be null");

            if (mDBAgent == null) { return Lorvinix.ShareModule.SuccessFailResult.createFail("Object mDBAgent cannot be null"); }
            // The template is stored on the agent as is, with no validation here.
            mDBAgent.mLogicTemplate = pLogicTemplate;

            return Lorvinix.ShareModule.SuccessFailResult.mSuccess;
        }

        /// <summary>
        /// These overloads default the logic flag and the message to empty strings and forward to
        /// the five-argument form.
        /// </summary>
        public Lorvinix.ShareModule.SuccessFailResult addConditionV1(string pName, CompareType pCompareType, Object pValue)
        {
            return addConditionV1(pName, pCompareType, pValue, string.Empty, string.Empty);
        }

        public Lorvinix.ShareModule.SuccessFailResult addConditionV1(string pName, CompareType pCompareType, Object pValue, string pLogicFlag)
        {
            return addConditionV1(pName, pCompareType, pValue, pLogicFlag, string.Empty);
        }

        /// <summary>
        /// Checks that pName is a public property of T before forwarding, so a misspelled name
        /// gives a failed result without touching the agent's condition list. The agent's own
        /// result is returned unchanged.
        /// </summary>
        public Lorvinix.ShareModule.SuccessFailResult addConditionV1(string pName, CompareType pCompareType, Object pValue, string pLogicFlag, string pMessage)
        {
            System.Diagnostics.Debug.Assert(mDBAgent != null, "Object mDBAgent cannot be null");

            if (mDBAgent == null) { return Lorvinix.ShareModule.SuccessFailResult.createFail("Object mDBAgent cannot be null"); }
            try
            {
                // A Cancel from checkFieldName throws here, and the catch turns it into a failed
                // result.
                checkFieldName(pName).throwIfCancelOrUnknown();
                return mDBAgent.addConditionV1(pName, pCompareType, pValue, pLogicFlag, pMessage);
            }
            catch (Exception exp)
            {
                return Lorvinix.ShareModule.SuccessFailResult.createResultByException(exp);
            }
        }

        /// <summary>
        /// Uses the same property-name check as addConditionV1, then adds an ordering on pName to
        /// the agent, ascending when pIsAsc is true.
        /// </summary>
        public Lorvinix.ShareModule.SuccessFailResult addOrderV1(string pName, bool pIsAsc)
        {
            System.Diagnostics.Debug.Assert(mDBAgent != null, "Object mDBAgent cannot be null");

            if (mDBAgent == null) { return Lorvinix.ShareModule.SuccessFailResult.createFail("Object mDBAgent cannot be null"); }
            try
            {
                checkFieldName(pName).throwIfCancelOrUnknown();
                mDBAgent.addOrder(pName, pIsAsc);
                return Lorvinix.ShareModule.SuccessFailResult.mSuccess;
            }
            catch (Exception exp)
            {
                return Lorvinix.ShareModule.SuccessFailResult.createResultByException(exp);
            }
        }

        /// <summary>
        /// Checks a C# property name, not a column name. GetProperty is case-sensitive, so
        /// "userName" is rejected when the property is UserName. The GetProperties call only serves
        /// to reject a type with no public properties at all.
        /// </summary>
        protected Lorvinix.ShareModule.OKCancelResult checkFieldName(string pFieldName)
        {
            if (string.IsNullOrWhiteSpace(pFieldName)) { return Lorvinix.ShareModule.OKCancelResult.createCancel("Property name cannot be empty or white space"); }
            Type temType = typeof(T);
            PropertyInfo[] efor1 = temType.GetProperties();

            if (efor1 == null || efor1.Length == 0) { return Lorvinix.ShareModule.OKCancelResult.createCancel(string.Format("Type {0} has no fields", temType)); }
            if ((temType.GetProperty(pFieldName) != null)) { return Lorvinix.ShareModule.OKCancelResult.mOK; }

            return Lorvinix.ShareModule.OKCancelResult.createCancel(string.Format("Type {0} not contain property {1}", temType, pFieldName));
        }

        #endregion



        #region "updateDefault/insertDefault"

        /// <summary>
        /// Updates from mDefaultData but passes mCondition as the second argument, where
        /// submitInternalAsync passes the entity itself. Requires mUseOriginalValue. Unlike the
        /// entity-based update, every guard returns a failed result instead of throwing.
        /// </summary>
        public async Task<Lorvinix.ShareModule.SuccessFailResult> updateDefaultByKeyAsync(bool pRaiseEvent = true)
        {
            if (!mUseOriginalValue) return Lorvinix.ShareModule.SuccessFailResult.createFail("Object " + mTableName + " value mUseOriginalValue is false");
            if (mIsDBView) return Lorvinix.ShareModule.SuccessFailResult.createFail("The object of the view class does not support this operation");
            if (mDisableUpdate) return Lorvinix.ShareModule.SuccessFailResult.createFail("The object update function is disabled");
            if (mDefaultData == null) return Lorvinix.ShareModule.SuccessFailResult.createFail("This method supports only entity classes that are inherited from EntityBase");
            if (mVirtualDebugMode == true) { return Lorvinix.ShareModule.SuccessFailResult.mSuccess; }

            mDefaultData.setUpdateNotEvent(false);
            return (await mFunctionsV1.updateByKeyAsync(mDefaultData, mCondition, pRaiseEvent))
                .trueNext(p1 => commitStateChanged(mDefaultData));
        }

        /// <summary>
        /// Builds a direct agent update: the WHERE part comes from the preset condition fields, the
        /// SET part from the listed fields of mDefaultData, and then mDBAgent.updateAsync runs. It
        /// bypasses mFunctionsV1 and commitStateChanged and raises only the Modified event on
        /// success. With no preset conditions or no settable fields, throwIfFalseOrNothing aborts
        /// before updateAsync.
        /// </summary>
        public virtual async Task<Lorvinix.ShareModule.SuccessFailResult> updateSetFieldsFromDefaultBySetConditionFieldAsync(params string[] pUpdateFields)
        {
            if (mIsDBView) return Lorvinix.ShareModule.SuccessFailResult.createFail("The object of the view class does not support this operation");
            if (mDisableUpdate) return Lorvinix.ShareModule.SuccessFailResult.createFail("The object update function is disabled");
            if (mDefaultData == null) return Lorvinix.ShareModule.SuccessFailResult.createFail("This method supports only entity classes that are inherited from EntityBase");
            if (mVirtualDebugMode == true) { return Lorvinix.ShareModule.SuccessFailResult.mSuccess; }
            try {
                addConditionFromInnerConditionBySetFields().throwIfFalseOrNothing();
                clearAndCreateUpdateParameterFromDefaultData(pUpdateFields).throwIfFalseOrNothing(); 
                return (await mDBAgent.updateAsync())
          .trueNext(p1 => raiseAutoDataChangedEvent(DataRowState.Modified, mDefaultData));
            }
            catch (Exception ex) { return Lorvinix.ShareModule.SuccessFailResult.createExceptionFail(ex); }

        }

        /// <summary>
        /// Like the method above, but the WHERE part comes from the key fields of mCondition
        /// through addConditionByKeyField. Its checks use throwIfFalse where the method above uses
        /// throwIfFalseOrNothing.
        /// </summary>
        public virtual async Task<Lorvinix.ShareModule.SuccessFailResult> updateSetFieldsFromDefaultByKeyFromInnerConditionAsync(params string[] pUpdateFields)
        {
            if (mIsDBView) return Lorvinix.ShareModule.SuccessFailResult.createFail("The object of the view class does not support this operation");
            if (mDisableUpdate) return Lorvinix.ShareModule.SuccessFailResult.createFail("The object update function is disabled");
            if (mDefaultData == null) return Lorvinix.ShareModule.SuccessFailResult.createFail("This method supports only entity classes that are inherited from EntityBase");
            if (mVirtualDebugMode == true) { return Lorvinix.ShareModule.SuccessFailResult.mSuccessResult; }
            try {
                // Clears earlier conditions so that only the key conditions filter this update.
                mDBAgent.clearCondition();
                addConditionByKeyField(mCondition).throwIfFalse();
                clearAndCreateUpdateParameterFromDefaultData(pUpdateFields).throwIfFalse(); 
                return (await mDBAgent.updateAsync())
                    .trueNext( p1 => raiseAutoDataChangedEvent(DataRowState.Modified, mDefaultData));
            }
            catch (Exception ex) { return Lorvinix.ShareModule.SuccessFailResult.createExceptionFail(ex); }

        }

   
        /// <summary>
        /// Inserts mDefaultData directly through mFunctionsV1 after setting Added. pReturnIdentity
        /// is forwarded only here, not in the entity-based insert path. Guards return failed
        /// results, and an exception becomes an "Insert failed" result.
        /// </summary>
        public async Task<Lorvinix.ShareModule.SuccessFailResult> insertDefaultAsync(bool pRaiseEvent = true, bool pNotCheckKeyExist = false, bool pReturnIdentity = false)
        {
            if (!mUseOriginalValue)
            {
                return Lorvinix.ShareModule.SuccessFailResult.createFail("Object " + mTableName + " value mUseOriginalValue is false");
            }
            if (mIsDBView)
            {
                return Lorvinix.ShareModule.SuccessFailResult.createFail("The object of the view class does not support this operation");
            }
            if (mDisableInsert)
            {
                return Lorvinix.ShareModule.SuccessFailResult.createFail("The object insertion function is disabled");
            }
            if (mDefaultData == null)
            {
                return Lorvinix.ShareModule.SuccessFailResult.createFail("This method supports only entity classes that are inherited from EntityBase");
            }
            if (mVirtualDebugMode == true) { return Lorvinix.ShareModule.SuccessFailResult.mSuccess; }
            mDefaultData.mRowState = DataRowState.Added;

            try {

                return (await mFunctionsV1.insertByKeyAsync(mDefaultData, pRaiseEvent, pNotCheckKeyExist, pReturnIdentity))
                    .trueNext(p => commitStateChanged(mDefaultData));
            }
            catch (Exception exp)
            {
                return Lorvinix.ShareModule.SuccessFailResult.createFail("Insert failed",exp);
            }
        }

        /// <summary>
        /// Submits all of mDefaultList through a list overload of submitAsync, with false as the
        /// second argument. The list is cleared only on success, so after a failed submit the
        /// entries stay in the list.
        /// </summary>
        public async Task<Lorvinix.ShareModule.SuccessFailResult> submitDefaultListAsync()
        {
            if (mDefaultList != null && mDefaultList.Count > 0)
            {

                return (await this.submitAsync(mDefaultList, false))
                    .trueNext(x => { mDefaultList.Clear(); });

            }
            else
            {
                return Lorvinix.ShareModule.SuccessFailResult.mDoNothing;
            }
        }

        /// <summary>
        /// Submits the backing _DefaultData through submitAsync, so its current row state decides
        /// what is written. On success commitChanged runs with mUseOriginalValue.
        /// </summary>
        public async Task<Lorvinix.ShareModule.SuccessFailResult> submitDefaultAsync()
        {
            if (_DefaultData == null)
            {
                return Lorvinix.ShareModule.SuccessFailResult.mDoNothing;
            }
            else
            {
                return (await this.submitAsync(_DefaultData))
                    .trueNext(x => _DefaultData.commitChanged(mUseOriginalValue));
            }
        }
        #endregion
        #region "clear item"
        /// <summary>
        /// Resets the agent's parameter list, then builds SET parameters from the fields already
        /// stored in mDefaultUpdateField.
        /// </summary>
        internal Lorvinix.ShareModule.SuccessFailResult clearAndCreateUpdateParameterFromDefaultDataBySetFields()
        {
            mDBAgent.clearParameter();
            return createUpdateParameterFromDefaultDataBySetFields();
        }


        /// <summary>
        /// 清空并创建更新参数
        /// </summary>
        /// <param name="pUpdateFields">要修改的属性</param>
        /// <returns></returns>
        internal Lorvinix.ShareModule.SuccessFailResult clearAndCreateUpdateParameterFromDefaultData(params string[] pUpdateFields)
        {
            // Clearing first keeps parameters from an earlier update out of this one. A non-empty
            // field list then replaces the stored update fields before the parameters are built.
            mDBAgent.clearParameter();
            return addDefaultUpdateFieldAndcreateUpdateParameterFromDefaultData(pUpdateFields);
        }

        /// <summary>
        /// 创建更新参数
        /// </summary>
        /// <returns></returns>
        internal Lorvinix.ShareModule.SuccessFailResult createUpdateParameterFromDefaultDataBySetFields()
        {
            // Debug builds stop here when no update fields are set; release builds get a DoNothing
            // result instead.
            System.Diagnostics.Debug.Assert(mDefaultUpdateField != null && mDefaultUpdateField.Count>0, "Please specify the field to update");

            if (mDefaultUpdateField == null || mDefaultUpdateField.Count == 0)
            {
                return Lorvinix.ShareModule.SuccessFailResult.createDoNothing("Please specify the field to update");
            }
      
            Type efor = typeof(T);
            PropertyInfo[] pInfoPro = efor.GetProperties();
            if (pInfoPro == null || pInfoPro.Length == 0) { return Lorvinix.ShareModule.SuccessFailResult.createDoNothing(string.Format("Type [{0}] has no valid field", efor)); }

            int i0 = 0;
            // Each registered field name becomes one SET parameter unless it is not readable,
            // lacks DBField, is a key, or its attribute marks it auto-identity, insert-only or
            // read-only. Skipped fields are not counted. For example, the fields Id (key), Name
            // and CreatedAt (insert-only) give one parameter, for Name.
            foreach (String efor1 in mDefaultUpdateField)
            {
                PropertyInfo efor2 = efor.GetProperty(efor1);
                if (efor2.CanRead == false || efor2.IsDefined(typeof(Lorvinix.Contracts.DBProxy.V1.DBFieldAttribute), true) == false
                    || efor2.IsDefined(typeof(Lorvinix.Contracts.DBProxy.V1.DBKeyAttribute), true) == true)
                {
                    continue;
                }

                Lorvinix.Contracts.DBProxy.V1.DBFieldAttribute efor3 = System.Attribute.GetCustomAttribute(efor2, typeof(Lorvinix.Contracts.DBProxy.V1.DBFieldAttribute)) as Lorvinix.Contracts.DBProxy.V1.DBFieldAttribute;//得到属性的特性；
                if (efor3 == null || efor3.mAutoIdentity == true || efor3.mInsertonly == true || efor3.mReadonly == true) { continue; }

                var pname = getFieldRealName(efor2).throwIfFalseOrNothing().mValue;

                // A database-function field passes mDBFunctionExpression with the immediate
                // SQL-function parameter type in place of the property's value.
                if (efor3.mIsDBFunction == true)
                {//数据库自带函数，或自定义函数；
                    mDBAgent.addValueParamterWithInternal(pname, efor3.mDBFunctionExpression, efor2.PropertyType, efor3, Contracts.DBProxy.EMParameterType.OnlyBingImmediatelyDefaultSQLFunction);//because internal so not check;
                    i0++;
                }
                else
                {//value;
                    // A value field reads the property from _DefaultData and binds it as a normal
                    // parameter.
                    mDBAgent.addValueParamterWithInternal(pname, efor2.GetValue(_DefaultData, null), efor2.PropertyType, efor3, Contracts.DBProxy.EMParameterType.NormalBingByParameter);//because internal so not check;
                    i0++;
                }
            }
            // Returns DoNothing when every field was skipped; in
            // updateSetFieldsFromDefaultBySetConditionFieldAsync, throwIfFalseOrNothing turns that
            // into a failed result.
            return (i0 > 0) ? Lorvinix.ShareModule.SuccessFailResult.mSuccess : Lorvinix.ShareModule.SuccessFailResult.mDoNothing;
        }



        internal Lorvinix.ShareModule.SuccessFailResult addDefaultUpdateFieldAndcreateUpdateParameterFromDefaultData(params string[] pUpdateFields)
        {
            // With a null or empty pUpdateFields the stored update fields are reused, and the
            // assert only warns in debug builds.
            System.Diagnostics.Debug.Assert(pUpdateFields!=null && pUpdateFields.Length != 0,"Please specify the field to update");

            if (pUpdateFields != null && pUpdateFields.Length !=0)
            {
                setDefaultUpdateFields(pUpdateFields);
            }
            return createUpdateParameterFromDefaultDataBySetFields();
        }
        #endregion
    }
}
