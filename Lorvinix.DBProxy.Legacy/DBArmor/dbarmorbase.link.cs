/*
 * Finds types whose link attribute names this armor and runs them alongside its inserts, updates,
 * deletes and selects. searchLink scans a few assemblies once and caches the matching types. Each
 * callLink method then creates a fresh instance of every cached type, calls the matching IDBLink
 * method and disposes it. The AndCallLink methods begin and own a transaction when none is passed,
 * otherwise join the caller's, and commit or roll back only one they own. The events are static,
 * so each closed type T has its own handler list.
 */
using System;
using System.Data;
using System.Collections.Generic;
using System.Reflection;
using Lorvinix.ShareModuleV103;
using System.Linq;
namespace Lorvinix.DBProxy.DBArmor
{
    public partial class DbArmorBase<T> : IDisposable, IDBLink where T : EntityBase, new()
    {
        /// <summary>
        /// 是否已销毁
        /// </summary>
        bool _disposed;
        #region 链接异常交换功能
        /// <summary>
        /// 链接对像
        /// </summary>
        List<Type> _LinkObject;
        /// <summary>
        /// 实物类改变事件
        /// </summary>
        public static event EventHandler<DADataAutoChangedEventArgs> eAutoDataChanged;
        /// <summary>
        /// 手动关联发生改变的事件
        /// </summary>
        public static event EventHandler<DADataManualChangedEventArgs> eManualDataChanged;
        /// <summary>
        /// 搜索链接类
        /// </summary>
        protected void searchLink()
        {
            // The list is built at most once per instance. An empty list still counts as searched,
            // so later calls return here without scanning again.
            if (_LinkObject != null)
            {
                return;
            }
            _LinkObject = new List<Type>();
            List<Assembly> ass = new List<Assembly>();
            //优先使用外检入口程序集
            Assembly am = Assembly.GetEntryAssembly();
            // GetEntryAssembly can return null, for example when managed code is hosted by an
            // unmanaged process. The null is kept in the list and searchAssembly skips it.
            if (!ass.Contains(am))
            {
                ass.Add(am);
            }
            //其次当前类所在的程序集
            am = Assembly.GetAssembly(GetType());
            // GetType() is the runtime type, so for a subclass this is the subclass's assembly
            // rather than this library's.
            if (!ass.Contains(am))
            {
                ass.Add(am);
            }
            //最后当前类继承类的程序集
            if (GetType().BaseType != null)
            {
                // The executing assembly is this library itself, so the base is skipped when it
                // lives here. Example: for Foo : DbArmorBase<Bar> the base is DbArmorBase<Bar>,
                // which comes from this library, so only a deeper base class from another assembly
                // is added.
                am = Assembly.GetAssembly(GetType().BaseType);
                if(  am != Assembly.GetExecutingAssembly())
                {
                    if (!ass.Contains(am))
                    {
                        ass.Add(am);
                    }
                }
            }
            //添加额外通过参数指定的对像
            if (_SearchObject != null)
            {
                foreach (object o in _SearchObject)
                {
                    // Only the assembly of each object's runtime type is used, and the Contains
                    // check drops duplicates, so each assembly is scanned once.
                    am = Assembly.GetAssembly(o.GetType());
                    if (!ass.Contains(am))
                    {
                        ass.Add(am);
                    }
                }
            }
            if (ass != null && ass.Count > 0)
            {
                ass.ForEach(searchAssembly);
            }
        }
        /// <summary>
        /// 搜索程序集
        /// </summary>
        /// <param name="pAssembly"></param>
        private void searchAssembly(Assembly pAssembly)
        {
            if (pAssembly == null)
            {
                return;
            }
            foreach (Type tp in pAssembly.GetTypes())
            {
                // A class is added when any of its link attributes names either the runtime type
                // of this armor or its direct base type. The Contains checks keep each type at
                // most once, even across several assemblies.
                if (tp.IsClass && tp.IsDefined(typeof(DBLinkAttribute), true))
                {
                    object[] objs = tp.GetCustomAttributes(typeof(DBLinkAttribute), true);
                    if (objs.Length > 0)
                    {
                        foreach (object attr in objs)
                        {
                            DBLinkAttribute a = attr as DBLinkAttribute;
                            // mLinkType must equal the type exactly; a link naming a more distant
                            // ancestor does not match.
                            if (a.mLinkType == GetType())
                            {
                                if(_LinkObject.Contains(tp)){
                                    continue;
                                }
                                _LinkObject.Add(tp);
                                break;
                            }
                            else if (a.mLinkType == GetType().BaseType)
                            {
                                if (!_LinkObject.Contains(tp))
                                {
                                    _LinkObject.Add(tp);
                                    break;
                                }
                            }
                        }
                    }
                }
            }
        }
        /// <summary>
        /// 执行链接对象的insert操作
        /// </summary>
        protected void callLinkInsert(Object pLinkData,IDbTransaction pTrans)
        {
            if (_LinkObject == null || _LinkObject.Count <= 0)
            {
                return;
            }
            foreach (Type tp in _LinkObject)
            {
                // A new instance is created for every call and every type. Linked types therefore
                // need a public parameterless constructor, and no instance state carries over from
                // one call to the next.
                IDBLink id = Activator.CreateInstance(tp) as IDBLink;
                try
                {
                    // The armor passes itself as sender, so the linked type knows which armor
                    // triggered it.
                    id.linkInsert(this, pLinkData, pTrans);
                }
                finally
                {
                    // Disposed in finally, so an exception from the link method still releases the
                    // instance before it leaves the loop. Types after the failing one are not
                    // called.
                    id.Dispose();
                }
            }
        }
        /// <summary>
        /// 执行链接对象的update操作
        /// </summary>
        protected void callLinkUpdate(Object pLinkData, IDbTransaction pTrans)
        {
            if (_LinkObject == null || _LinkObject.Count <= 0)
            {
                return;
            }
            foreach (Type tp in _LinkObject)
            {
                IDBLink id = Activator.CreateInstance(tp) as IDBLink;
                try
                {
                    id.linkUpdate(this, pLinkData, pTrans);
                }
                finally
                {
                    id.Dispose();
                }
            }
        }
        /// <summary>
        /// 执行链接对象的删除操作
        /// </summary>
        protected void callLinkDelete(Object pLinkData, IDbTransaction pTrans)
        {
            if (_LinkObject == null || _LinkObject.Count <= 0)
            {
                return;
            }
            foreach (Type tp in _LinkObject)
            {
                IDBLink id = Activator.CreateInstance(tp) as IDBLink;
                try
                {
                    id.linkDelete(this, pLinkData, pTrans);
                }
                finally
                {
                    id.Dispose();
                }
            }
        }
        /// <summary>
        /// 执行链接对象的查询操作
        /// </summary>
        public void callLinkSelect(Object pLinkData, IDbTransaction pTrans = null)
        {
            // Unlike the other callLink methods, this one is public and runs searchLink itself, so
            // it works even when no earlier call has filled the list.
            searchLink();
            if (_LinkObject == null || _LinkObject.Count <= 0)
            {
                return;
            }
            foreach (Type tp in _LinkObject)
            {
                IDBLink id = Activator.CreateInstance(tp) as IDBLink;
                try
                {
                    id.linkSelect(this, pLinkData, pTrans);
                }
                finally
                {
                    id.Dispose();
                }
            }
        }
        /// <summary>
        /// 执行链接删除检查操作
        /// </summary>
        /// <param name="pLinkData"></param>
        protected String callLinkDeleteCheck(Object pLinkData, IDbTransaction pTrans)
        {
            if (_LinkObject == null || _LinkObject.Count <= 0)
            {
                return string.Empty;
            }
            foreach (Type tp in _LinkObject)
            {
                IDBLink id = Activator.CreateInstance(tp) as IDBLink;
                try
                {
                    // The first non-empty message ends the check and is returned, and later types
                    // in the list are neither created nor asked. An empty return means no linked
                    // type objects to the delete.
                    string er = id.linkDeleteCheck(this, pLinkData, pTrans);
                    if (!string.IsNullOrEmpty(er))
                    {
                        return er;
                    }
                }
                finally
                {
                    id.Dispose();
                }
            }
            return string.Empty;
        }
        #endregion
        #region 链接对象接口

