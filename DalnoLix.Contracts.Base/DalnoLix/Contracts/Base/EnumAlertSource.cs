using Lorvinix.Contracts.Share;
namespace DalnoLix.Contracts.Base {
  /// <summary>
  /// 报警来源类型 枚举类型
  /// </summary>
  public enum EnumAlertSource {
    /// <summary>
    /// 应用程序系统
    /// </summary>
    applicationSystem = 1 << 0,
    /// <summary>
    /// 仪表
    /// </summary>
    instrument = 1 << 1,
    /// <summary>
    /// 用户自定义
    /// </summary>
    userDefined = 1 << 2,
    // The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    mUserDefine = userDefined,
    mService = applicationSystem,
    mTankMonitor = instrument,
  }
}
