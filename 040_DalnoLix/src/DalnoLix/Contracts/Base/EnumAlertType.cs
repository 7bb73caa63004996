using Lorvinix.Contracts.Share;
namespace DalnoLix.Contracts.Base {
  /// <summary>
  /// 报警类型 枚举类型
  /// </summary>
  public enum EnumAlertType {
    /// <summary>
    /// 低低报警 Low Low Alarm
    /// </summary>
    [LangueDescriptionAttribute("低低报警")]
    [LangueDescription("en", "Low Low Alarm")]
    LL = 0x000001,
    /// <summary>
    /// 低报警  Low Alarm
    /// </summary>
    [LangueDescriptionAttribute("低报警")]
    [LangueDescription("en", "Low Alarm")]
    L = 1 << 1,
    /// <summary>
    /// 高报警 Hight Alarm
    /// </summary>
    [LangueDescriptionAttribute("高报警")]
    [LangueDescription("en", "Hight Alarm")]
    H = 1 << 2,
    /// <summary>
    /// 高高报警 Hight Hight Alarm
    /// </summary>
    [LangueDescriptionAttribute("高高报警")]
    [LangueDescription("en", "Hight Hight Alarm")]
    HH = 1 << 3,

    /// <summary>
    /// 数据错误报警 Data error Alarm
    /// </summary>
    [LangueDescriptionAttribute("数据错误报警")]
    [LangueDescription("en", "Data error Alarm")]
    DATAERROR = 1 << 4,
    /// <summary>
    /// 超时报警 Timeout Alarm
    /// </summary>
    [LangueDescriptionAttribute("超时报警")]
    [LangueDescription("en", "Timeout Alarm")]
    TIMEOUT = 1 << 5,
    /// <summary>
    /// 变化报警 Change Alarm
    /// </summary>
    [LangueDescriptionAttribute("变化报警")]
    [LangueDescription("en", "Change Alarm")]
    CHANGE = 1 << 6,
    /// <summary>
    /// 失效报警 Invalid Alarm
    /// </summary>
    [LangueDescriptionAttribute("失效报警")]
    [LangueDescription("en", "Invalid Alarm")]
    ALARM_INVALID = 1 << 7,
    /// <summary>
    /// 故障报警 Fault Alarm
    /// </summary>
    [LangueDescriptionAttribute("故障报警")]
    [LangueDescription("en", "Fault Alarm")]
    AlarmFault = 1 << 8,
    /// <summary>
    /// 无报警 None Alarm
    /// </summary>
    [LangueDescriptionAttribute("无报警")]
    [LangueDescription("en", "None Alarm")]
    ALARM_NONE = 0,
    // One past the highest alert bit: MaxValue - 1 is every alert type (ATAlertFieldAttribute).
    MaxValue = 0x0200,

  }
}
