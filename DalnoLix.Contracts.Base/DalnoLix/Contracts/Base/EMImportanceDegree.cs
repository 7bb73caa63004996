using Lorvinix.Contracts.Share;

namespace DalnoLix.Contracts.Base {
  /// <summary>
  /// Values 1, 2, 4, 8 ascend with importance; idCommon is written as a plain 2 but is the same bit
  /// pattern as 1 &lt;&lt; 1.
  /// </summary>
  public enum EMImportanceDegree {
   [LangueDescriptionAttribute("低重要性")]
   [LangueDescription("en", "Low Importance")]
    idLowImportance = 0x0000001,

    [LangueDescriptionAttribute("一般重要性")]
    [LangueDescription("en", "Common Importance")]
    idCommon = 2,

    [LangueDescriptionAttribute("重要性")]
    [LangueDescription("en", "Importance")]
    idImportance = 0x0000004,

    [LangueDescriptionAttribute("非常重要")]
    [LangueDescription("en", "Very Importance")]
    idVeryImportance = 1 << 3,
    // The output module's (DalnoLix.TankMonitorFacade) names of the same degrees.
    General = idCommon, Normal = idCommon, Medium = idImportance,
    Serious = idVeryImportance, Error = idVeryImportance, robotStop = idVeryImportance,
    // The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    idEmphasis = idImportance,
    cImportanceImportant = idImportance,
    cImportanceLow = idLowImportance,
    cImportanceNormal = idCommon,
    mNormal = idCommon,
    mChance = idLowImportance,
    eNormal = idCommon,
    eHigher = idVeryImportance,
    eLow = idLowImportance,
  }
}
