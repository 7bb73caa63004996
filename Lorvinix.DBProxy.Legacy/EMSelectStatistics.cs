namespace Lorvinix.DBProxy
{
    /// <summary>
    /// Aggregate applied to a selected column; NONE means a plain select.
    /// </summary>
    public enum EMSelectStatistics
    {
        /// <summary>
        ///系统缺省，使后台应用易于理解
        /// </summary>
        NONE=0,

        MIN,//最小值
        MAX,//最大值
        AVG,//平均值
        SUM,//计算总数
        COUNT,//计数
        STDEV,//标准偏差
        GROUP,//分组

    }
}
