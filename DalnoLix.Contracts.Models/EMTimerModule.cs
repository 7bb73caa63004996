namespace DalnoLix.Contracts.Models
{
    /// <summary>
    /// 定时任务 来源类型
    /// </summary>
    public enum EMTimerModule
    {
        /// <summary>
        /// 用户
        /// </summary>
        byUser = 3,

        /// <summary>
        /// APP自带
        /// </summary>
        byApp = 0
    }
}
