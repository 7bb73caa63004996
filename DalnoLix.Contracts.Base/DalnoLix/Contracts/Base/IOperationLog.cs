using Lorvinix.Contracts.Share;
using System.Collections;
using System.Collections.Generic;

namespace DalnoLix.Contracts.Base
{
    /// <summary>
    /// 操作日志写入、查询接口
    /// </summary>
    public interface IOperationLog
    {
        /// <summary>
        /// 添加用户类型的日志
        /// </summary>
        /// <param name="pType">操作类型</param>
        /// <param name="pModule">日志的模块类型</param>
        /// <param name="pLogTitle">日志注释</param>
        void addUserLog(EMLogType pType, ExtendModuleEnum pModule, string pLogTitle);

        /// <summary>
        /// 添加用户类型的日志信息
        /// </summary>
        /// <param name="pType">操作类型</param>
        /// <param name="pModule">日志的模块类型</param>
        /// <param name="pLogTitle">日志注释</param>
        /// <param name="pLogDictionary">差异信息字典</param>
        void addUserLog(EMLogType pType, ExtendModuleEnum pModule, string pLogTitle, IDictionary pLogDictionary);

        /// <summary>
        /// 添加用户类型的日志信息
        /// </summary>
        /// <param name="pType">操作类型</param>
        /// <param name="pModule">日志的模块类型</param>
        /// <param name="pLogTitle">日志注释</param>
        /// <param name="pLogDetail">差异信息文本</param>
        void addUserLog(EMLogType pType, ExtendModuleEnum pModule, string pLogTitle, string pLogDetail);

        /// <summary>
        /// 添加一个用户操作的日志信息
        /// </summary>
        /// <param name="pType">操作类型枚举变量</param>
        /// <param name="pModule">操作的模块枚举变量</param>
        /// <param name="pLogTitle">日志的注释字符串</param>
        /// <param name="pAccessUser">访问日志的用户名</param>
        /// <param name="pOldValue">旧值</param>
        /// <param name="pNewValue">新值</param>
        void addUserLog(EMLogType pType, ExtendModuleEnum pModule, string pLogTitle, string pAccessUser, string pOldValue, string pNewValue);

        /// <summary>
        /// 添加一个系统操作的日志信息
        /// </summary>
        /// <param name="pType">系统的日志操作类型</param>
        /// <param name="pModule">被操作的日志模块</param>
        /// <param name="pLogTitle">日志标题</param>
        void addSystemLog(EMLogType pType, ExtendModuleEnum pModule, string pLogTitle);

        /// <summary>
        /// Adds the log.
        /// </summary>
        /// <param name="pType">Type of the p.</param>
        /// <param name="pModule">The p module.</param>
        /// <param name="pLogTitle">The p log title.</param>
        /// <param name="pAccessUser">The p access user.</param>
        void addLog(EMLogType pType, ExtendModuleEnum pModule, string pLogTitle, string pAccessUser);

        /// <summary>
        /// Adds the log.
        /// </summary>
        /// <param name="pType">Type of the p.</param>
        /// <param name="pModule">The p module.</param>
        /// <param name="pLogTitle">The p log title.</param>
        /// <param name="pAccessUser">The p access user.</param>
        /// <param name="pLogDictionary">The p dictionary.</param>
        void addLog(EMLogType pType, ExtendModuleEnum pModule, string pLogTitle, string pAccessUser, IDictionary pLogDictionary);

        /// <summary>
        /// 取得日志信息
        /// </summary>
        /// <param name="pLogType">日志的类别，为none取所有</param>
        /// <param name="pModule">日志的模块，为none则取所有</param>
        /// <param name="pRecordNumLimit">默认为100条，即pRecordNum小于0时取全部</param>
        /// <returns></returns>
        ISuccessFailResult<List<IETOperationLog>> getOperationLogList(EMLogType pLogType, ExtendModuleEnum pModule, int pRecordNumLimit = 100);

        /// <summary>
        /// 添加日志的字语句字段
        /// </summary>
        /// <param name="pType">日志的类别</param>
        /// <param name="pModule">日志的模块</param>
        /// <param name="pLogTitle">日志标题</param>
        /// <param name="pAccessUser">访问日志的用户名</param>
        /// <param name="pValue">日志内容文本</param>
        void addLog(EMLogType pType, ExtendModuleEnum pModule, string pLogTitle, string pAccessUser, string pValue);

        /// <summary>
        /// 将一个文本的字语句变为一个包含差异的字典
        /// </summary>
        /// <param name="pDetail">所有文本信息，数量必须是偶数</param>
        /// <returns>返回字典</returns>
        ISuccessFailResult<IDictionary> createIDictionary(params string[] pDetail);
    }
}
