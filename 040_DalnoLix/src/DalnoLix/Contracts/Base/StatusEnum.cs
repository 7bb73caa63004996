using Lorvinix.Contracts.Share;

namespace DalnoLix.Contracts.Base
{
    /// <summary>
    /// 全局统一状态类.
    /// </summary>
    public enum StatusEnum
    {
        /// <summary>
        /// none or all
        /// 最少2个状态，用于标记全部，并能区别有效的实际状态，避免-1
        /// </summary>
        [LangueDescription("无")]
        [LangueDescription("en", "None")]
        noneOrAll = -1,

        /// <summary>
        /// 可测量状态
        /// </summary>
        [LangueDescription("无效")]
        [LangueDescription("en", "Invalid")]
        g_eInvalid = 0,

        /// <summary>
        /// 正在测量状态 
        /// </summary>
        [LangueDescription("正常")]
        [LangueDescription("en", "Normal")]
        g_eNatural = 1,

        /// <summary>
        /// 已经进入测量后的完成计算值状态
        /// </summary>
        [LangueDescription("完成")]
        [LangueDescription("en", "Complete")]
        g_eComplete = 5,

        /// <summary>
        /// 取消,模具台数取消
        /// </summary>
        [LangueDescription("作废")]
        [LangueDescription("en", "Cancellation")]
        g_eCancellation = 10
    }
}
