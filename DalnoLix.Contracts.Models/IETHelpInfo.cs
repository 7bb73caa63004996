using DalnoLix.Contracts.Base;
using System;

namespace DalnoLix.Contracts.Models
{
    /// <summary>
    /// IETHelpInfo 消息帮助提示
    /// </summary>
    public interface IETHelpInfo
    {
        /// <summary>
        /// 自动关闭秒 由界面判断
        /// </summary>
        int mAutoCloseSecond { get; set; }

        /// <summary>
        /// 产生帮助数据时间
        /// </summary>
        DateTime mCreateTime { get; set; }

        /// <summary>
        /// 消息状态（I=正常/W=警告/E=错误）
        /// </summary>
        EMMessageStatus mStatus { get; set; }

        /// <summary>
        /// 消息序号
        /// </summary>
        Guid mKey { get; set; }

        /// <summary>
        /// 最后消息存储
        /// </summary>
        string mMessage { get; set; }
    }
}
