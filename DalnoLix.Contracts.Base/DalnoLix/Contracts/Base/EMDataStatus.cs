using Lorvinix.Contracts.Share;

namespace DalnoLix.Contracts.Base {


  public enum EMDataStatus {
    /// <summary>
    /// 正常
    /// </summary>
    [LangueDescriptionAttribute("正常")]
    [LangueDescription("en", "Normal")]
    commonStatus =  0x0000001,
    /// <summary>
    /// 手动
    /// </summary>
    [LangueDescriptionAttribute("手工")]
    [LangueDescription("en", "Manual")]
    manualValue = 1 << 1,
    /// <summary>
    /// 超时
    /// </summary>
    [LangueDescriptionAttribute("超时")]
    [LangueDescription("en", "Overtime")]
    overtime = 1 << 2,
    /// <summary>
    /// 异常
    /// </summary>
    [LangueDescriptionAttribute("异常")]
    [LangueDescription("en", "Exception")]
    exceptionValue = 1 << 3,
    /// <summary>
    /// 高报警
    /// </summary>
    [LangueDescriptionAttribute("高报警")]
    [LangueDescription("en", "HA")]
    ha = 1 << 4,
    /// <summary>
    /// 高高报警
    /// </summary>
    [LangueDescriptionAttribute("高高报警")]
    [LangueDescription("en", "HHA")]
    hh = 1 << 5,
    /// <summary>
    /// 低报警
    /// </summary>
    [LangueDescriptionAttribute("低报警")]
    [LangueDescription("en", "LA")]
    la = 1 << 6,
    /// <summary>
    /// 低低报警
    /// </summary>
    [LangueDescriptionAttribute("低低报警")]
    [LangueDescription("en", "LLA")]
    ll = 1 << 7,
    /// <summary>
    /// 超范围
    /// </summary>
    [LangueDescriptionAttribute("超范围")]
    [LangueDescription("en", "Out of scope")]
    outRange = 1 << 8,
    /// <summary>
    /// 锁定
    /// </summary>
    [LangueDescriptionAttribute("锁定")]
    [LangueDescription("en", "Fixed")]
    @fixed = 1 << 11,
    /// <summary>
    /// 无值
    /// </summary>
    [LangueDescriptionAttribute("无值")]
    [LangueDescription("en", "No-value")]
    noneValue = 1 << 9,
    /// <summary>
    /// 禁用
    /// </summary>
    [LangueDescriptionAttribute("禁用")]
    [LangueDescription("en", "Disable")]
    disable = 1 << 10,
    /// <summary>
    /// 断连
    /// </summary>
    [LangueDescriptionAttribute("断连")]
    [LangueDescription("en", "DisConnect")]
    disConnect = 1 << 12,
    /// <summary>
    /// 故障
    /// </summary>
    [LangueDescriptionAttribute("故障")]
    [LangueDescription("en", "Fault")]
    fault = 1 << 13,
    /// <summary>
    /// 多源
    /// </summary>
    [LangueDescriptionAttribute("多源")]
    [LangueDescription("en", "Multi-source")]
    multiSource = 1 << 14,
    /// <summary>
    /// 其他报警
    /// </summary>
    [LangueDescriptionAttribute("其他报警")]
    [LangueDescription("en", "Other alarm")]
    otherAlarm = 1 << 15,
    /// <summary>
    /// 变化过快
    /// </summary>
    [LangueDescriptionAttribute("变化过快")]
    [LangueDescription("en", "Rapid change")]
    changeOver = 1 << 18,
    /// <summary>
    /// 其他
    /// </summary>
    [LangueDescriptionAttribute("其他")]
    [LangueDescription("en", "Other")]
    other = 1 << 16,
    /// <summary>
    /// 忙
    /// </summary>
    [LangueDescriptionAttribute("忙")]
    [LangueDescription("en", "Busy")]
    emBusy = 1 << 17,
    /// <summary>
    /// 活动
    /// </summary>
    [LangueDescriptionAttribute("活动")]
    [LangueDescription("en", "Action")]
    action = 1 << 19,
    /// <summary>
    /// 继承状态
    /// </summary>
    [LangueDescriptionAttribute("继承状态")]
    [LangueDescription("en", "Inherited state")]
    impactStatus = 1 << 20,
    /// <summary>
    /// 来自于仪表
    /// </summary>
    [LangueDescriptionAttribute("来自于仪表")]
    [LangueDescription("en", "From Gauge")]
    fromGauge = 1 << 28,
    /// <summary>
    /// 不可用
    /// </summary>
    [LangueDescriptionAttribute("不可用")]
    [LangueDescription("en", "Unavailable")]
    unavailable = 1 << 29
  }
}
