using Lorvinix.Contracts.Share;

namespace DalnoLix.Contracts.Base {
  /// <summary>
  /// Progress stages as single bits, 1 through 32; emEnd has the "em" prefix, unlike its
  /// neighbours. Both a Chinese and an English description are attached.
  /// </summary>
  public enum EMDataProgress {
    /// <summary>
    /// 等待
    /// </summary>
    [LangueDescriptionAttribute("等待")]
    [LangueDescription("en", "Waiting")]
    waiting = 1 << 0,
    /// <summary>
    /// 初始化或检查
    /// </summary>
    [LangueDescriptionAttribute("初始化或检查")]
    [LangueDescription("en", "Init Or Check")]
    initOrCheck = 1 << 1,
    /// <summary>
    /// 开始
    /// </summary>
    [LangueDescriptionAttribute("开始")]
    [LangueDescription("en", "Begin")]
    begin = 1 << 2,
    /// <summary>
    /// 忙
    /// </summary>
    [LangueDescriptionAttribute("忙")]
    [LangueDescription("en", "Busy")]
    busy = 1 << 3,
    /// <summary>
    /// 结束
    /// </summary>
    [LangueDescriptionAttribute("结束")]
    [LangueDescription("en", "End")]
    emEnd = 1 << 4,
    /// <summary>
    /// 失败
    /// </summary>
    [LangueDescriptionAttribute("失败")]
    [LangueDescription("en", "Fail")]
    fail = 1 << 5,
    // Other names of the same values, as the callers spell them.
    dpNothing = 0,
    [LangueDescriptionAttribute("失败")]
    [LangueDescription("en", "Fail")]
    dpError = fail,
    [LangueDescriptionAttribute("结束")]
    [LangueDescription("en", "End")]
    dpStop = emEnd,
  }

}
