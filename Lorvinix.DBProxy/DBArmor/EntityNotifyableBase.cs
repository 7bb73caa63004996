/*
 * Extends EntityBase with INotifyPropertyChanging and INotifyPropertyChanged, with helpers that
 * raise these events only when handlers are attached. sendPropertyChanging passes one shared
 * static args object whose property name is empty, which by the interface convention means any
 * property may change. sendPropertyChanged passes the given name.
 */
using System;
using System.ComponentModel;
using System.Runtime.Serialization;
using System.Xml.Serialization;
using Newtonsoft.Json;

namespace Lorvinix.DBProxy.DBArmor
{
    [Serializable()]
    [JsonObject(MemberSerialization.OptIn)]
    [DataContract()] //DataContract需要replace掉Entitybase中系统提供的序列化方式
    public class EntityNotifyableBase : EntityBase, INotifyPropertyChanging, INotifyPropertyChanged
    {
        static PropertyChangingEventArgs emptyChangingEventArgs = new PropertyChangingEventArgs(String.Empty);

        public event PropertyChangingEventHandler PropertyChanging;
        public event PropertyChangedEventHandler PropertyChanged;

        protected virtual void sendPropertyChanging()
        {
            if (this.PropertyChanging != null)
                PropertyChanging(this, emptyChangingEventArgs);
        }
        public virtual void sendPropertyChanged(String propertyName)
        {
            if (this.PropertyChanged != null)
            {
                PropertyChanged(this, new PropertyChangedEventArgs(propertyName));
            }
        }
    }
}
