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

    // The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    None = ALARM_NONE,
    Error = DATAERROR,
    低液位 = L,
    低低液位 = LL,
    高液位 = H,
    高高液位 = HH,
    BinaryChange = CHANGE,
    Gauge = AlarmFault,
    cHigh = H,
    cLow = L,
    cAlarmInvalid = ALARM_INVALID,
    cNormal = ALARM_NONE,
    HighLevel = H,
    LowLevel = L,
    NoAlert = ALARM_NONE,
    Communication = TIMEOUT,
    mLevelLo = L,
    mLevelLoLo = LL,
    mLevelHHi = HH,
    mLevelHi = H,
    mInstruments1 = AlarmFault,
    commLost = TIMEOUT,
    mHH = HH,
    mLL = LL,
    mL = L,
    mH = H,
    mUserDefine = MaxValue,
    mNegative = ALARM_NONE,
    eFlowAbnormal = CHANGE,
    eHigh = H,
    eHighHigh = HH,
    eLowLow = LL,
    eRateHigh = CHANGE,
    eRateLow = CHANGE,
    eValueAbnormal = DATAERROR,
    HighHigh = HH,
    High = H,
    LowLow = LL,
    Low = L,
    NoFlow = CHANGE,
    TankStillChanged = CHANGE,
    Critical = HH,
    仪表数据错误 = DATAERROR,
  }
}
