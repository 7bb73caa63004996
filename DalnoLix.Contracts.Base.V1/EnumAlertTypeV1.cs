/*
 * Defines the V1 alert types as single-bit values, each with a default and an "en" description in
 * LangueDescription attributes. ALARM_NONE is zero, and the Chinese-named members are aliases that
 * reuse existing values rather than adding bits.
 */
using Lorvinix.Contracts.Share;

namespace DalnoLix.Contracts.Base.V1
{
    /// <summary>
    /// Each named alert has its own bit from 0x0001 to 0x0400, so types combine by OR: LL | H gives
    /// 0x0005, and (value &amp; H) != 0 tests whether H is included.
    /// </summary>
    public enum EnumAlertTypeV1
    {
        /// <summary>
        /// LL
        /// </summary>
        [LangueDescription("低低报警")]
        [LangueDescription("en", "Low Low Alarm")]
        LL = 0x0001,
        [LangueDescription("低报警")]
        [LangueDescription("en", "Low Alarm")]
        L = 0x0002,
        [LangueDescription("高报警")]
        [LangueDescription("en", "Hight Alarm")]
        H = 0x0004,
        [LangueDescription("高高报警")]
        [LangueDescription("en", "Hight Hight Alarm")]
        HH = 0x0008,
        /// <summary>
        /// DATAERROR
        /// </summary>
        [LangueDescription("数据错误报警")]
        [LangueDescription("en", "Data error Alarm")]
        DATAERROR = 0x0010,
        /// <summary>
        /// TIMEOUT
        /// </summary>
        [LangueDescription("超时报警")]
        [LangueDescription("en", "Timeout Alarm")]
        TIMEOUT = 0x0020,
        /// <summary>
        /// Of the named bits from here on, DensityStratification and TemperatureStratification have
        /// no case in AdapterAlertEnum's switches, so converting either to EnumAlertType yields
        /// ALARM_NONE.
        /// </summary>
        [LangueDescription("变化报警")]
        [LangueDescription("en", "Change Alarm")]
        CHANGE = 0x0040,
        /// <summary>
        /// 数值失效
        /// </summary>
        [LangueDescription("失效报警")]
        [LangueDescription("en", "Invalid Alarm")]
        ALARM_INVALID = 0x0080,
        /// <summary>
        /// 故障报警
        /// </summary>
        [LangueDescription("故障报警")]
        [LangueDescription("en", "Fault Alarm")]
        AlarmFault = 0x0100,
        /// <summary>
        /// 密度分层报警
        /// </summary>
        [LangueDescription("密度分层报警")]
        [LangueDescription("en", "Density Stratification Alarm")]
        DensityStratification = 0x0200,
        /// <summary>
        /// 温度分层报警
        /// </summary>
        [LangueDescription("温度分层报警")]
        [LangueDescription("en", "Temperature Stratification Alarm")]
        TemperatureStratification = 0x0400,
        /// <summary>
        /// 无报警
        /// </summary>
        [LangueDescription("无报警")]
        [LangueDescription("en", "None Alarm")]
        ALARM_NONE = 0x0000,
        // Other names of the same values, as the callers spell them.
        [LangueDescription("低低报警")]
        [LangueDescription("en", "Low Low Alarm")]
        低低 = LL,
        /// <summary>
        /// An alias equals its original, so a switch case on L also matches 低, and Enum.Parse
        /// accepts either name for 0x0002.
        /// </summary>
        [LangueDescription("低报警")]
        [LangueDescription("en", "Low Alarm")]
        低 = L,
        [LangueDescription("高报警")]
        [LangueDescription("en", "Hight Alarm")]
        高 = H,
        [LangueDescription("高高报警")]
        [LangueDescription("en", "Hight Hight Alarm")]
        高高 = HH,
        [LangueDescription("变化报警")]
        [LangueDescription("en", "Change Alarm")]
        变化 = CHANGE,
        [LangueDescription("密度分层报警")]
        [LangueDescription("en", "Density Stratification Alarm")]
        密度分层 = DensityStratification,
        /// <summary>
        /// 温度分层 is 0x0400, the top alert bit; all alert bits ORed together give 0x07FF, one below
        /// MaxValue.
        /// </summary>
        [LangueDescription("温度分层报警")]
        [LangueDescription("en", "Temperature Stratification Alarm")]
        温度分层 = TemperatureStratification,
        // One past the highest alert bit: MaxValue - 1 is every V1 alert type (ATAlertFieldAttribute).
        MaxValue = 0x0800,
    }
}
