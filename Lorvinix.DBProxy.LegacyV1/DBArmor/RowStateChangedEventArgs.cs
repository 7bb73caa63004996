using System;
using System.Data;

namespace Lorvinix.DBProxy.DBArmor
{
#if CopyOutOfBuild // a copy of Lorvinix.DBProxy.RowStateChangedEventArgs, which is built
    /// <summary>
    /// Carries a row's state before and after a change, so handlers can compare them.
    /// </summary>
    public class RowStateChangedEventArgs : EventArgs
    {
        public DataRowState mOldRowState;
        public DataRowState mNewRowState;

        public RowStateChangedEventArgs(DataRowState pOldRowState, DataRowState pNewRowState)
        {
            mOldRowState = pOldRowState;
            mNewRowState = pNewRowState;
        }
    }
#endif

    public class DADataChangedEventArgs : EventArgs
    {
        /// <summary>
        /// Starts as Unchanged, but the constructor always overwrites it with the caller's state.
        /// </summary>
        public DataRowState mChangedState = DataRowState.Unchanged;

        public DADataChangedEventArgs(DataRowState pChangedState)
        {
            mChangedState = pChangedState;
        }
    }
}
