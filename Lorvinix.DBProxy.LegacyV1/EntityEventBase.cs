/*
 * Gives entity classes ready-made notification events for value changes, begin and end of editing,
 * and DataRow state changes, with raise methods that fire them with the entity itself as sender.
 * Each raise uses a null-conditional invoke, so raising with no subscribers does nothing. The
 * value-changed raise has three overloads: no detail, a value name, or full event arguments.
 * Because the class opts in to JSON serialization and no member is marked, Json.NET writes none of
 * these events.
 */
using System;
using System.Data;
using System.Runtime.Serialization;
using Newtonsoft.Json;
namespace Lorvinix.DBProxy
{
    /// <summary>
    /// 为实体提供事件处理方法的基类,以使在派生类定义事件更加快捷。
    /// </summary>
    [Serializable]
    [DataContract]
    [JsonObject(MemberSerialization.OptIn)]
    public class EntityEventBase
    {
        /// <summary>
        /// 当值内容改变时触发
        /// </summary>
        public event EventHandler<ValueChangedEventArgs> eValueChanged;

        /// <summary>
        /// 当订单表可以编辑时触发
        /// </summary>
        public event EventHandler eBeginEdit;

        /// <summary>
        /// 当订单表结束编辑时触发
        /// </summary>
        public event EventHandler eEndEdit;
        public event EventHandler<RowStateChangedEventArgs> eRowStateChanged;

        protected void  raiseRowStateChangedEvent(DataRowState pOldRowState, DataRowState pNewRowState) {
            eRowStateChanged?.Invoke(this, new RowStateChangedEventArgs(pOldRowState,pNewRowState)); 
        }

        /// <summary>
        /// The sender argument is ignored; handlers always receive this entity as sender.
        /// </summary>
        protected void raiseBeginEditEvent(object sender,EventArgs e) {
            eBeginEdit?.Invoke(this, e);
        }

        protected void raiseEndEditEvent(object sender, EventArgs e) {
            eEndEdit?.Invoke(this, e);
        }
        public void raiseValueChangedEvent()//仅更新内存对象的值，数据存储层并未更新
        {
            // Passes the one shared static instance, so a handler that writes its public fields
            // changes it for every later parameterless raise.
            eValueChanged?.Invoke(this, ValueChangedEventArgs.emtpy);
        }

        public void raiseValueChangedEvent(string valueName)//仅更新内存对象的值，数据存储层并未更新
        {
            eValueChanged?.Invoke(this, new ValueChangedEventArgs(valueName));
        }

        public void raiseValueChangedEvent(ValueChangedEventArgs args)//仅更新内存对象的值，数据存储层并未更新
        {
            eValueChanged?.Invoke(this, args);
        }
        
    }
    
    public class ValueChangedEventArgs : EventArgs {
        /// <summary>
        /// Shared instance with null name and values; its fields stay public and writable.
        /// </summary>
        public static ValueChangedEventArgs emtpy = new ValueChangedEventArgs();
        public object mValueOld;
        public object mValueNew;
        
        public string mValueName;

        /// <summary>
        /// Argument order is new then old, the same as the constructor.
        /// </summary>
        public static ValueChangedEventArgs create(string valueName, object newValue, object oldValue) {
            return new ValueChangedEventArgs(valueName,newValue,oldValue);
        }

        public static ValueChangedEventArgs create(object newValue, object oldValue)
        {
            // Uses an empty name rather than the null name of the shared empty instance.
            return new ValueChangedEventArgs(String.Empty, newValue, oldValue);
        }

        
        public ValueChangedEventArgs() { }

        public ValueChangedEventArgs(string valueName) { 
            mValueName=valueName;
        }
        public ValueChangedEventArgs(string valueName ,object newValue):this(valueName) {
            this.mValueNew = newValue;
        }

        /// <summary>
        /// Constructors chain, each setting one field and passing the rest to the shorter one.
        /// </summary>
        public ValueChangedEventArgs(string valueName, object newValue,object oldValue):this(valueName,newValue) {
            this.mValueOld = oldValue;
        }
    
    }
}
