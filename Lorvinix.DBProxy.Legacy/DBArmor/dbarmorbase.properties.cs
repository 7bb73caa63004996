/*
 * Holds the state an armor keeps between calls: paging and read-size settings, two lazily created
 * condition entities, and a default entity that can be filled, staged into a list and submitted.
 * submit() prefers the staged list and otherwise sends the single default entity, clearing what it
 * sent. The file also raises the shared change events. Its protected constructor runs a check that
 * every public constructor passes through first.
 */
using System;
using System.Data;
using Lorvinix.ShareModuleV103;

namespace Lorvinix.DBProxy.DBArmor
{
    public partial class DbArmorBase<T> : IDisposable, IDBLink where T : EntityBase, new()
    {
        internal void raiseAutoDataChangedEvent(DataRowState pChangedState,EntityBase pChangedEntity){
            //事务状态下不触发事件
            if (mDBAgent.dbTran != null)
            {
                return;
            }
            if (eAutoDataChanged != null)
            {
                eAutoDataChanged(this, new DADataAutoChangedEventArgs(pChangedState, pChangedEntity));
            }
        }
        /// <summary>
        /// 提供给业务类触发手动提交事件，以便在缓存对像中处理meArmor相关数据时可以自动触发changedate类事件，meArmor中进行了触发
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="pChangedState"></param>
        public static void raiseManualDataChangedEvent(object sender,DataRowState pChangedState)
        {
            // Static, so it can be called without an armor instance. sender is passed through
            // unchanged to the handlers registered for this closed T.
            if (eManualDataChanged != null)
            {
                eManualDataChanged(sender,new DADataManualChangedEventArgs(pChangedState));
            }
        }
        /// <summary>
        /// 获取每页大小
        /// </summary>
        public int mPageSize
        {
            get
            {
                // Returns 0 once the agent is gone, for example after Dispose, and a set is then
                // ignored.
                return mDBAgent != null ? mDBAgent.pageSize : 0;
            }
            set
            {
                if (mDBAgent != null)
                {
                    mDBAgent.pageSize = value;
                }
            }
        }
        /// <summary>
        /// 获取或设置每次要读取的最大记录数
        /// </summary>
        int _IntervalReadMost;
        public int mIntervalReadMost
        {
            get
            {
                return _IntervalReadMost;
            }
            set
            {
                _IntervalReadMost = value;
            }
        }
        /// <summary>
        /// 条件数据内容
        /// </summary>
        T _Condition1,_Condition2;
        /// <summary>
        /// 条件数据内容
        /// </summary>
        public T mCondition
        {
            get
            {
                // Created on first read by getEmptyData and kept until Dispose. There is no
                // setter, so callers fill this same object, and clearCondition does not replace
                // it.
                if (_Condition1 == null)
                {
                    _Condition1 = getEmptyData();
                }
                return _Condition1;
            }
        }
        /// <summary>
        /// 条件数据内容-附属比较方
        /// </summary>
        public T mConditionFellow
        {
            get
            {
                if (_Condition2 == null)
                {
                    // A second, independent entity, created the same lazy way.
                    _Condition2 = getEmptyData();
                }
                return _Condition2;
            }
        }
        /// <summary>
        /// 默认数据对像
        /// 赋新值时，不会造成新的对像产生，主要是简化客户端的创建步骤
        /// </summary>
        T _DefaultData;
        /// <summary>
        /// 默认数据列表
        /// </summary>
        protected DBList<T> mDefaultList;
        /// <summary>
        /// 默认数据对像
        /// 赋新值时，不会造成新的对像产生，主要是简化客户端的创建步骤
        /// </summary>
        public T mDefaultData
        {
            get
            {
                //按需创建
                if (_DefaultData == null)
                {
                    _DefaultData = getEmptyData();
                }
                return _DefaultData;
            }
            set
            {
                // Assigning replaces the reference; assigning null makes the next read create a
                // fresh empty entity.
                _DefaultData = value;
            }
        }
        /// <summary>
        /// 创建默认数据对像
        /// </summary>
        public void createDefaultData(DataRowState pState, object pCreaterType = null)
        {
            // Always replaces any existing default entity with a new one, and then sets its row
            // state explicitly.
            _DefaultData = getEmptyData(pCreaterType);
            _DefaultData.mRowState = pState;
        }
        /// <summary>
        /// 自动创建默认对像,且自动设置其为修改状态
        /// </summary>
        public void createDefaultData(object pCreaterType = null)
        {
            _DefaultData = getEmptyData(pCreaterType);
            _DefaultData.autoSetChanged();
        }
        /// <summary>
        /// 此默认数据对像添加到列表中
        /// </summary>
        public void addDefaultToList()
        {
            // The current object itself is added, so it must be replaced through createDefaultData
            // before the next entry. Adding twice without that puts the same object in the list
            // twice.
            if (_DefaultData != null)
            {
                if (mDefaultList == null)
                {
                    mDefaultList = new DBList<T>();
                }
                mDefaultList.Add(_DefaultData);
            }
        }
        /// <summary>
        /// 提交默认的默认数据
        /// </summary>
        /// <returns></returns>
        public SuccessFailResult<Int32> submit(string pSubsetName = "")
        {
            //如果默认列表存在，优先操作默认列表
            if (mDefaultList != null && mDefaultList.Count > 0)
            {
                // The list branch clears and nulls the list whatever the result and leaves
                // _DefaultData as it is. Example: create, add, create, add, then submit sends two
                // entities. The second is still the default entity, so another submit() sends it
                // again on its own.
                var result = submit(mDefaultList,pSubsetName);
                mDefaultList.Clear();
                mDefaultList = null;//提交后，释放默认列表
                return result;
            }
            //没有默认列表，则检测默认数据
            if (_DefaultData == null)
            {
                throw new DBArmorException("未创建默认数据，请使用createDefaultData来创建默认数据，正确赋值后，再提交数据");
            }
            var sfr = submit(_DefaultData,pSubsetName);
            // Cleared after sending, so a second call without a new default entity throws.
            _DefaultData = null;
            return sfr;
        }
        /// <summary>
        /// 清除所有的条件及条件数据
        /// </summary>
        public void clearCondition()
        {
            mDBAgent.clearCondition();
        }
        string _publicKey = "0024000004800000940000000602000000240000525341310004000001000100ddf92244c726a498374b033ab3eecd236708a4a7c8840a266f4b7442c703aa9802431feb24911f883fb374cdfefee9d831130558b07a9b7e12ffdb6cd2856b87e73330838979cb1eb2b0f83fb10f25d711f331dbedf92a9a5c614480fe918cfd39a7926a62555def8cb3bda39f2639d99a86bef8f4836a877449bff2626192af";
        /// <summary>
        /// 检查是不是使用了正式的程序集
        /// </summary>
        protected DbArmorBase()
        {
            // Every public constructor chains here first through this(), so a failed check throws
            // SecurityException before any agent or attribute work happens.
            if (!Common.MyStrongNamePermission.strongNamePermission())
            {
                throw new System.Security.SecurityException("强名称验证无效");
            }
        }
    }
}
