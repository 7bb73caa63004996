using Lorvinix.Contracts.Share;
namespace DalnoLix.Contracts.Base {
  /// <summary>
  /// Time units as single bits from millisecond (1) to year (64). Month and year have no fixed
  /// length in milliseconds, so converting them needs calendar logic rather than a constant factor.
  /// The English labels "m" for minute and "M" for month differ only in case.
  /// </summary>
  public enum EMTimeSpan {
    /// <summary>
    /// 毫秒
    /// </summary>
    [LangueDescriptionAttribute("毫秒")]
    [LangueDescription("en", "MS")]
    tsMilliSecond = 1 << 0,
    /// <summary>
    /// 秒
    /// </summary>
    [LangueDescriptionAttribute("秒")]
    [LangueDescription("en", "S")]
    tsSecond = 1 << 1,
    /// <summary>
    /// 分钟
    /// </summary>
    [LangueDescriptionAttribute("分")]
    [LangueDescription("en", "m")]
    tsMinute = 1 << 2,
    /// <summary>
    /// 点
    /// </summary>
    [LangueDescriptionAttribute("点")]
    [LangueDescription("en", "H")]
    tsHour = 1 << 3,
    /// <summary>
    /// 日
    /// </summary>
    [LangueDescriptionAttribute("日")]
    [LangueDescription("en", "D")]
    tsDay = 1 << 4,
    /// <summary>
    /// 月
    /// </summary>
    [LangueDescriptionAttribute("月")]
    [LangueDescription("en", "M")]
    tsMonth = 1 << 5,
    /// <summary>
    /// 年 12个月
    /// </summary>
    [LangueDescriptionAttribute("年")]
    [LangueDescription("en", "Y")]
    tsYear = 1 << 6,
    // Other names of the same values, as the callers spell them.
    [LangueDescriptionAttribute("分")]
    [LangueDescription("en", "m")]
    Minute = tsMinute,
    [LangueDescriptionAttribute("毫秒")]
    [LangueDescription("en", "MS")]
    MicrosecondUnit = tsMilliSecond,
    [LangueDescriptionAttribute("秒")]
    [LangueDescription("en", "S")]
    MillisecondUnit = tsSecond,
    [LangueDescriptionAttribute("分")]
    [LangueDescription("en", "m")]
    SecondUnit = tsMinute,
    [LangueDescriptionAttribute("点")]
    [LangueDescription("en", "H")]
    MinuteUnit = tsHour,
    [LangueDescriptionAttribute("日")]
    [LangueDescription("en", "D")]
    HourUnit = tsDay,
    // The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    Second = tsSecond,
  }
}
