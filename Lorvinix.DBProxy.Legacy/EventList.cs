/*
 * Keeps a List<T> of entities whose changes surface as one list-level eChanged event. Each item
 * added through these methods gets handlers on its row-state, end-edit and value-changed events.
 * An end-edit or value change re-raises eChanged with a null list, and a row state of Deleted
 * unbinds and removes the item. Removal methods unbind before removing, so a dropped item no
 * longer reaches the list. Add, Remove and Clear hide rather than override List<T>, so calls
 * through a List<T> or interface reference skip binding and eChanged.
 */
namespace Lorvinix.DBProxy
{
    using Newtonsoft.Json;
    using System;
    using System.Collections.Generic;
    using System.Data;
    using System.Linq;

    [Serializable, JsonObject(MemberSerialization.OptIn)]
    public class EventList<T> : List<T>, IDisposable where T: EntityEventBase, new()
    {
        public event EventHandler<DBListChangedEventArgs<T>> eChanged;
        
        private bool _disposed;

        /// <summary>
        /// This constructor starts empty, so there is nothing to bind; the collection constructor
        /// binds every copied item.
        /// </summary>
        public EventList()
        {
        }

        public EventList(IEnumerable<T> collection)
            : base(collection)
        {
            this.bindListEvent();
        }

        private void bindListEvent()
        {
            foreach (T p in this)
            {
                bindEvent(p);
            }
        }

        protected virtual void bindEvent(T p)
        {
            p.eRowStateChanged += new EventHandler<RowStateChangedEventArgs>(this.rowStateChanged);
            p.eEndEdit += new EventHandler(this.pItem_eEndEdit);
            p.eValueChanged += new EventHandler<ValueChangedEventArgs>(this.pItem_eValueChanged);
        }

        protected virtual void breakEvent(T p)
        {
            p.eRowStateChanged -= new EventHandler<RowStateChangedEventArgs>(this.rowStateChanged);
            p.eEndEdit -= new EventHandler(this.pItem_eEndEdit);
            p.eValueChanged -= new EventHandler<ValueChangedEventArgs>(this.pItem_eValueChanged);
        }

        public void addNotEvent(T pItem)
        {
            if (pItem == null)
            {
                return;
            }
            base.Add(pItem);
            bindEvent(pItem);
        }

        /// <summary>
        /// A null item is skipped by addNotEvent, but eChanged still fires, and it carries the
        /// whole list rather than the one item.
        /// </summary>
        public new void Add(T pItem)
        {
            addNotEvent(pItem);

            raiseChangedEvent(this);
        }

        public new void AddRange(IEnumerable<T> pList)
        {
            // The source is copied to a list once here, so the same items are stored and bound
            // below.
            if (pList == null || (pList = pList.ToList()).Count<T>() <= 0)
            {
                return;
            }
            // Handlers are bound after the items are stored; eChanged then carries only the added
            // items.
            base.AddRange(pList);
            IEnumerator<T> enumerator = pList.GetEnumerator();
            while (enumerator.MoveNext())
            {
                bindEvent(enumerator.Current);
            }

            raiseChangedEvent(pList);
        }

        protected void pItem_eEndEdit(object sender, EventArgs e)
        {
            if (sender is T)
            {
                raiseChangedEvent(null);
            }
        }

        protected void pItem_eValueChanged(object sender, ValueChangedEventArgs e)
        {
            if (sender is T)
            {
                raiseChangedEvent(null);
            }
        }

        protected void rowStateChanged(object sender, RowStateChangedEventArgs e)
        {
            // Only a switch to Deleted removes the item; Remove then calls breakEvent again, which
            // does nothing for handlers already gone, and raises eChanged with null.
            if (((sender is T) && (e.mNewRowState == DataRowState.Deleted)) && (sender as T != null))
            {
                breakEvent(sender as T);
                Remove(sender as T);
            }
        }

        private void raiseChangedEvent(IEnumerable<T> pList)
        {
            if (this.eChanged != null)
            {
                this.eChanged(this, new DBListChangedEventArgs<T>(pList));
            }
        }

        public new void RemoveAt(int pIndex)
        {
            // An out-of-range index returns quietly with no event, where List<T>.RemoveAt would
            // throw.
            if ((pIndex < 0) || (pIndex >= this.Count))
            {
                return;
            }
            T t = base[pIndex];
            if (t != null)
            {
                breakEvent(t);
            }
            base.RemoveAt(pIndex);

            raiseChangedEvent(null);
        }

        public new void Remove(T pItem)
        {
            if (pItem != null)
            {
                if (pItem != null)
                {
                    breakEvent(pItem);
                }
                // base.Remove drops only the first matching entry, yet eChanged fires even if the
                // item was not in the list.
                base.Remove(pItem);

                raiseChangedEvent(null);
            }
        }

        public new void RemoveAll(Predicate<T> pMatch)
        {
            // The predicate runs twice per item, once in FindAll to unbind and once in
            // base.RemoveAll, so it must give the same answer both times.
            foreach (T t in base.FindAll(pMatch))
            {
                breakEvent(t);
            }
            base.RemoveAll(pMatch);
            raiseChangedEvent(null);
        }

        public new void RemoveAll()
        {
            foreach (T t in this)
            {
                breakEvent(t);
            }

            // eChanged fires even when the list was already empty.
            base.Clear();

            raiseChangedEvent(null);
        }

        public new void Clear()
        {
            RemoveAll();
        }

        /// <summary>
        /// The finalizer passes false, which only marks the list disposed; items are not touched
        /// from the finalizer.
        /// </summary>
        ~EventList()
        {
            this.Dispose(false);
        }
        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this);
        }

        protected virtual void Dispose(bool pDisposing)
        {
            if (this._disposed)
            {
                return;
            }
            try
            {
                // This branch unbinds and empties the list without raising eChanged; the _disposed
                // flag makes later calls do nothing.
                if (pDisposing)
                {
                    foreach (T local in this)
                    {
                        this.breakEvent(local);
                    }
                    base.Clear();
                }
            }
            finally
            {
                this._disposed = true;
            }
        }
    }

    public class DBListChangedEventArgs<T> : EventArgs where T: class, new()
    {
        /// <summary>
        /// The items the change concerns, read through ChangedList; null when the list does not
        /// name them.
        /// </summary>
        private IEnumerable<T> mChangedList;

        public IEnumerable<T> ChangedList
        {
            get { return this.mChangedList; }
        }

        public DBListChangedEventArgs(IEnumerable<T> pList)
        {
            this.mChangedList = pList;
        }
    }

    public class RowStateChangedEventArgs : EventArgs
    {
        /// <summary>
        /// Old and new states as passed to raiseRowStateChangedEvent; EventList acts only on the
        /// new one.
        /// </summary>
        public DataRowState mOldRowState;
        public DataRowState mNewRowState;

        public RowStateChangedEventArgs(DataRowState pOldRowState, DataRowState pNewRowState)
        {
            this.mOldRowState = pOldRowState;
            this.mNewRowState = pNewRowState;
        }
    }

}
