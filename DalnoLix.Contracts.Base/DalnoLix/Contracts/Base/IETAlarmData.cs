using Lorvinix.Contracts.Share;
using System;

namespace DalnoLix.Contracts.Base
{
    /// <summary>
    /// 实时报警数据
    /// </summary>
    public interface IETAlarmData
    {
        /// <summary>
        /// 报警信息描述
        /// </summary>
        string fAlertContent { get; set; }

        /// <summary>
        /// 报警实体
        /// </summary>
        string fAlertEntity { get; set; }

        /// <summary>
        /// 报警信息来源
        /// </summary>
        EnumAlertSource fAlertSource { get; set; }

        /// <summary>
        /// 备忘或主题
        /// </summary>
        string fAlertSubject { get; set; }

        /// <summary>
        /// 报警时间
        /// </summary>
        DateTime fAlertTime { get; set; }

        /// <summary>
        /// 报警名称
        /// </summary>
        EnumAlertType fAlertType { get; set; }

        /// <summary>
        /// 报警最新更新时间
        /// </summary>
        DateTime fAlertUpdateTime { get; set; }

        /// <summary>
        /// 报警值
        /// </summary>
        string fAlertValue { get; set; }

        /// <summary>
        /// 所属的实体类型GUID
        /// </summary>
        Guid fClassGID { get; set; }

        /// <summary>
        /// 操作人
        /// </summary>
        string fCurrentUser { get; set; }

        /// <summary>
        /// 数字标识GUID
        /// </summary>
        Guid fGID { get; set; }

        /// <summary>
        /// 实体名称
        /// </summary>
        string fObjectName { get; set; }

        /// <summary>
        /// 报警实体GUID,如对应的质量流表GUID
        /// </summary>
        Guid fObjGID { get; set; }

        /// <summary>
        /// 备注
        /// </summary>
        string fReplyContent { get; set; }

        /// <summary>
        /// 操作时间
        /// </summary>
        DateTime freplyTime { get; set; }

        /// <summary>
        /// 操作人
        /// </summary>
        string fReplyUser { get; set; }

        /// <summary>
        /// 处理状态
        /// </summary>
        StatusEnum fStatus { get; set; }

        /// <summary>
        /// 报警代码
        /// </summary>
        /// <returns></returns>
        string mAlertCode();
    }
}