        /// <summary>
        /// These empty members let a subclass of this armor act as a link target itself: when
        /// marked with the link attribute, it overrides only the operations it handles.
        /// </summary>
        public virtual void linkInsert(object pLinkSender, object pLinkData, IDbTransaction pTrans)
        {

        }

        public virtual void linkUpdate(object pLinkSender, object pLinkData, IDbTransaction pTrans)
        {

        }

        public virtual void linkDelete(object pLinkSender, object pLinkData, IDbTransaction pTrans)
        {

        }

        public virtual void linkSelect(object pLinkSender, object pLinkData, IDbTransaction pTrans)
        {

        }

        /// <summary>
        /// An empty string means no objection, which is what callLinkDeleteCheck treats as success.
        /// </summary>
        public virtual string linkDeleteCheck(object pLinkSender, object pLinkData, IDbTransaction pTrans)
        {
            return string.Empty;
        }
        #endregion
        #region 链接对象
        /// <summary>
        /// 链接对象插入
        /// </summary>
        /// <param name="pData"></param>
        public virtual void insertAndCallLink(T pData, IDbTransaction pTran = null, bool pNotCheckKeyExist = false)
        {
            try
            {
                searchLink();
                // With no transaction passed, the method begins and owns one. Otherwise it stores
                // the caller's transaction in mTran and leaves commit and rollback to the caller.
                if (pTran == null)
                {
                    beginTran();
                }
                else
                {
                    mTran = pTran;
                }
                callLinkInsert(pData, this.mTran);
                // A Fail result rolls back the owned transaction, together with the link inserts.
                var sfr = insertAndSubmitInternal(pData, false,pNotCheckKeyExist:pNotCheckKeyExist);
                if (sfr.mResult != EMSuccessFail.Successed)
                {
                    if (pTran == null)
                    {
                        rollbackTran();
                    }
                    // On failure the method just returns: no result reaches the caller and no
                    // event is raised.
                    return;
                }
                if (pTran == null)
                {
                    commitTran();
                }
                // The event fires after commit when the transaction is owned. With a caller's
                // transaction it fires while that transaction is still open. The event carries no
                // entity.
                if (eAutoDataChanged != null)
                {
                    eAutoDataChanged(this,new DADataAutoChangedEventArgs(DataRowState.Added));
                }
            }
            catch (Exception e1)
            {
                // Only an owned transaction is rolled back here; the exception is rethrown either
                // way.
                if (pTran == null)
                {
                    rollbackTran();
                }
                throw e1;
            }
        }
        /// <summary>
        /// 链接对象批量插入
        /// </summary>
        /// <param name="pEntitys"></param>
        public virtual void insertAllAndCallLink(List<T> pEntitys, IDbTransaction pTran = null)
        {
            try
            {
                searchLink();
                if (pTran == null)
                {
                    beginTran();
                }
                else
                {
                    mTran = pTran;
                }
                // The main rows are inserted first, and the link inserts afterwards, for each
                // entity. A Fail result rolls back the owned transaction before any link insert.
                var sfr = insertAllAndSubmit(pEntitys);
                if (sfr.mResult != EMSuccessFail.Successed)
                {
                    if (pTran == null)
                    {
                        rollbackTran();
                    }
                    return;
                }
                // Each entity gets its own callLinkInsert, so every linked type is instantiated
                // once per entity. Example: 3 entities and 2 linked types give 6 instances.
                foreach (var pData in pEntitys)
                {
                    callLinkInsert(pData, this.mTran);
                }
                if (pTran == null)
                {
                    commitTran();
                }
                if (eAutoDataChanged != null)
                {
                    // One Added event covers the whole batch.
                    eAutoDataChanged(this,new DADataAutoChangedEventArgs(DataRowState.Added));
                }
            }
            catch (Exception e1)
            {
                if (pTran == null)
                {
                    rollbackTran();
                }
                throw e1;
            }
        }
        /// <summary>
        /// 链接对象更新
        /// </summary>
        /// <param name="pData"></param>
        public virtual void updateAndCallLink(T pData, IDbTransaction pTran = null)
        {
            try
            {
                searchLink();
                if (pTran == null)
                {
                    beginTran();
                }
                else
                {
                    mTran = pTran;
                }
                callLinkUpdate(pData, this.mTran);
                // A Fail result rolls back the owned transaction, together with the link updates.
                var sfr = updateAndSubmitInternal(pData,false);
                if (sfr.mResult != EMSuccessFail.Successed)
                {
                    if (pTran == null)
                    {
                        rollbackTran();
                    }
                    return;
                }
                if (pTran == null)
                {
                    commitTran();
                }
                if (eAutoDataChanged != null)
                {
                    eAutoDataChanged(this,new DADataAutoChangedEventArgs(DataRowState.Modified));
                }
            }
            catch (Exception e1)
            {
                if (pTran == null)
                {
                    rollbackTran();
                }
                throw e1;
            }
        }
        /// <summary>
        /// 链接对象删除
        /// </summary>
        /// <param name="pData"></param>
        public virtual SuccessFailResult<int> deleteAndCallLink(T pData, IDbTransaction pTran = null)
        {
            try
            {
                searchLink();
                // The delete check runs before any transaction is begun and is passed null even
                // when pTran is given. A veto therefore returns a Fail result carrying the message
                // without using either transaction.
                string strCheck = callLinkDeleteCheck(pData, null);
                if (!string.IsNullOrEmpty(strCheck))
                {
                    return SuccessFailResult<int>.createFailResult(strCheck);
                }
                if (pTran == null)
                {
                    beginTran();
                }
                else
                {
                    mTran = pTran;
                }
                callLinkDelete(pData, this.mTran);
                // As in the insert and update paths, the result is checked, and a Fail rolls back
                // the owned transaction.
                var sfr = deleteAndSubmit(pData);
                if (sfr.mResult == EMSuccessFail.Successed)
                {
                    if (pTran == null)
                    {
                        commitTran();
                        // The Deleted event fires only when this method owns and commits the
                        // transaction. With a caller's transaction no event is raised, unlike the
                        // insert and update paths.
                        if (eAutoDataChanged != null)
                        {
                            eAutoDataChanged(this,new DADataAutoChangedEventArgs(DataRowState.Deleted));
                        }
                    }
                }
                else
                {
                    if (pTran == null)
                    {
                        rollbackTran();
                    }
                }
                // Both Successed and Fail results are returned; only exceptions are rethrown.
                return sfr;
            }
            catch (Exception e1)
            {
                if (pTran == null)
                {
                    rollbackTran();
                }
                throw e1;
            }
        }
        #endregion
        #region 附加工具
        /// <summary>
        /// 判断表是否存在
        /// </summary>
        /// <returns></returns>
        public bool tableExist()
        {
             return tableExist(this.mTableName);
        }
        /// <summary>
        /// 将表是否存在
        /// </summary>
        /// <param name="pTableName"></param>
        /// <returns></returns>
        public bool tableExist(string pTableName)
        {
            // A separate agent is built from this armor's connection string and disposed here, so
            // the armor's own conditions and object name stay unchanged.
            using (var lAgent = DBAgentFactory.getDBAgent(m_currentDBType))
            {
                lAgent.connectionString = this.mConnectionString;
                // Doubling single quotes keeps the name inside the N'...' literal, and a null name
                // becomes an empty one. Example: ab'c becomes ab''c.
                string safeTableName = (pTableName ?? string.Empty).Replace("'", "''");
                // The two conditions ask sysobjects for a row whose id is the object id of the
                // name and which OBJECTPROPERTY reports as a table. These are SQL Server catalog
                // functions.
                lAgent.addDBCondition2("id", CompareType.Equal, string.Format("object_id(N'{0}')", safeTableName), "");
                lAgent.addDBCondition2("1", CompareType.Equal, "OBJECTPROPERTY(id,N'IsTable')", "");
                lAgent.objectName = "sysobjects";
                // Any count above zero means the table exists. A view with that name does not
                // count, because of the IsTable condition.
                if (lAgent.getCount() > 0)
                {
                    return true;
                }
                return false;
            }
        }
        #endregion

    }
}
