/*
 * Join keywords, numbered 1 to 3 in sequence rather than as bits.
 */
namespace Lorvinix.DBProxy
{
    /// <summary>
    /// 分表合并时的JION关键字
    /// </summary>
    public enum EMJoinTarget
    {
        innerJoin=1,
        leftJoin=2,
        rightJoin=3,
    }
}
