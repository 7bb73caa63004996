using Lorvinix.Contracts.Share;
using System.Collections.Generic;


namespace DalnoLix.Contracts.Base
{
    /// <summary>
    /// Host services handed to modules: timer, messages, users, configuration storage and logging.
    /// </summary>
    public interface IHostBasics : IContractBase
    {
        /// <summary>
        /// 获取系统计时器
        /// </summary>
        /// <returns></returns>
        ISystemTimer getSystemTimer { get; }
        /// <summary>
        /// 获取消息中心
        /// </summary>
        IMessageCenter getMessageCenter { get; }

        /// <summary>
        /// 返回是否是服务器环境true--是服务器，false--客户端
        /// </summary>
        /// <returns></returns>
        bool IsDalnoLixMaster();
        /// <summary>
        /// 是否是数据库服务器,是本主机调用，否
        /// </summary>
        /// <returns></returns>
        bool IsDBServer();
        /// <summary>
        /// 取得用户管理类
        /// </summary>
        /// <returns></returns>
        IUserManager getUserManager();
        /// <summary>
        /// Gives access to supplier records through IProductOwnerManager.
        /// </summary>
        IProductOwnerManager getProductOwnerManager();
        /// <summary>
        /// 取得当前授权的产品列表
        /// </summary>
        /// <returns> </returns>
        IList<IProductEntity> getProductList();

        /// <summary>
        /// 获取全局配置文件
        /// </summary>
        /// <param name="pPropertyName"></param>
        /// <returns></returns>
        string getGlobalProperty(string pPropertyName);

        /// <summary>
        /// Gets the configs.
        /// </summary>
        /// <typeparam name="T"></typeparam>
        /// <param name="pKeyGID">KeyGID.</param>
        /// <param name="pConfigName">Name of the config.</param>
        /// <returns></returns>
        ISuccessFailResult<T> loadConfig<T>(System.Guid pKeyGID, string pConfigName) where T : IAppConfigData, new();

        /// <summary>
        /// Saves the configs.
        /// </summary>
        /// <typeparam name="T"></typeparam>
        /// <param name="pKeyGID">KeyGID.</param>
        /// <param name="pConfigName">Name of the config.</param>
        /// <param name="pConfig">The p config.</param>
        /// <returns></returns>
        ISuccessFailResult saveConfig<T>(System.Guid pKeyGID, string pConfigName, T pConfig) where T : IAppConfigData, new();

        /// <summary>
        /// Gets the configs.
        /// </summary>
        /// <param name="pKeyGID">KeyGID.</param>
        /// <param name="pConfigName">Name of the config.</param>
        /// <returns></returns>
        ISuccessFailResult<IAppDataStorageDictionaryConfig> loadConfig(System.Guid pKeyGID, string pConfigName);

        /// <summary>
        /// Saves the configs.
        /// </summary>
        /// <param name="pKeyGID">KeyGID.</param>
        /// <param name="pConfigName">Name of the config.</param>
        /// <param name="pConfig">The p config.</param>
        /// <returns></returns>
        ISuccessFailResult saveConfig(System.Guid pKeyGID, string pConfigName, IAppDataStorageDictionaryConfig pConfig);

        /// <summary>
        /// 取得连接服务器对象
        /// </summary>
        /// <returns></returns>
        ISuccessFailResult<IConnectionProvider> getConnectionProvider();
        /// <summary>
        /// Saves the debug log (use in the mfg plugins).
        /// </summary>
        /// <param name="pSender">The p sender.</param>
        /// <param name="exp">The EXP.</param>
        /// <param name="pSourceInfo">The p source info.</param>
        void saveDebugLog(object pSender, System.Exception exp, string pSourceInfo);

        /// <summary>
        /// Saves the debug log (use in the mfg plugins).
        /// </summary>
        /// <param name="pSender">The p sender.</param>
        /// <param name="pInfo">The p info.</param>
        /// <param name="pSourceInfo">The p source info.</param>
        void saveDebugLog(object pSender, string  pInfo, string pSourceInfo);

        /// <summary>
        /// Determines whether <![CDATA[this instance is halt]]>.
        /// </summary>
        /// <returns><c>true</c> because of <![CDATA[this instance is halt]]>; otherwise, <c>false</c>.</returns>
        bool isHalt();

        /// <summary>
        /// Adds the user log.
        /// </summary>
        /// <param name="pType">Type of the p.</param>
        /// <param name="pModule">The p module.</param>
        /// <param name="pLogTitle">The p log title.</param>
        void addUserLog(EMLogType pType, ExtendModuleEnum pModule, string pLogTitle);

        /// <summary>
        /// Adds the user log.
        /// </summary>
        /// <param name="pType">Type of the p.</param>
        /// <param name="pModule">The p module.</param>
        /// <param name="pLogTitle">The p log title.</param>
        /// <param name="pAccessUser">The p access user which default value is getUser.auser_name.</param>
        /// <param name="pOldValue">The p old value.</param>
        /// <param name="pNewValue">The p new value.</param>
        void addUserLog(EMLogType pType, ExtendModuleEnum pModule, string pLogTitle, string pAccessUser,
            string pOldValue, string pNewValue);
  

        /// <summary>
        /// Adds the system log.
        /// </summary>
        /// <param name="pType">Type of the p.</param>
        /// <param name="pModule">The p module.</param>
        /// <param name="pLogTitle">The p log title.</param>
        /// <returns></returns>
        void addSystemLog(EMLogType pType, ExtendModuleEnum pModule, string pLogTitle);

        /// <summary>
        /// Adds the message.
        /// </summary>
        /// <param name="pMessage">The p message.</param>
        /// <param name="pClassGID">The p class GID.</param>
        /// <param name="pType">Type of the p.</param>
        /// <param name="pShowLocation">The p show location.</param>
        /// <param name="pAutoCloseSecond">The p auto close second.</param>
        void addMessage(string pMessage, System.Guid pClassGID, EMMessageStatus pType,
            EMGlobalMessageShowLocation pShowLocation, int pAutoCloseSecond = 30);

        /// <summary>
        /// Adds the message.
        /// </summary>
        /// <param name="pMessage">The p message.</param>
        /// <param name="pType">Type of the p.</param>
        /// <param name="pShowLocation">The p show location.</param>
        /// <param name="pAutoCloseSecond">The p auto close second.</param>
        void addMessage(string pMessage, EMMessageStatus pType, EMGlobalMessageShowLocation pShowLocation, int pAutoCloseSecond = 30);

        /// <summary>
        /// Adds the message.
        /// </summary>
        /// <param name="pMessage">The p message.</param>
        /// <param name="pType">Type of the p.</param>
        void addMessage(string pMessage, EMMessageStatus pType);

        /// <summary>
        /// Adds the box message.
        /// </summary>
        /// <param name="pMessage">The p message.</param>
        /// <param name="pType">Type of the p.</param>
        /// <param name="pAutoCloseSecond">The p auto close second.</param>
        void addBoxMessage(string pMessage, EMMessageStatus pType, int pAutoCloseSecond = 30);

        /// <summary>
        /// 全局的资源授权加载类
        /// </summary>
        ILoadProxy mLoadProxy { get; }
    }
}
