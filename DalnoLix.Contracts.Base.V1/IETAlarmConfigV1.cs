using Lorvinix.Contracts.Share;

namespace DalnoLix.Contracts.Base.V1
{
    /// <summary>
    /// Alarm settings in V1 form. The "new" members hide the base members and return V1 types
    /// instead.
    /// </summary>
    public interface IETAlarmConfigV1 : IETAlarmConfig
    {
        /// <summary>
        /// 报警类型枚举: 为报警数据的报警类型且为V1版本报警类型、这里指需要的具备的报警类型
        /// </summary>
        new EnumAlertTypeV1 fAlertType { get; set; }
        /// <summary>
        /// 获取报警的类型
        /// </summary>
        EnumAlertTypeV1 mAlertTypeEnum { get; }
        /// <summary>
        /// 报警定义
        /// </summary>
        new IAlertFieldDefindV1 mAlertFieldDefind { get; set; }
    }
}
