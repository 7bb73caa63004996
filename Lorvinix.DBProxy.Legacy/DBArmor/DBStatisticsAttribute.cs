using System;




namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 数据统计属性，标记此属性是用来在映射Statistics语句的，设计时归纳到一个数据对象的统计数据集合对象中
    /// </summary>
    [System.AttributeUsage(AttributeTargets.Property | AttributeTargets.Field, Inherited = true, AllowMultiple = true)]
    public class DBStatisticsAttribute : System.Attribute
    {
        /// <summary>
        /// 统计方式
        /// </summary>
        public EMSelectStatistics mStatistics { get; set; }


        /// <summary>
        /// 统计名称 默认空。
        /// </summary>
        public string mStatisticsName = "";

        /// <summary>
        /// 属性统计项目，加入统计到数据分析的新建语句中，因为统计语句(Select * 这是的 * 处需要增加统计函数，而不是全部的字段，于是，在统计功能下，字段反射映射不是将全部的字段填充到一个ORM类
        ///种，而只是提取统计项对像|。
        /// </summary>
        /// <param name="pStatistics">统计方式</param>
        /// <param name="pStatisticsName">如果对于一个表，使用了多个统计设置，那么则使用pName对统计设置进行命名，默认空</param>
        public DBStatisticsAttribute(EMSelectStatistics pStatistics, string pStatisticsName = "")
        {
            // A property may carry several of these attributes with different names, one for each
            // statistic set.
            mStatistics = pStatistics;
            mStatisticsName = pStatisticsName;
        }
    }
}
