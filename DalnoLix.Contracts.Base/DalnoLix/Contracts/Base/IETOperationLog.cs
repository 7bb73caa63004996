using System;

namespace DalnoLix.Contracts.Base
{
    /// <summary>
    /// 操作日志
    /// </summary>
    public interface IETOperationLog
    {
        /// <summary>
        /// 日志详情  xml数据
        /// </summary>
        string fLogDetail { get; set; }

        /// <summary>
        /// 自增主键
        /// </summary>
        long fLogID { get; set; }

        /// <summary>
        /// 日志模块,模块不同CRUD功能则不同
        /// </summary>
        ExtendModuleEnum fLogModule { get; set; }

        /// <summary>
        /// 记录时间
        /// </summary>
        DateTime fLogTime { get; set; }

        /// <summary>
        /// 日志的名称
        /// </summary>
        string fLogTitle { get; set; }

        /// <summary>
        /// 操作类型，非常重要，与状态类有效
        /// </summary>
        EMLogType fLogType { get; set; }

        /// <summary>
        /// 操作用户
        /// </summary>
        string fLogUser { get; set; }
    }
}
