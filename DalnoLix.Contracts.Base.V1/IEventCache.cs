using Lorvinix.Contracts.Share;
using System;
using System.Collections.Generic;

namespace DalnoLix.Contracts.Base.V1
{
    /// <summary>
    /// 时间缓存处理。注：时间缓存和BusinessObject不能相互调用，所以创建该类型用于被调用者处理相关的BusinessObject的事件信息
    /// 典型应用场景为视图界面系统显示报警。
    /// </summary>
    public interface IEventCache
    {
        /// <summary>
        /// 事间的列表(业务用)
        /// </summary>
        List<Guid> mEventGIDList { get; set; }
        /// <summary>
        /// 发出当前时间标记
        /// </summary>
        /// <param name="pEventGID"></param>
        /// <returns></returns>
        ISuccessFailResult cacheEvent(Guid pEventGID);
        /// <summary>
        /// 移除时间结果
        /// </summary>
        /// <param name="pEventGID"></param>
        /// <returns></returns>
        ISuccessFailResult removeEvent(Guid pEventGID);
        /// <summary>
        /// 提交全部缓存的事间
        /// </summary>
        /// <returns></returns>
        ISuccessFailResult raiseAllCacheEvent();
    }
}
