using Lorvinix.Contracts.Share;
using System;

namespace DalnoLix.Contracts.Base
{
    /// <summary>
    /// 供应商信息
    /// </summary>
    public interface IProductOwner
    {
        /// <summary>
        /// 详细地址
        /// </summary>
        string Address { get; set; }

        /// <summary>
        /// 银行账号
        /// </summary>
        string Bankaccount { get; set; }

        /// <summary>
        /// 开户行名称
        /// </summary>
        string Bankname { get; set; }

        /// <summary>
        /// 工商注册号
        /// </summary>
        string Businessregid { get; set; }

        /// <summary>
        /// 联系人
        /// </summary>
        string Contactperson { get; set; }

        /// <summary>
        /// 电子邮件
        /// </summary>
        string Email { get; set; }

        /// <summary>
        /// Start of the supplier's authorised period.
        /// </summary>
        DateTime fBeginTime { get; set; }

        /// <summary>
        /// End of the supplier's authorised period.
        /// </summary>
        DateTime fEndTime { get; set; }

        /// <summary>
        /// Rights granted to the supplier, held as text.
        /// </summary>
        string fRight { get; set; }

        /// <summary>
        /// 最新操作时间
        /// </summary>
        DateTime Operatetime { get; set; }

        /// <summary>
        /// 操作员标识
        /// </summary>
        string Operatorid { get; set; }

        /// <summary>
        /// 其他联系方式
        /// </summary>
        string OtherContactMode { get; set; }

        /// <summary>
        /// 供应商的密码
        /// </summary>
        string Password { get; set; }

        /// <summary>
        /// 邮政编码
        /// </summary>
        string Postcode { get; set; }

        /// <summary>
        /// 8位随机字母数字 供应商的唯一标识
        /// </summary>
        string ProviderID { get; set; }

        /// <summary>
        /// 供应商名称
        /// </summary>
        string ProviderName { get; set; }

        /// <summary>
        /// 供应商简称
        /// </summary>
        string Providershortname { get; set; }

        /// <summary>
        /// 备注
        /// </summary>
        string Remark { get; set; }

        /// <summary>
        /// 状态,1启用/5完成/10取消/noneOrAll
        /// </summary>
        StatusEnum State { get; set; }

        /// <summary>
        /// 税收登记号
        /// </summary>
        string Taxid { get; set; }

        /// <summary>
        /// 纳税人标识
        /// </summary>
        string Taxregid { get; set; }

        /// <summary>
        /// 供应商联系电话
        /// </summary>
        string Telno { get; set; }
    }
}
