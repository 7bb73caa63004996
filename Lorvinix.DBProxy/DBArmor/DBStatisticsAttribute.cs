/*
 * Attribute for entity properties or fields that carries an EMSelectStatistics kind and an
 * optional statistics name. AllowMultiple lets one member carry several of them.
 */
using System;
using System.Data;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 用户标记EntityBase的数据子类型中需要用到的统计信息
    /// 计算字段类型，常用作报表列的统计
    /// </summary>
    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Field, Inherited = true, AllowMultiple = true)]
    public class DBStatisticsAttribute : Attribute
    {
        public EMSelectStatistics mStatistics {get;set;}

        public string  mStatisticsName = "";

        public DBStatisticsAttribute(EMSelectStatistics pStatistics,string pStatisticsName = "")
        {
            mStatistics = pStatistics;
            mStatisticsName = pStatisticsName;
        }
    }
}
