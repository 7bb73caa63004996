/*
 * Event argument types for entity data changes. The manual variant carries only a DataRowState,
 * which starts at Unchanged until the constructor overwrites it. The automatic variant adds the
 * entity that changed.
 */
using System;
using System.Data;

namespace Lorvinix.DBProxy.DBArmor
{
    public class DADataManualChangedEventArgs : EventArgs
    {
        public DataRowState mChangedState = System.Data.DataRowState.Unchanged;
        public DADataManualChangedEventArgs(DataRowState pChangedState)
        {
            mChangedState = pChangedState;
        }
    }
    public class DADataAutoChangedEventArgs : DADataManualChangedEventArgs
    {
        /// <summary>
        /// Stays null when the state-only constructor is used.
        /// </summary>
        public EntityBase mChangedEntity;
        public DADataAutoChangedEventArgs(DataRowState pChangedState)
            : base(pChangedState)
        {
        }
        public DADataAutoChangedEventArgs(DataRowState pChangedState, EntityBase pChangedEntity)
            : base(pChangedState)
        {
            mChangedEntity = pChangedEntity;
        }
    }
}
