/*
 * Per-property metadata, read elsewhere, that maps a property to a database column and checks its
 * values: column name, identity and database-function flags, default-value handling, nullability,
 * length, numeric range, decimal places, and flags such as read-only and logging. A property can
 * carry at most one, and it is inherited. Several overloads take only ints, so the number of int
 * arguments decides their meaning: two ints are length and decimal places, and three ints are
 * maximum, minimum and decimal places.
 */
using System;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 数据库字段属性标识
    /// </summary>
    [AttributeUsage(AttributeTargets.Property, Inherited = true, AllowMultiple = false)]
    public class DBFieldAttribute : Attribute
    {
        /// <summary>
        /// 数据库字段，默认时，取属性名称
        /// </summary>
        public string mDBFiledName { get; set; }
        public bool mAutoIdentity { get; set; }
        /// <summary>
        /// 执行数据库函数，通常用于获取最大ID
        /// </summary>
        public bool mIsDBFunction { get; set; }
        /// <summary>
        /// 数据库函数表达式
        /// </summary>
        public string mDBFunctionExpression { get; set; }

        /// <summary>
        /// Stays null until mDefaultValue is assigned; null means there is no fixed default.
        /// </summary>
        private String _defaultValue = null;
        /// <summary>
        /// 设置自动字段的默认值
        /// </summary>
        public String mDefaultValue
        {
            get
            {
                return _defaultValue;
            }
            set
            {
                _defaultValue = value;
                // A non-null default switches automatic default creation off, so the explicit
                // value wins. Assigning null again leaves mAutoDefaultValue as it was and does not
                // turn it back on.
                if (_defaultValue != null)
                    mAutoDefaultValue = false;
            }
        }
        /// <summary>
        /// 自动创建默认值
        /// </summary>
        public bool mAutoDefaultValue
        {
            get 
            {
                // Backed by _AutoCreateDefaultValue, which starts true, so defaults are created
                // automatically unless a fixed default is set or this flag is cleared.
                return _AutoCreateDefaultValue;
            }
            set 
            {
                _AutoCreateDefaultValue = value;
            }
        }
        #region  数据有效性验证

        /// <summary>
        /// Null until mAllowNull is assigned, so code reading this field can tell "not set" apart
        /// from an explicit false.
        /// </summary>
        public Boolean? _AllowNull = null;
        /// <summary>
        /// 是否允许为Null 或者Empty值，默认值为false即为不允许为空
        /// </summary>
        public Boolean mAllowNull
        {
            // An unset value reads as false, which matches the documented default of not allowing
            // null or empty values.
            get { return _AllowNull??false; }
            set { _AllowNull = value; }
        }

        /// <summary>
        /// 数据是否为必填项
        /// </summary>
        public bool mIsNeed { get; set; }

        /// <summary>
        /// 验证提示信息
        /// </summary>
        public string mInfo { get; set; }

        private bool _Readonly = false;
        /// <summary>
        /// 只读
        /// </summary>
        public bool mReadonly
        {
            get 
            {
                return _Readonly;
            }
            set 
            {
                _Readonly = value;
            }
        }

        public bool mInsertonly { get; set; }
        /// <summary>
        /// 不进行非法字符过滤
        /// </summary>
        public bool mNotCharFilter { get; set; }

        /// <summary>
        /// 数据长度
        /// </summary>
        public int? mLength { get; set; }
        /// <summary>
        /// 数据的范围验证，允许的最大值
        /// </summary>
        public double? mMaxValue { get; set; }
        /// <summary>
        /// 数据的范围验证，允许的最小值
        /// </summary>
        public double? mMinValue { get; set; }
        /// <summary>
        /// 小数精度
        /// </summary>
        public int mDecimalPlace { get; set; }

        /// <summary>
        /// 是否不需要记录日志
        /// </summary>
        public bool mNotRecordLog { get; set; }

        /// <summary>
        /// 是否需要精度控制
        /// </summary>
        public bool mNeedPrecision { get; set; }

        #endregion
        private bool _AutoCreateDefaultValue = true;

        /// <summary>
        /// 默认字符长度
        /// </summary>
        public readonly int mDefaultLength = 100;

        #region 构造函数及重载

        public DBFieldAttribute() { }
        public DBFieldAttribute(String pDBFiledName)
            : this()
        {
            mDBFiledName = pDBFiledName;
        }
        public DBFieldAttribute(String pDBFiledName, int pLength)
            : this()
        {
            mDBFiledName = pDBFiledName;
            mLength = pLength;
        }
        public DBFieldAttribute(String pDBFiledName, int pLength, string pInfo)
            : this()
        {
            mInfo = pInfo;
            mDBFiledName = pDBFiledName;
            mLength = pLength;
        }
        public DBFieldAttribute(String pDBFiledName, String pInfo)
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

        /// <summary>
        /// Two ints mean length and decimal places: (18, 2) gives mLength 18 and mDecimalPlace 2,
        /// with no range set.
        /// </summary>
        public DBFieldAttribute(int pLength, int pDecimalPlace)
            : this()
        {
            mLength = pLength;
            mDecimalPlace = pDecimalPlace;
        }

        /// <summary>
        /// Maximum comes before minimum: (100, 0, 2) sets mMaxValue 100, mMinValue 0 and two
        /// decimal places, while mLength stays null.
        /// </summary>
        public DBFieldAttribute(int pMaxValue, int pMinValue, int pDecimalPlace)
            : this()
        {
            mMaxValue = pMaxValue;
            mMinValue = pMinValue;
            mDecimalPlace = pDecimalPlace;
        }

        /// <summary>
        /// Applies the same range rule as the three-int overload, then sets the column name;
        /// ("fQty", 999, 1, 0) allows 1 to 999 with no decimals.
        /// </summary>
        public DBFieldAttribute(string pDBFiledName, int pMaxValue, int pMinValue, int pDecimalPlace)
            : this(pMaxValue, pMinValue, pDecimalPlace)
        {
            mDBFiledName = pDBFiledName;
        }

        #endregion

    }

}
