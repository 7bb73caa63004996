/*
 * Declares the hooks a linked object implements to act on insert, update, delete and select, each
 * given the sender, the link data and the current transaction; linkDeleteCheck returns a string
 * instead of void.
 */
using System.Data;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// DbArmor关联接口
    /// </summary>
    public interface IDBLink : System.IDisposable
    {
        void linkInsert(object pLinkSender, object pLinkData, IDbTransaction pTrans);

        void linkUpdate(object pLinkSender, object pLinkData, IDbTransaction pTrans);

        void linkDelete(object pLinkSender, object pLinkData, IDbTransaction pTrans);

        string linkDeleteCheck(object pLinkSender, object pLinkData, IDbTransaction pTrans);

        void linkSelect(object pLinkSender, object pLinkData, IDbTransaction pTrans);
    }
}
