using System;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 条件标示特征
    /// </summary>
    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Field, Inherited = true, AllowMultiple = true)]
    public class DBConditionAttribute : Attribute
    {

        /// <summary>
        /// 条件名称
        /// </summary>
        public string mConditionName = "";

        /// <summary>
        /// 实体对象默认生成相等条件（Equal）
        /// </summary>
        public CompareType mCompareType = CompareType.Equal;

        /// <summary>
        ///  条件的固定值
        /// </summary>
        public string mValue = String.Empty;

        /// <summary>
        /// 带一个参数，仅只名称
        /// </summary>
        /// <param name="pConditionName">条件名称</param>
        public DBConditionAttribute(String pConditionName)
        {
            mConditionName = pConditionName;
        }

        /// <summary>
        /// 带条件名称和比对类型
        /// </summary>
        /// <param name="pConditionName">条件名称</param>
        /// <param name="pCompareType">比对类型</param>
        public DBConditionAttribute(String pConditionName, CompareType pCompareType)
        {
            mConditionName = pConditionName;
            mCompareType = pCompareType;
        }

        /// <summary>
        /// 条件确定值，供不同的实体对象自动生成条件使用
        /// </summary>
        /// <param name="pConditionName">条件名称</param>
        /// <param name="pValue">条件的固定值</param>
        public DBConditionAttribute(String pConditionName, String pValue)
        {
            mConditionName = pConditionName;
            mValue = pValue;
        }

        /// <summary>
        /// 条件的确定值，供不同实体对象自动生成条件使用
        /// </summary>
        /// <param name="pConditionName">条件名称</param>
        /// <param name="pCompareType">比对类型</param>
        /// <param name="pValue">条件的固定值</param>
        public DBConditionAttribute(String pConditionName, CompareType pCompareType, String pValue)
        {
            mConditionName = pConditionName;
            mCompareType = pCompareType;
            mValue = pValue;
        }



    }
}
