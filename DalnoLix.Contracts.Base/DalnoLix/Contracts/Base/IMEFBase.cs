using Lorvinix.Contracts.Share;
using System;

namespace DalnoLix.Contracts.Base
{
    /// <summary>
    /// Base contract for loaded plug-in modules. It is IDisposable, so its owner must dispose each
    /// module.
    /// </summary>
    public interface IMEFBase : IDisposable
    {
        /// <summary>
        /// MEF名
        /// </summary>
        string mMEFName { get; }

        /// <summary>
        /// 作者
        /// </summary>
        string mMEFPublisher { get; }

        /// <summary>
        /// 版本
        /// </summary>
        string mVersion { get; }

        /// <summary>
        /// 信息
        /// </summary>
        string mDescription { get; }

        /// <summary>
        /// 绑定到程序集之后自动设置路径
        /// </summary>
        string mFilePath { get; }
        #region 事件接口
        /// <summary>
        /// Raised when the module's configuration changes.
        /// </summary>
        event EventHandler eConfigChanged;
        /// <summary>
        /// Sends help text together with its message status to the host.
        /// </summary>
        event EventHandler<TwoEventArgs<string, EMMessageStatus>> eHelpInfo;

        #endregion

        /// <summary>
        /// 检查准备情况
        /// </summary>
        /// <returns></returns>
        IYesNoResult checkReady();
        /// <summary>
        /// 停用模块
        /// </summary>
        /// <returns></returns>
        ISuccessFailResult disable();
        /// <summary>
        /// 启用模块
        /// </summary>
        /// <returns></returns>
        ISuccessFailResult enable();
        /// <summary>
        /// Closings
        /// </summary>
        /// <returns></returns>
        IOKCancelResult closeing();
        /// <summary>
        /// 正常关闭或报警引起关闭
        /// </summary>
        /// <returns></returns>
        ISuccessFailResult close();
    }
}
