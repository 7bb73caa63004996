/*
 * Contract for reading and writing application settings and connection strings, either globally by
 * key or per ExtendModuleEnum module by setting name. Readers take a default value, and
 * getModuleSettingValue is overloaded on that default's type. The argument's type therefore picks
 * the result: true gives bool, 5 gives int, 5.0 gives double, 5m gives decimal, and text gives
 * string.
 */
namespace DalnoLix.Contracts.Base {
  public interface IAppConfigProxy {
    void addAppSetting(string pKey, string pValue);
    void saveAppConfig();
    void saveConnectionString(string key, string connectionString);
    void setAppString(string pKey, string pValue);

    /// <summary>
    /// 设置指定模块的系统参数
    /// </summary>
    /// <param name="pModuleType">可执行体模块</param>
    /// <param name="pSettingName">参数名</param>
    /// <param name="pValue">值</param>
    void setModuleSettingValue(ExtendModuleEnum pModuleType, string pSettingName, string pValue);
    /// <summary>
    /// 返回系统的设置参数值
    /// </summary>
    string getAppString(string pKey, string pDefaultValue);

    /// <summary>
    /// 获取系统布尔类型的参数
    /// </summary>
    bool getModuleSettingValue(ExtendModuleEnum pModuleType, string pSettingName, bool pDefaultValue);

    /// <summary>
    /// 获取系统Double类型的参数
    /// </summary>
    double getModuleSettingValue(ExtendModuleEnum pModuleType, string pSettingName, double pDefaultValue);

    /// <summary>
    /// 获取系统Decimal类型的参数
    /// </summary>
    decimal getModuleSettingValue(ExtendModuleEnum pModuleType, string pSettingName, decimal pDefaultValue);

    /// <summary>
    /// 获取系统int类型方法
    /// </summary>
    int getModuleSettingValue(ExtendModuleEnum pModuleType, string pSettingName, int pDefaultValue);
    /// <summary>
    /// A null default can only convert to string, so getModuleSettingValue(module, name, null)
    /// resolves to this overload.
    /// </summary>
    string getModuleSettingValue(ExtendModuleEnum pModuleType, string pSettingName, string pDefaultValue);

    string readConnectionString(string key, string defaultValue);



  }
}
