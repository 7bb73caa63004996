/*
 * A contract for handlers that act on linked data when a sender inserts, updates, deletes, checks
 * a deletion or selects, each inside the caller's IDbTransaction.
 */
using System;
using System.Data;


namespace Lorvinix.DBProxy.DBArmor
{
    
    public interface IDBLink:IDisposable
    {
        void linkInsert(object pLinkSender,object pLinkData, IDbTransaction pTrans);
        void linkUpdate(object pLinkSender,object pLinkData, IDbTransaction pTrans);
        void linkDelete(object pLinkSender,object pLinkData, IDbTransaction pTrans);
        String linkDeleteCheck(Object pLinkSender, object pLinkData, IDbTransaction pTrans);
        void linkSelect(Object pLinkSender, object pLinkData, IDbTransaction pTrans);
    }
}
