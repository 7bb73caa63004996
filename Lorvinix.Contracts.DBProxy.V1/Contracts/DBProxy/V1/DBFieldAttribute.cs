/*
 * Declares per-property column metadata: column name, length, range, decimal places, default
 * value, null and required flags, read-only and insert-only flags and more. These are set through
 * chained constructors or named arguments. Every constructor chains to the parameterless one, and
 * each fills a different subset, leaving the rest at their defaults; for example, mDBFiledName
 * stays null for the numeric-only forms. The only logic lives in the mDefaultValue setter and the
 * mAllowNull getter.
 */
using System;

namespace Lorvinix.Contracts.DBProxy.V1
{
    /// <summary>
    /// AllowMultiple is false, so a property holds at most one of these, and fields cannot carry
    /// it.
    /// </summary>
    [AttributeUsage(System.AttributeTargets.Property, Inherited = true, AllowMultiple = false)]
    public class DBFieldAttribute : Attribute
    {
        public string mDBFiledName { get; set; }

        public bool mAutoIdentity { get; set; }


        /// <summary>
        /// 是否为函数字段
        /// </summary>
        public bool mIsDBFunction { get; set; }

        /// <summary>
        /// 设置该属性后，作为where条件忽略类数值
        /// </summary>
        public bool mNotCheckOriginalValue { get; set; }


        public string mDBFunctionExpression { get; set; }

        /// <summary>
        /// 支持的日期函数列表
        /// getDate,
        /// </summary>
        public string mDefaultValue
        {
            get { return _defaultValue; }
            set
            {
                _defaultValue = value;
                // Only a non-null value switches mAutoDefaultValue off. Assigning null keeps its
                // current value, and assigning mAutoDefaultValue after this overrides the change.
                if (_defaultValue != null)
                {
                    mAutoDefaultValue = false;
                }
            }
        }

        public bool mAutoDefaultValue
        {
            get { return _AutoCreateDefaultValue; }
            set { _AutoCreateDefaultValue = value; }
        }

        private string _defaultValue;

        private bool _AutoCreateDefaultValue = true;

        /// <summary>
        /// Public nullable backing value where null means never set, which mAllowNull reads as
        /// false. Code checking _AllowNull can therefore tell an unset value from an explicit
        /// false.
        /// </summary>
        public bool? _AllowNull;

        public bool mAllowNull
        {
            get { return _AllowNull == null ? false : _AllowNull.Value; }
            set { _AllowNull = value; }
        }

        public bool mIsNeed { get; set; }

        public string mInfo { get; set; }

        private bool _Readonly = false;

        public bool mReadonly
        {
            get { return _Readonly; }
            set { _Readonly = value; }
        }

        public bool mInsertonly { get; set; }

        public bool mNotCharFilter { get; set; }

        public double? mMaxValue { get; set; }

        public double? mMinValue { get; set; }

        public int mDecimalPlace { get; set; }

        public int? mLength { get; set; }

        /// <summary>
        /// A fixed 100 kept apart from mLength, which stays null unless a constructor or named
        /// argument sets it.
        /// </summary>
        public readonly int mDefaultLength = 100;

        public bool mNotRecordLog { get; set; }

        public bool mNeedPrecision { get; set; }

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

        /// <summary>
        /// 数据库字段信息
        /// </summary>
        public DBFieldAttribute(string pDBFiledName, int pLength, string pInfo)
            : this()
        {
            mInfo = pInfo;
            mDBFiledName = pDBFiledName;
            mLength = pLength;
        }

        /// <summary>
        /// 数据库字段信息
        /// </summary>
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
        /// Arguments run max, min, decimals, so new DBFieldAttribute(100, 0, 2) stores mMaxValue
        /// 100, mMinValue 0 and mDecimalPlace 2. The two-int constructor instead means length and
        /// decimals.
        /// </summary>
        public DBFieldAttribute(int pMaxValue, int pMinValue, int pDecimalPlace)
            : this()
        {
            mMaxValue = pMaxValue;
            mMinValue = pMinValue;
            mDecimalPlace = pDecimalPlace;

        }

        public DBFieldAttribute(string pDBFiledName, int pMaxValue, int pMinValue, int pDecimalPlace)
            : this(pMaxValue, pMinValue, pDecimalPlace)
        {

            mDBFiledName = pDBFiledName;

        }




    }
}
