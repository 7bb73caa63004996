/*
 * Class-level attribute naming the table an entity maps to, with a description and the
 * mJoinParent, mUseOriginalValue and mJoinTarget options. Each constructor sets only its own
 * parameters, and the rest keep their defaults of empty strings, false and innerJoin. Inherited is
 * true and AllowMultiple false, so when attributes are read with inheritance, a subclass without
 * its own DBTable sees its base class's attribute.
 */
using System;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 面向数据库表的将指定注入为表名
    /// </summary>
    [AttributeUsage(AttributeTargets.Class | AttributeTargets.Struct, Inherited = true, AllowMultiple = false)]
    public class DBTableAttribute : System.Attribute
    {
        /// <summary>
        /// 表名称
        /// </summary>
        public string mTableName = string.Empty;

        /// <summary>
        /// 是否使用父表名称作为自身表名称，用于方便多个子类型统一写表
        /// 例如，以SaveLoadCone为例，分为Save和Load两个表，pIsInheritances=true，mTableName="Save"
        /// 这是Load的定义也需要设置mTableName="Save"
        /// 把 pIsInheritances=true去掉就是，Save的表定义，这样Load 设定为Load属性就可以达到目的。
        /// </summary>
        public bool mJoinParent = false;

        /// <summary>
        /// 是否使用原始数据，这对于计算导致数据自相矛盾的情况很必要
        /// </summary>
        public bool mUseOriginalValue = false;

        /// <summary>
        /// 表描述
        /// </summary>
        public string mTableDesction = string.Empty;

        /// <summary>
        /// 当使用pIsJoint时，连接目标
        /// </summary>
        public EMJoinTarget mJoinTarget = EMJoinTarget.innerJoin;

        /// <summary>
        /// 构造函数
        /// </summary> 
        public DBTableAttribute() { }

        /// <summary>
        /// 构造函数
        /// </summary>
        public DBTableAttribute(string pTableName, string pTableDesction = "")
        { mTableName = pTableName; mTableDesction = pTableDesction; }


        /// <summary>
        /// Leaves mJoinParent false and mJoinTarget at innerJoin.
        /// </summary>
        public DBTableAttribute(string pTableName, bool pUseOriginalValue, string pTableDesction = "")
        {
            mTableName = pTableName;
            mUseOriginalValue = pUseOriginalValue;
            mTableDesction = pTableDesction;
        }

        /// <summary>
        /// This overload leaves mTableDesction empty.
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
