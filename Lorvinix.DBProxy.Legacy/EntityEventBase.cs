/*
 * Base type for entities that announce their own changes: its raise methods fire row-state,
 * begin-edit, end-edit and value-changed events, skipping the call when nobody has subscribed.
 * EventList<T> subscribes to these events on items added through its own methods.
 * ValueChangedEventArgs carries an optional name plus new and old values.
 */
namespace Lorvinix.DBProxy
{
    using Newtonsoft.Json;
    using System;
    using System.Data;
    using System.Runtime.Serialization;

    /// <summary>
    /// With OptIn and DataContract, Json.NET and DataContractSerializer write only members marked
    /// for them; none here are marked, so the events are not written.
    /// </summary>
    [Serializable, JsonObject(MemberSerialization.OptIn), DataContract]
    public class EntityEventBase
    {
        public event EventHandler<RowStateChangedEventArgs> eRowStateChanged;
        public event EventHandler eBeginEdit;
        public event EventHandler eEndEdit;
        public event EventHandler<ValueChangedEventArgs> eValueChanged;

        protected void raiseRowStateChangedEvent(DataRowState pOldRowState, DataRowState pNewRowState)
        {
            if (this.eRowStateChanged != null)
            {
                this.eRowStateChanged(this, new RowStateChangedEventArgs(pOldRowState, pNewRowState));
            }
        }
        /// <summary>
        /// The sender argument is ignored; handlers always receive this entity as sender.
        /// </summary>
        protected void raiseBeginEditEvent(object sender, EventArgs e)
        {
            if (this.eBeginEdit != null)
            {
                this.eBeginEdit(this, e);
            }
        }
        protected void raiseEndEditEvent(object sender, EventArgs e)
        {
            if (this.eEndEdit != null)
            {
                this.eEndEdit(this, e);
            }
        }


        public void raiseValueChangedEvent()
        {
            if (this.eValueChanged != null)
            {
                // Every parameterless raise passes the one shared static instance, so a handler
                // that writes its public fields changes what later handlers see.
                this.eValueChanged(this, ValueChangedEventArgs.emtpy);
            }
        }
        public void raiseValueChangedEvent(string valueName)
        {
            if (this.eValueChanged != null)
            {
                this.eValueChanged(this, new ValueChangedEventArgs(valueName));
            }
        }
        public void raiseValueChangedEvent(ValueChangedEventArgs args)
        {
            if (this.eValueChanged != null)
            {
                this.eValueChanged(this, args);
            }
        }
    }

    public class ValueChangedEventArgs : EventArgs
    {
        public static ValueChangedEventArgs emtpy = new ValueChangedEventArgs();

        public object mValueOld;
        public object mValueNew;
        public string mValueName;

        public ValueChangedEventArgs()
        { }
        public ValueChangedEventArgs(string valueName)
        {
            this.mValueName = valueName;
        }
        public ValueChangedEventArgs(string valueName, object newValue)
            : this(valueName)
        {
            this.mValueNew = newValue;
        }
        /// <summary>
        /// It chains through the shorter constructors, so name, new value and old value are all
        /// set.
        /// </summary>
        public ValueChangedEventArgs(string valueName, object newValue, object oldValue)
            : this(valueName, newValue)
        {
            this.mValueOld = oldValue;
        }
    }
}
