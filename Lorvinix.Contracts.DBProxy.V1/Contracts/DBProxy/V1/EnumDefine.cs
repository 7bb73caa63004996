namespace Lorvinix.Contracts.DBProxy.V1
{
    public class EnumDefine
    {
        public EnumDefine()
        {
        }
    }

    /// <summary>
    /// Values are distinct powers of two, so they could be OR-ed into masks; combining them is only
    /// meaningful where the reader checks bits.
    /// </summary>
    public enum CompareType
    {
        /// <summary>
        /// 大于
        /// </summary>
        Big = 1,

        /// <summary>
        /// 小于
        /// </summary>
        Small = 2,

        /// <summary>
        /// 等于
        /// </summary>
        Equal = 4,

        /// <summary>
        /// 大于或等于
        /// </summary>
        BigAndEqual = 8,

        /// <summary>
        /// 小于或等于
        /// </summary>
        SmallAndEqual = 16,

        /// <summary>
        /// 不等于
        /// </summary>
        NotEqual = 32,

        /// <summary>
        /// 模糊查询
        /// </summary>
        Like = 64,

        /// <summary>
        /// is
        /// </summary>
        Is = 128,


        /// <summary>
        /// 范围之内
        /// </summary>
        In = 256,

        /// <summary>
        /// 范围之外
        /// </summary>
        NotIn = 512,

        /// <summary>
        /// Holds the next power of two, 1024, which keeps the one-bit-per-member pattern intact.
        /// </summary>
        BitContain = 1024,

        /// <summary>
        /// 范围之内
        /// </summary>
        Between = 2048,

        /// <summary>
        /// 范围之外
        /// </summary>
        NotBetween = 4096,

        /// <summary>
        /// 取模
        /// </summary>
        Mod = 8192,
    }

    /// <summary>
    /// 逻辑关系或
    /// </summary>
    public enum LogicType
    {
        /// <summary>
        /// 并且
        /// </summary>
        And = 1,

        /// <summary>
        /// 或者
        /// </summary>
        Or = 2,

        /// <summary>
        /// 无
        /// </summary>
        none = 4
    }

  
    /// <summary>
    /// Powers of two like CompareType; it tags what a condition list entry holds rather than how it
    /// compares.
    /// </summary>
    public enum ConditionParameterType
    {
        Condition = 2,
        Bracket = 4,
        Logic = 8,
        DBFunction = 16
    }

    public enum EMSelectStatistics
    {
        /// <summary>
        /// NONE is 0 while the rest run 1 to 7 in sequence, so unlike CompareType these are not bit
        /// flags.
        /// </summary>
        NONE = 0,
        MIN = 1,
        MAX = 2,
        AVG = 3,
        SUM = 4,
        COUNT = 5,
        STDEV = 6,
        GROUP = 7
    }

    /// <summary>
    /// Starts at 1, so default(EMJoinTarget) is 0 and matches no named member; attributes set
    /// innerJoin explicitly.
    /// </summary>
    public enum EMJoinTarget
    {
        innerJoin = 1,
        leftJoin = 2,
        rightJoin = 3
    }

    /// <summary>
    /// 数据库实现
    /// </summary>
    public enum SupportDb
    {
        /// <summary>
        /// OLE DB公共数据库实现方式
        /// </summary>
        oleDb = 1,

        /// <summary>
        /// SQL Server数据库实现方式
        /// </summary>
        sqlServer = 2,

        /// <summary>
        /// Access数据库实现方式
        /// </summary>
        access = 3,

        /// <summary>
        /// ODBC 方式实现数据库访问
        /// </summary>
        odbc = 4,

        /// <summary>
        /// MySql 数据库实现方式
        /// </summary>
        mysql = 5,

        /// <summary>
        /// Oracle 数据库实现方式
        /// </summary>
        oracle = 6,
    }

    /// <summary>
    /// SQL Database支持的函数
    /// </summary>
    public enum DatabaseFunction
    {
        /// <summary>
        /// 返回当前的系统日期和时间
        /// </summary>
        getDate=1,
    }

    public enum EMSqlPrefix
    {
        DISTINCT = 1,
    }
}
