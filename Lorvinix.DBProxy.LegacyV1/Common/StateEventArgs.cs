/*
 * Event arguments that carry one state value of any type in mState.
 */
using System;

namespace Lorvinix.DBProxy.Common
{
    public class StateEventArgs<T> : EventArgs
    {
        public T mState;
        public StateEventArgs(T pState)
        {
            this.mState = pState;
        }
    }
}
