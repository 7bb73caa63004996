using Lorvinix.Contracts.Share;
namespace DalnoLix.Contracts.Base {
  /// <summary>
  /// Each log type occupies one bit, from 1 (unknown) to 8192 (export), so a filter can OR several
  /// types. The member names and the attached descriptions do not always agree: unknown is labelled
  /// "Other"/其他, fault is labelled 故障失败, and comm is labelled "Common"/常规. Its doc comment,
  /// however, says 其他. export is the only member using LangueDescription for the Chinese text
  /// rather than LangueDescriptionAttribute. Both refer to the same attribute class, since C# drops
  /// the suffix.
  /// </summary>
  public enum EMLogType {
    /// <summary>
    /// 未知
    /// </summary>
    [LangueDescriptionAttribute("其他")]
    [LangueDescription("en", "Other")]
    unknown = 1<<0,
    /// <summary>
    /// 安全日志
    /// </summary>
    [LangueDescriptionAttribute("安全")]
    [LangueDescription("en", "Security")]
    security = 1 << 1,
    /// <summary>
    /// 新增
    /// </summary>
    [LangueDescriptionAttribute("新增")]
    [LangueDescription("en", "Add")]
    add = 1<<2,
    /// <summary>
    /// 修改
    /// </summary>
    [LangueDescriptionAttribute("修改")]
    [LangueDescription("en", "Modify")]
    modify = 1<<3,
    /// <summary>
    /// 删除
    /// </summary>
    [LangueDescriptionAttribute("删除")]
    [LangueDescription("en", "Delete")]
    delete = 1<<4,
    /// <summary>
    /// 系统升级
    /// </summary>
    [LangueDescriptionAttribute("升级")]
    [LangueDescription("en", "Update")]
    updateSys = 1<<5,
    /// <summary>
    /// 备份
    /// </summary>
    [LangueDescriptionAttribute("备份")]
    [LangueDescription("en", "Bakup")]
    backup = 1<<6,
    /// <summary>
    /// 查看
    /// </summary>
    [LangueDescriptionAttribute("查看")]
    [LangueDescription("en", "View")]
    view = 1<<7,
    /// <summary>
    /// 确认
    /// </summary>
    [LangueDescriptionAttribute("确认")]
    [LangueDescription("en", "Confirm")]
    confirm = 1<<8,
    /// <summary>
    /// 失败
    /// </summary>
    [LangueDescriptionAttribute("故障失败")]
    [LangueDescription("en", "Fault")]
    fault = 1 << 9,
    /// <summary>
    /// 其他
    /// </summary>
    [LangueDescriptionAttribute("常规")]
    [LangueDescription("en", "Common")]
    comm = 1 << 10,
    /// <summary>
    /// 定时任务
    /// </summary>
    [LangueDescriptionAttribute("定时任务")]
    [LangueDescription("en", "Timer")]
    timer = 1 << 11,
    /// <summary>
    ///作业
    /// </summary>
    [LangueDescriptionAttribute("作业")]
    [LangueDescription("en", "Task")]
    task = 1 << 12,
    /// <summary>
    /// 数据输出
    /// </summary>
    [LangueDescription("数据输出")]
    [LangueDescription("en", "DataExport")]
    export = 1<<13,
    // Other names of the same values, as the callers spell them.
    [LangueDescriptionAttribute("修改")]
    [LangueDescription("en", "Modify")]
    LOG_MODIFY = modify,
    [LangueDescriptionAttribute("删除")]
    [LangueDescription("en", "Delete")]
    LOG_DELETE = delete,
    [LangueDescriptionAttribute("修改")]
    [LangueDescription("en", "Modify")]
    EMInnerModel = modify,
    [LangueDescriptionAttribute("删除")]
    [LangueDescription("en", "Delete")]
    EMDelete = delete,
    // The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    Update = updateSys,
    Notice = unknown,
  }

}
