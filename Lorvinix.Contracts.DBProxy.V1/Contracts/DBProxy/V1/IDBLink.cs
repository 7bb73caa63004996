using System;
using System.Data;

namespace Lorvinix.Contracts.DBProxy.V1
{
    /// <summary>
    /// 数据库操作联动
    /// </summary>
    public interface IDBLink : IDisposable
    {

        /// <summary>
        /// 数据库插入操作主动触发后续联动
        /// </summary>
        void linkInsert(object pLinkSender, object pLinkData,IDbTransaction pTrans);

        /// <summary>
        /// 数据库更新操作主动触发后续联动
        /// </summary>
        void linkUpdate(object pLinkSender, object pLinkData, IDbTransaction pTrans);

        /// <summary>
        /// 数据库删除操作主动触发后续联动
        /// </summary>
        void linkDelete(object pLinkSender, object pLinkData, IDbTransaction pTrans);

        /// <summary>
        /// 判断是否符合删除的条件的函数;方法继承类应在类属性上面增加判断方法
        /// </summary>
        string linkDeleteCheck(object pLinkSender, object pLinkData,IDbTransaction pTrans);

        /// <summary>
        /// 数据库查询操作主动触发后续链接查询
        /// </summary>
        void linkSelect(object pLinkSender, object pLinkData, IDbTransaction pTrans);
    }
}
