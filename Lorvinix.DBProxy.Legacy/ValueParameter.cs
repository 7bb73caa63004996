/*
 * A named value with metadata for SQL parameters and field checks: type, size, precision, scale,
 * direction, a required flag and display text. Name reads the base name and puts it in parentheses
 * when an alias longer than one character is set; most other members are plain accessors. Dispose
 * releases the value and argument references once, then passes on to the base dispose.
 */
namespace Lorvinix.DBProxy
{
    using Lorvinix.DBProxy.DBArmor;
    using System;
    using System.Data;

    public class ValueParameter : ParameterBase, IDisposable
    {
        private object myArgument;
        private ParameterType myType = ParameterType.normal;
        private int myResourceID;
        private object myValue;
        private bool disposed;
        public int Length = 20;
        public string Message = "";
        public bool Need;
        public ParameterDirection Direction = ParameterDirection.Input;
        public SqlDbType DataType;
        public string prefix = "";
        public byte Precision;
        public byte Scale;

        public ValueParameter(DBAgent pDBAgent) : base(pDBAgent)
        {
        }

        public void Dispose()
        {
            this.Dispose(true);
            GC.SuppressFinalize(this);
        }

        ~ValueParameter()
        {
            this.Dispose(false);
        }

        /// <summary>
        /// The disposed flag turns repeated calls into no-ops; Dispose() also suppresses the
        /// finalizer, which otherwise passes false.
        /// </summary>
        protected virtual void Dispose(bool disposing)
        {
            if (!this.disposed)
            {
                this.myValue = null;
                this.myArgument = null;
                this.disposed = true;
                base.Dispose(disposing);
            }
        }

        public object Argument
        {
            get
            {
                return this.myArgument;
            }
            set
            {
                this.myArgument = value;
            }
        }

        /// <summary>
        /// Another view of Message, so setting one changes the other.
        /// </summary>
        public string FieldTitle
        {
            get
            {
                return this.Message;
            }
            set
            {
                this.Message = value;
            }
        }

        public DBFieldAttribute mFieldInfo { get; set; }

        public Boolean mNotFilter { get; set; }

        public object mValue
        {
            get
            {
                return this.myValue;
            }
            set
            {
                this.myValue = value;
            }
        }

        public Type mValueType { get; set; }

        public string Name
        {
            get
            {
                // A trimmed alias longer than one character wraps the name: with alias "p" the
                // name price reads back as price, with alias "pr" as "(price)". The setter stores
                // the raw value, so reading back can differ from what was set.
                if (this.@alias.Trim().Length > 1)
                {
                    return ("(" + this.myName + ")");
                }
                return this.myName;
            }
            set
            {
                this.myName = value;
            }
        }

        /// <summary>
        /// Yields one of two fixed display strings, depending on Need.
        /// </summary>
        public string NeedTitle
        {
            get
            {
                if (!this.Need)
                {
                    return "否";
                }
                return "是";
            }
        }

        public int ResourceID
        {
            get
            {
                return this.myResourceID;
            }
            set
            {
                this.myResourceID = value;
            }
        }

        public ParameterType Type
        {
            get
            {
                return this.myType;
            }
            set
            {
                this.myType = value;
            }
        }
    }
}
