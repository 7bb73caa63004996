/*
 * Declares table metadata for a class or struct: a table name, a strict-naming flag, a
 * join-to-parent flag with its join kind, and a description. Each constructor sets a subset, and
 * fields it skips keep their initial values.
 */
using System;

namespace Lorvinix.Contracts.DBProxy.V1
{
    [AttributeUsage(System.AttributeTargets.Class|AttributeTargets.Struct, Inherited = true, AllowMultiple = false)]
    public class DBTableAttribute : Attribute
    {
        /// <summary>
        /// 表名
        /// </summary>
        public string mTableName = string.Empty;

        /// <summary>
        /// 数据库字段名称、表名称、原始类名称的字段名的严格对应,如字母大小写、下划线
        /// </summary>
        public bool mUseOriginalValue = false;

        public bool mJoinParent = false;

        public EMJoinTarget mJoinTarget = EMJoinTarget.innerJoin;

        public string mTableDesction = string.Empty;



        public DBTableAttribute()
        {
        }

        /// <summary>
        /// pTableDesction defaults to the same empty string the field starts with.
        /// </summary>
        public DBTableAttribute(string pTableName, string pTableDesction = "")
        {
            mTableName = pTableName;
            mTableDesction = pTableDesction;
        }

        public DBTableAttribute(string pTableName, bool pUseOriginalValue, string pTableDesction = "")
        {
            mTableName = pTableName;
            mUseOriginalValue = pUseOriginalValue;
            mTableDesction = pTableDesction;
        }

        /// <summary>
        /// This form takes no description, so mTableDesction stays empty, and pJoinTarget defaults
        /// to EMJoinTarget.innerJoin (1).
        /// </summary>
        public DBTableAttribute(string pTableName, bool pUseOriginalValue, bool pJoinParent, EMJoinTarget pJoinTarget = EMJoinTarget.innerJoin)
        {
            mTableName = pTableName;
            mUseOriginalValue = pUseOriginalValue;
            mJoinParent = pJoinParent;
            mJoinTarget = pJoinTarget;
        }
    }
}
