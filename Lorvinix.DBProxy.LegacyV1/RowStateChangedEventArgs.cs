/*
 * Holds the DataRowState before and after a change for row-state-changed handlers; both fields are
 * public and writable after construction.
 */
using System;
using System.Data;

namespace Lorvinix.DBProxy
{
    /// <summary>
    /// 当DataRow状态修改时，由对象上报
    /// </summary>
    public class RowStateChangedEventArgs : EventArgs {
        public DataRowState mOldRowState;
        public DataRowState mNewRowState;

        public RowStateChangedEventArgs(DataRowState pOldRowState,DataRowState pNewRowState)
        {
            mOldRowState = pOldRowState;
            mNewRowState = pNewRowState;
        }
    }
}
