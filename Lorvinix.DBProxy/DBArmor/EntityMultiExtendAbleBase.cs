/*
 * Keeps one extension object per entity as a JSON string, with a lazily built object cache on top
 * of it. Reads go through getInnerExtendObject, which reuses the cached object when it is of the
 * requested type and otherwise rebuilds it from the string. Writes replace the cache and then call
 * an update method, which serializes the cache back into the string, records a type name and
 * raises a change notice. The submit and reset methods add the row-state step on top of that.
 */
using System;
using System.ComponentModel;
using Newtonsoft.Json;
using System.Runtime.Serialization;

namespace Lorvinix.DBProxy.DBArmor
{
    [Serializable]
    [JsonObject(MemberSerialization.OptIn)]
    [DataContract()]
    public class EntityMultiExtendAbleBase : EntityOuterExtendAbleBase
    {
        /// <summary>
        /// Serialized form of the inner extension object; null or empty means no data, and reading
        /// then yields a new T.
        /// </summary>
        protected string _InnerExtendString = null;
        /// <summary>
        /// Cache of the deserialized object, built from _InnerExtendString on demand; it can differ
        /// from the string until an update method runs.
        /// </summary>
        protected object _innerExtend;

        [DisplayName("内部扩展对像类型标识")]
        [Category("扩展数据")]
        [Browsable(false)]
        public virtual string mInnerExtendObjectType
        {
            get;
            set;
        }

        [DisplayName("内部扩展字段")]
        [Category("扩展数据")]
        [Browsable(false)]
        public virtual String mInnerExtendString
        {
            get
            {
                return _InnerExtendString;
            }
            set
            {
                // Only a different string drops the cache, so assigning the same text keeps any
                // unsaved changes in the cached object.
                if (_InnerExtendString != value)
                {
                    _innerExtend = null;
                }
                _InnerExtendString = value;
            }
        }

        public void resetInnerExtendObject<T>() where T : class, new()
        {
            // Reading and then writing back rewrites the string in the serialized form of the
            // current object.
            getInnerExtendObject<T>();
            updateInnerExtendObject<T>();
            autoChangeRowState();
        }
        public T getInnerExtendObject<T>() where T : class, new()
        {
            T p = default(T);
            if (_innerExtend == null)
            {
                p = getInnerExtendObjectSecond<T>();
            }
            else
            {
                // A cached object of another type gives null here, so it is replaced by one read
                // from the string and its unsaved changes are lost.
                p = _innerExtend as T;
                if (p == null)
                {
                    p = getInnerExtendObjectSecond<T>();
                }
            }
            _innerExtend = p;
            return p;
        }
        private T getInnerExtendObjectSecond<T>() where T : class, new()
        {
            T p = default(T);
            if (String.IsNullOrEmpty(_InnerExtendString))
            {
                p = new T();
            }
            else
            {
                p = deserializeJSON<T>(_InnerExtendString);
            }
            return p;
        }
        public void newInnerExtendObject<T>() where T : class, new()
        {
            _innerExtend = new T();
            // The new object is serialized at once, so afterwards the string holds a default T.
            updateInnerExtendObject<T>();
        }
        public void setInnerExtendObject<T>(T pObject) where T : class, new()
        {
            _innerExtend = pObject;
            updateInnerExtendObject<T>();
        }
        public void setInnerExtendObject(object pObject)
        {
            _innerExtend = pObject;
            updateInnerExtendObject();
        }

        public void submitExtendAndEndEdit<T>() where T : class, new()
        {
            updateInnerExtendObject<T>();
            endEdit(true);
        }

        public void submitExtend<T>() where T : class, new()
        {
            updateInnerExtendObject<T>();
            autoChangeRowState();
        }

        public void submitExtend()
        {
            updateInnerExtendObject();
            autoChangeRowState();
        }

        protected void updateInnerExtendObject<T>() where T : class, new()
        {
            if (_innerExtend == null)
            {
                _InnerExtendString = String.Empty;
            }
            else
            {
                _InnerExtendString = serializeJSON<T>(_innerExtend as T);
            }
            // Records the requested type rather than the object's runtime type; the non-generic
            // version records the runtime type, or an empty string when there is no object.
            mInnerExtendObjectType = typeof(T).FullName;
            sendPropertyChanged("InnerExtendString");
        }

        protected void updateInnerExtendObject()
        {
            if (_innerExtend == null)
            {
                _InnerExtendString = String.Empty;
            }
            else
            {
                _InnerExtendString = JsonConvert.SerializeObject(_innerExtend);
            }
            mInnerExtendObjectType = _innerExtend == null ? String.Empty : _innerExtend.GetType().FullName;
            sendPropertyChanged("InnerExtendString");
        }
    }
}
