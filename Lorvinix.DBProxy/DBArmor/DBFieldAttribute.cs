/*
 * Defines the column mapping that an entity property carries: the column name, length, numeric
 * range and decimal places, nullability, and default-value handling. It also holds flags for
 * identity, function expressions, readonly and insert-only use, character filtering and logging.
 * The only logic is in two setters: a non-null mDefaultValue turns mAutoDefaultValue off, and
 * mAllowNull reads a nullable backing field that counts as false until it is set. Each constructor
 * fills one subset of the members and leaves the rest at their defaults.
 */
using System;
using System.Collections.Generic;

namespace Lorvinix.DBProxy.DBArmor
{
    [AttributeUsage(AttributeTargets.Property, Inherited = true, AllowMultiple = false)]
    public class DBFieldAttribute : System.Attribute
    {
        public string mDBFiledName { get; set; }

        public bool mAutoIdentity { get; set; }

        public bool mIsDBFunction { get; set; }

        public bool mNotCheckOriginalValue { get; set; }               //用于在update中不記錄原始值

        public string mDBFunctionExpression { get; set; }
        /// <summary>
        /// Fixed at 100 for every instance. Because it is readonly, it can't be given as a named
        /// argument where the attribute is applied.
        /// </summary>
        public readonly int mDefaultLength = 100;
        /// <summary>
        /// mDefaultValue和mAutoDefaultValue为互斥
        ///如果不为null，则覆盖mAutoDeaultValue,将自动置为false
        /// </summary>
        public string mDefaultValue
        {
            get { return _defaultValue; }
            set
            {
                // Only a non-null value switches mAutoDefaultValue off. Assigning null later does
                // not switch it back on.
                _defaultValue = value;
                if (_defaultValue != null)
                {
                    mAutoDefaultValue = false;
                }
            }
        }

        private string _defaultValue;
        /// <summary>
        /// Starts as true, so the automatic default applies unless it is turned off or an explicit
        /// mDefaultValue is given.
        /// </summary>
        private bool _AutoCreateDefaultValue = true;
        /// <summary>
        /// is a auto create defaultvalue function
        /// while Entity value changed to Value.none,use the defaultvalue(should use the field type default value)
        /// </summary>
        public bool mAutoDefaultValue
        {
            get { return _AutoCreateDefaultValue; }
            set { _AutoCreateDefaultValue = value; }
        }

        /// <summary>
        /// Null means the flag was never set. The mAllowNull getter maps that to false, while this
        /// field still tells "unset" apart from an explicit false.
        /// </summary>
        public bool? _AllowNull;
        public bool mAllowNull
        {
            get
            {
                return _AllowNull.GetValueOrDefault(false);
            }
            set
            {
                _AllowNull = value;
            }
        }
        public bool mIsNeed { get; set; }
        public string mInfo { get; set; }

        public bool mReadonly
        {
            get { return _Readonly; }
            set { _Readonly = value; }
        }
        private bool _Readonly = false;
        ///<summary>
        ///support update or delete operation with the column condition  
        ///which could set the entity property readonly
        ///如果条件字段仅执行InsertAll操作，则在update中必须将此字段设为false(否则不会运行insert操作)
        ///</summary>
        public bool mInsertonly { get; set; }
        public bool mNotCharFilter { get; set; }
        /// <summary>
        /// Null when no constructor or named argument supplies a length; mDecimalPlace, by
        /// contrast, defaults to 0.
        /// </summary>
        public int? mLength { get; set; }
        public double? mMaxValue { get; set; }
        public double? mMinValue { get; set; }
        public int mDecimalPlace { get; set; }
        public bool mNotRecordLog { get; set; }
        public bool mNeedPrecision { get; set; }
        /// <summary>
        /// Chains through the name-only constructor, then applies nullability and length, so all
        /// three values end up set.
        /// </summary>
        public DBFieldAttribute(bool pAllowNull, string pDBFiledName, int pLength) : this(pDBFiledName) { mAllowNull = pAllowNull; mLength = pLength; }
        public DBFieldAttribute()
        {
        }
        public DBFieldAttribute(string pDBFiledName)
            : this()
        {
            mDBFiledName = pDBFiledName;
        }
        public DBFieldAttribute(string pDBFiledName, int pLength)
            : this()
        {
            mDBFiledName = pDBFiledName;
            mLength = pLength;
        }

        public DBFieldAttribute(string pDBFiledName, int pLength, string pInfo)
            : this()
        {
            mInfo = pInfo;
            mDBFiledName = pDBFiledName;
            mLength = pLength;
        }
        public DBFieldAttribute(string pDBFiledName, string pInfo)
            : this()
        {
            mInfo = pInfo;
            mDBFiledName = pDBFiledName;
        }

        public DBFieldAttribute(int pLength)
            : this()
        {
            mLength = pLength;
        }
        public DBFieldAttribute(int pLength, int pDecimalPlace)
            : this()
        {
            mLength = pLength;
            mDecimalPlace = pDecimalPlace;
        }
        /// <summary>
        /// The int bounds are widened into the nullable doubles; note the argument order is max
        /// then min.
        /// </summary>
        public DBFieldAttribute(int pMaxValue, int pMinValue, int pDecimalPlace)
            : this()
        {
            mMaxValue = pMaxValue;
            mMinValue = pMinValue;
            mDecimalPlace = pDecimalPlace;
        }
        /// <summary>
        /// Runs the range constructor first, then adds the column name, so all four values end up
        /// set.
        /// </summary>
        public DBFieldAttribute(string pDBFiledName, int pMaxValue, int pMinValue, int pDecimalPlace)
            : this(pMaxValue, pMinValue, pDecimalPlace)
        {
            mDBFiledName = pDBFiledName;
        }
    }
}
