namespace DalnoLix.Contracts.Base {
  /// <summary>
  /// common is declared before its operands but still equals manager | sendMonitor = 3.
  /// tankMonitorFacade is bit 3 (8) and tankMonitorLNG is bit 5 (32), so the bits do not follow
  /// declaration order. Testing a module against common with a flag check also matches manager and
  /// sendMonitor alone.
  /// </summary>
  public enum ExtendModuleEnum {
    /// <summary>
    /// 公共的
    /// </summary>
    common = manager | sendMonitor,
    /// <summary>
    /// 管理模块
    /// </summary>
    manager = 1 << 0,
    /// <summary>
    /// 发运监控
    /// </summary>
    sendMonitor = 1 << 1,
    /// <summary>
    /// 水尺监控
    /// </summary>
    tankMonitor = 1 << 2,
    /// <summary>
    /// LNG水尺
    /// </summary>
    tankMonitorLNG = 1 << 5,

    /// <summary>
    /// 门面水尺监控：将LNG水尺和普通水尺通过这其进行综合输出
    /// </summary>
    tankMonitorFacade = 1 << 3,
    /// <summary>
    /// web模块
    /// </summary>
    webModule = 1 << 4,

    /// <summary>
    /// 插件模块
    /// </summary>
    plugin = 1<< 6,
    // Other names of the same values, as the callers spell them.
    Comm = common,
    ESSManager = manager,
    DeliveryMonitor = sendMonitor,
    LNGTankMonitor = tankMonitorLNG,
    Module_CacheConfig = plugin,
    Common_Config_Extend = plugin,
    // The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    eHimsAmd = tankMonitor,
    Tank = tankMonitor,
    Config = common,
    ProductTankMonitor = tankMonitor,
  }
}
