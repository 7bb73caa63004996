/*
 * Passes one state value of any type to event handlers.
 */
using System;

namespace Lorvinix.DBProxy.Common
{
    //事件模型
    public class StateEventArgs<T> : EventArgs
    {
        public T mState;

        public StateEventArgs(T pState)
        {
            mState = pState;
        }
    }
}
