/*
 * Describes a plugin entry through six read-write properties: name, publisher, version,
 * description, file path and an enabled flag.
 */
namespace DalnoLix.Contracts.Base
{
    public interface IPluginManagerItem
    {
        #region 接口属性
        string mName { get; set; }
        string mPublisher { get; set; }
        string mVersion { get; set; }
        string mDescription { get; set; }
        string mFilePath { get; set; }
        bool mEnable { get; set; }
        #endregion
    }
}
