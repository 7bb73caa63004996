/*
 * Defines one shared status set with six distinct integer values (-1, 0, 1, 2, 5, 10) and many
 * alias names bound to them. Each name carries one description without a language code and one
 * tagged "en". An alias is a constant equal to a base member, so it compares equal to that member,
 * is stored as the same integer and cannot appear beside it as a second case label in one switch.
 * Turning a value back into a name, as Enum.ToString does, may return any of the names that share
 * that value.
 */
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
        g_eCancellation = 10,
        /// <summary>
        /// 暂停 is the only member after the base values that is not an alias. Its value 2 lies
        /// between Normal (1) and Complete (5), so a range test such as value &gt; g_eNatural also
        /// matches it.
        /// </summary>
        [LangueDescription("暂停")]
        [LangueDescription("en", "Pause")]
        暂停 = 2,
        // Other names of the same values, as the callers spell them.
        [LangueDescription("正常")]
        [LangueDescription("en", "Normal")]
        Normal = g_eNatural,
        /// <summary>
        /// enable is itself the target of later aliases, so changing it here also moves Instock,
        /// Valid, Used, use, 启用, 使用中 and 使用.
        /// </summary>
        [LangueDescription("正常")]
        [LangueDescription("en", "Normal")]
        enable = g_eNatural,
        [LangueDescription("正常")]
        [LangueDescription("en", "Normal")]
        自然 = g_eNatural,
        /// <summary>
        /// 无效 is 0, which is also the default of any StatusEnum field that is never assigned, so
        /// such a field reads as Invalid, not noneOrAll.
        /// </summary>
        [LangueDescription("无效")]
        [LangueDescription("en", "Invalid")]
        无效 = g_eInvalid,
        [LangueDescription("完成")]
        [LangueDescription("en", "Complete")]
        恒定 = g_eComplete,
        [LangueDescription("作废")]
        [LangueDescription("en", "Cancellation")]
        滚动 = g_eCancellation,
        [LangueDescription("正常")]
        [LangueDescription("en", "Normal")]
        处理中 = g_eNatural,
        [LangueDescription("完成")]
        [LangueDescription("en", "Complete")]
        完成 = g_eComplete,
        [LangueDescription("作废")]
        [LangueDescription("en", "Cancellation")]
        取消 = g_eCancellation,
        [LangueDescription("正常")]
        [LangueDescription("en", "Normal")]
        Enabled = g_eNatural,
        // The add-in's task and task-type states (TellaRen): a started task is executing until it is
        // closed or cancelled.
        [LangueDescription("正常")]
        [LangueDescription("en", "Normal")]
        Start = g_eNatural,
        /// <summary>
        /// Executing resolves to 1 through g_eNatural, and 报警中, mActive, PC_Actived, PC_Executing
        /// and eProcess point to it.
        /// </summary>
        [LangueDescription("正常")]
        [LangueDescription("en", "Normal")]
        Executing = g_eNatural,
        [LangueDescription("完成")]
        [LangueDescription("en", "Complete")]
        Close = g_eComplete,
        /// <summary>
        /// Cancel, 取消 and every alias pointing to 取消 store as 10.
        /// </summary>
        [LangueDescription("作废")]
        [LangueDescription("en", "Cancellation")]
        Cancel = g_eCancellation,
        [LangueDescription("正常")]
        [LangueDescription("en", "Normal")]
        enmNormal = g_eNatural,
        // The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
        [LangueDescription("正常")][LangueDescription("en", "Normal")] 报警中 = Executing,
        /// <summary>
        /// These aliases chain through earlier aliases instead of base names. For example, 冲突被消除 =
        /// 完成 = g_eComplete gives 5. A chain only needs its target to be declared somewhere in this
        /// enum without a cycle.
        /// </summary>
        [LangueDescription("完成")][LangueDescription("en", "Complete")] 冲突被消除 = 完成,
        [LangueDescription("正常")][LangueDescription("en", "Normal")] Instock = enable,
        [LangueDescription("作废")][LangueDescription("en", "Cancellation")] rejulie = 取消,
        [LangueDescription("完成")][LangueDescription("en", "Complete")] Finish = 完成,
        [LangueDescription("正常")][LangueDescription("en", "Normal")] Valid = enable,
        [LangueDescription("正常")][LangueDescription("en", "Normal")] Used = enable,
        [LangueDescription("正常")][LangueDescription("en", "Normal")] use = enable,
        [LangueDescription("正常")][LangueDescription("en", "Normal")] mActive = Executing,
        [LangueDescription("正常")][LangueDescription("en", "Normal")] PC_Actived = Executing,
        [LangueDescription("正常")][LangueDescription("en", "Normal")] PC_Executing = Executing,
        [LangueDescription("作废")][LangueDescription("en", "Cancellation")] PC_Canceled = 取消,
        [LangueDescription("完成")][LangueDescription("en", "Complete")] PC_Finished = 完成,
        [LangueDescription("完成")][LangueDescription("en", "Complete")] 归档 = 完成,
        [LangueDescription("正常")][LangueDescription("en", "Normal")] 启用 = enable,
        [LangueDescription("作废")][LangueDescription("en", "Cancellation")] 作废 = 取消,
        [LangueDescription("作废")][LangueDescription("en", "Cancellation")] Deprecation = 取消,
        [LangueDescription("正常")][LangueDescription("en", "Normal")] eProcess = Executing,
        [LangueDescription("正常")][LangueDescription("en", "Normal")] 使用中 = enable,
        [LangueDescription("完成")][LangueDescription("en", "Complete")] Closed = 完成,
        [LangueDescription("作废")][LangueDescription("en", "Cancellation")] Deleted = 取消,
        [LangueDescription("正常")][LangueDescription("en", "Normal")] 使用 = enable,
        /// <summary>
        /// Begin goes two alias steps, Begin = Start = g_eNatural, which gives 1.
        /// </summary>
        [LangueDescription("正常")][LangueDescription("en", "Normal")] Begin = Start,
    }
}
