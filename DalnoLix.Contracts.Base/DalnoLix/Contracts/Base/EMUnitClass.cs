/*
 * Names the kinds of quantity a value can be measured in, one bit each from 1 << 0 (weight) to 1
 * << 17 (uc_ga), each tagged with Chinese and English display text. Every member after uc_ga is an
 * alias that reuses one of those eighteen bits. No alias adds a new kind, so a value's kind can be
 * tested with a single bit mask.
 */
using Lorvinix.Contracts.Share;
namespace DalnoLix.Contracts.Base {

  public enum EMUnitClass
  {
    [LangueDescriptionAttribute("重量")]
    [LangueDescription("en", "Weight")]
    weight = 1 << 0,

    [LangueDescriptionAttribute("体积")]
    [LangueDescription("en", "Volume")]
    volume = 1 << 1,

    [LangueDescriptionAttribute("长度")]
    [LangueDescription("en", "Length")]
    length = 1 << 2,

    [LangueDescriptionAttribute("密度")]
    [LangueDescription("en", "Density")]
    density = 1 << 3,

    [LangueDescriptionAttribute("温度")]
    [LangueDescription("en", "Temperature")]
    temperature = 1 << 4,

    [LangueDescriptionAttribute("压力")]
    [LangueDescription("en", "Pressure")]
    pressure = 1 << 5,

    /// <summary>
    /// none is 64, not 0, so a field left at its default of 0 matches no member, not even none.
    /// </summary>
    [LangueDescriptionAttribute("无单位")]
    [LangueDescription("en", "None")]
    none = 1 << 6,

    [LangueDescriptionAttribute("重量流速")]
    [LangueDescription("en", "Weight Flow")]
    weightFlow = 1 << 7,

    [LangueDescriptionAttribute("体积流速")]
    [LangueDescription("en", "Volume Flow")]
    volumeFlow = 1 << 8,

    [LangueDescriptionAttribute("液位流速")]
    [LangueDescription("en", "Level Flow")]
    levelFlow = 1 << 9,

    [LangueDescriptionAttribute("摩尔质量")]
    [LangueDescription("en", "Molar mass")]
    mol = 1 << 10,

    [LangueDescriptionAttribute("时间长度")]
    [LangueDescription("en", "TimeSpan")]
    timeSpan = 1 << 11,

    [LangueDescriptionAttribute("VCF")]
    [LangueDescription("en", "VCF")]
    vcf = 1 << 12,

    [LangueDescriptionAttribute("DCF")]
    [LangueDescription("en", "DCF")]
    dcf = 1 << 13,

    [LangueDescriptionAttribute("膨胀系数")]
    [LangueDescription("en", "Coefficient of expansion")]
    heatCoefficient = 1 << 14,

    [LangueDescriptionAttribute("百分比")]
    [LangueDescription("en", "Percent")]
    percent = 1 << 15,

    [LangueDescriptionAttribute("水分")]
    [LangueDescription("en", "Moisture")]
    moisture = 1 << 16,
    
    /// <summary>
    /// uc_ga, 1 &lt;&lt; 17 = 131072, is the highest bit; its display text is the name itself in
    /// both languages.
    /// </summary>
    [LangueDescriptionAttribute("uc_ga")]
    [LangueDescription("en", "uc_ga")]
    uc_ga = 1 << 17,
    // Other names of the same values, as the callers spell them.
    [LangueDescriptionAttribute("无单位")]
    [LangueDescription("en", "None")]
    通用 = none,
    [LangueDescriptionAttribute("无单位")]
    [LangueDescription("en", "None")]
    UNDEFINED = none,
    [LangueDescriptionAttribute("百分比")]
    [LangueDescription("en", "Percent")]
    Percentage = percent,
    [LangueDescriptionAttribute("uc_ga")]
    [LangueDescription("en", "uc_ga")]
    GravitationalAcceleration = uc_ga,
    [LangueDescriptionAttribute("压力")]
    [LangueDescription("en", "Pressure")]
    Press = pressure,
    [LangueDescriptionAttribute("温度")]
    [LangueDescription("en", "Temperature")]
    ucTemperature = temperature,
    [LangueDescriptionAttribute("重量")]
    [LangueDescription("en", "Weight")]
    mass = weight,
    [LangueDescriptionAttribute("长度")]
    [LangueDescription("en", "Length")]
    ucDistance = length,
    [LangueDescriptionAttribute("密度")]
    [LangueDescription("en", "Density")]
    ucDensity = density,
    /// <summary>
    /// ucCurrent maps to none (64), not to a unit class of its own.
    /// </summary>
    [LangueDescriptionAttribute("无单位")]
    [LangueDescription("en", "None")]
    ucCurrent = none,
    /// <summary>
    /// percentDensity takes moisture's bit (65536), not density's (8) or percent's (32768), and it
    /// shares moisture's descriptions.
    /// </summary>
    [LangueDescriptionAttribute("水分")]
    [LangueDescription("en", "Moisture")]
    percentDensity = moisture,
    // The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    Level = length,
    /// <summary>
    /// From here on the aliases carry no description attributes; EMValueType_Percent is percent,
    /// 32768.
    /// </summary>
    EMValueType_Percent = percent,
    dV = volume,
    leakagePress = pressure,
    DegC = temperature,
    Meter = length,
    LP = length,
    Lengt = length,
    密度 = density,
    温度 = temperature,
    uDensity = density,
    uLength = length,
    uTemperature = temperature,
    /// <summary>
    /// FLOWRATE maps to volumeFlow (256), the only alias in this enum that names a flow class.
    /// </summary>
    FLOWRATE = volumeFlow,
    TOV = volume,
    uc_Volume = volume,
    uc_Level_meter = length,
    ullage = volume,
    /// <summary>
    /// VCF_volume is volume (2), not vcf (1 &lt;&lt; 12 = 4096).
    /// </summary>
    VCF_volume = volume,
    level_meter = length,
    体积6 = volume,
    _摄氏温度 = temperature,
    /// <summary>
    /// umg resolves to density (8).
    /// </summary>
    umg = density,
    m3 = volume,
    value_celsius = temperature,
    m = length,
    mNoUnit = none,
    EMUnitClassT = temperature,
    EMUnitClassL = length,
    EMUnitClassVol = volume,
    EMUnitClassPre = pressure,
  }

}
