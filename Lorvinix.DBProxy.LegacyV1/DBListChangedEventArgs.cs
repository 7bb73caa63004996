/*
 * Carries a sequence of changed entities to event handlers, storing the given reference as passed.
 */
using System;
using System.Collections.Generic;

namespace Lorvinix.DBProxy
{
    public class DBListChangedEventArgs<T> : EventArgs where T : class, new()
    {
        IEnumerable<T> mChangedList;

        public IEnumerable<T> ChangedList => mChangedList;

        public DBListChangedEventArgs(IEnumerable<T> pList)
        {
            mChangedList = pList;
        }
    }
}
