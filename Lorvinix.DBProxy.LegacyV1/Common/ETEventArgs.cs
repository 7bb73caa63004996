/*
 * Event arguments that carry one entity, limited to EntityBase subclasses, in the public field
 * mEntity.
 */
using System;
using Lorvinix.DBProxy.DBArmor;

namespace Lorvinix.DBProxy.Common
{
    public class ETEventArgs<T> : EventArgs where T : EntityBase
    {
        public T mEntity;
        public ETEventArgs(T pEntity)
        {
            this.mEntity = pEntity;
        }

    }
}
