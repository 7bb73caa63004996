/*
 * Adds a write-callback event that subclasses raise with a property name through
 * sendWriteCallBack, which does nothing while no handler is subscribed.
 */
using System.ComponentModel;

namespace Lorvinix.DBProxy.DBArmor
{
    public class EntityForCommBase : EntityNotifyableBase
    {
        public event PropertyChangedEventHandler eWriteCallBack = null;

        protected virtual void sendWriteCallBack(string propertyName)
        {
            if (eWriteCallBack != null)
            {
                eWriteCallBack(this, new PropertyChangedEventArgs(propertyName));
            }
        }
    }
}
