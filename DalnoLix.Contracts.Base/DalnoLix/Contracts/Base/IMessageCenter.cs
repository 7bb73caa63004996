using Lorvinix.Contracts.Share;
using System;

namespace DalnoLix.Contracts.Base
{
    /// <summary>
    /// 消息中心接口
    /// </summary>
    public interface IMessageCenter
    {
        /// <summary>
        /// 全局提示信息
        /// </summary>
        /// <param name="pMessage">显示信息内容</param>
        /// <param name="pMsgStatus">信息类型</param>
        void addMessage(string pMessage, EMMessageStatus pMsgStatus);

        /// <summary>
        /// 全局提示信息
        /// </summary>
        /// <param name="pMessage">显示信息内容</param>
        /// <param name="pType">信息类型枚举</param>
        /// <param name="pShowLocation">信息显示类型</param>
        void addMessage(string pMessage, EMMessageStatus pType, EMGlobalMessageShowLocation pShowLocation);

        /// <summary>
        /// Adds the message.
        /// </summary>
        /// <param name="pMessage">The p message.</param>
        /// <param name="pType">The p MSG status.</param>
        /// <param name="pShowLocation">Type of the p show.</param>
        /// <param name="pImportanceDegree">The p importance degree.</param>
        void addMessage(string pMessage, EMMessageStatus pType, EMGlobalMessageShowLocation pShowLocation, EMImportanceDegree pImportanceDegree);

        /// <summary>
        /// Adds the message.
        /// </summary>
        /// <param name="pMessage">The p message.</param>
        /// <param name="pType">The p MSG status.</param>
        /// <param name="pShowLocation">Type of the p show.</param>
        /// <param name="pImportanceDegree">The p importance degree.</param>
        /// <param name="pAutoCloseSecond">The p auto close second.</param>
        void addMessage(string pMessage, EMMessageStatus pType, EMGlobalMessageShowLocation pShowLocation, EMImportanceDegree pImportanceDegree, int pAutoCloseSecond);

        /// <summary>
        /// Adds the message.
        /// </summary>
        /// <param name="pMessage">The p message.</param>
        /// <param name="pClassGID">The p class GID.</param>
        /// <param name="pMsgStatus">The p MSG status.</param>
        /// <param name="pShowType">Type of the p show.</param>
        void addMessage(string pMessage, Guid pClassGID, EMMessageStatus pMsgStatus, EMGlobalMessageShowLocation pShowType);

        /// <summary>
        /// Adds the message.
        /// </summary>
        /// <param name="pMessage">The p message.</param>
        /// <param name="pClassGID">The p class GID.</param>
        /// <param name="pMsgStatus">The p MSG status.</param>
        /// <param name="pShowType">Type of the p show.</param>
        /// <param name="pAutoCloseSecond">The p auto close second.</param>
        void addMessage(string pMessage, Guid pClassGID, EMMessageStatus pMsgStatus, EMGlobalMessageShowLocation pShowType, int pAutoCloseSecond);

        /// <summary>
        /// Adds the message base.
        /// </summary>
        /// <param name="pMessage">The p message.</param>
        /// <param name="pClassGID">The p class GID.</param>
        /// <param name="pMsgStatus">The p MSG status.</param>
        /// <param name="pShowType">Type of the p show.</param>
        /// <param name="pImportanceDegree">The p importance degree.</param>
        /// <param name="pAutoCloseSecond">The p auto close second.</param>
        void addMessageBase(string pMessage, Guid pClassGID, EMMessageStatus pMsgStatus,
            EMGlobalMessageShowLocation pShowType, EMImportanceDegree pImportanceDegree,
            Int32 pAutoCloseSecond);

        /// <summary>
        /// 加入信息但是并不保存至数据库
        /// </summary>
        /// <param name="pMessage">要显示的消息</param>
        /// <param name="pType">显示信息的类别</param>
        /// <param name="pShowType">显示的位置类别</param>
        /// <param name="pImportanceDegree">显示消息的级别</param>
        void addNotSaveMessage(string pMessage, EMMessageStatus pType, EMGlobalMessageShowLocation pShowType, EMImportanceDegree pImportanceDegree);

        /// <summary>
        /// 加入信息但是并不保存至数据库
        /// </summary>
        /// <param name="pMessage">要显示的消息</param>
        /// <param name="pType">显示信息的类别</param>
        /// <param name="pShowType">显示的位置类别</param>
        /// <param name="pAutoCloseSecond">自动关闭的时间</param>
        void addNotSaveMessage(string pMessage, EMMessageStatus pType, EMGlobalMessageShowLocation pShowType, int pAutoCloseSecond);

        /// <summary>
        /// 添加一个不保存且显示区信息会自动移去的消息
        /// </summary>
        /// <param name="pMessage">要显示的信息</param>
        /// <param name="pMsgStatus">要显示消息的状态</param>
        /// <param name="pNotShowSecond">要自动移去该条消息的时间间隔，单位是秒</param>
        /// <returns></returns>
        ISuccessFailResult addAutoReductionMessage(string pMessage, EMMessageStatus pMsgStatus, Int32 pNotShowSecond = 30);
        /// <summary>
        /// Shows a box message. pAutoCloseSecond is in seconds and has no default here.
        /// </summary>
        void addBoxMessage(string pMessage, EMMessageStatus pType, Int32 pAutoCloseSecond);
        /// <summary>
        /// Box message tagged with a class GID, so the source can be identified.
        /// </summary>
        void addBoxMessage(string pMessage, Guid pClassGID, EMMessageStatus pType, int pAutoCloseSecond);
    }
}
