/*
 * Wraps one EntityBase-derived entity in EventArgs so event handlers receive it typed.
 */
using Lorvinix.DBProxy.DBArmor;
using System;

namespace Lorvinix.DBProxy.Common
{
    public class ETEventArgs<T> : EventArgs
        where T : EntityBase
    {
        public T mEntity;

        public ETEventArgs(T pEntity)
        {
            mEntity = pEntity;
        }
    }
}
