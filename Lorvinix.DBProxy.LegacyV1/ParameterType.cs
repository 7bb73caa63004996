namespace Lorvinix.DBProxy
{
    /// <summary>
    /// 参数类型
    /// </summary>
    public enum ParameterType:int
    {
        /// <summary>
        /// 正常类型值
        /// </summary>
        normal = 1,
        /// <summary>
        /// 数据库函数
        /// </summary>
        DBFunction = 16,
        /// <summary>
        /// CScript只是用于SQL Server主键自增，Oracle序列索引
        /// </summary>
        Identity = 64,
    }
}
