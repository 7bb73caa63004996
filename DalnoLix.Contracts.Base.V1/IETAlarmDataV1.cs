/*
 * Alarm data contract that hides the inherited alert type with the V1 enum.
 */
using Lorvinix.Contracts.Share;

namespace DalnoLix.Contracts.Base.V1
{
    public interface IETAlarmDataV1 : IETAlarmData
    {
        /// <summary>
        /// 1.0的报警类型: 适用于V1版本
        /// </summary>
        new EnumAlertTypeV1 fAlertType { get; set; }
    }
}
