/*
 * Redeclares the inherited alert type as the V1 enum.
 */
namespace DalnoLix.Contracts.Base.V1
{
    public interface IAlertFieldDefindV1 : IAlertFieldDefind
    {
        /// <summary>
        /// 报警类型
        /// </summary>
        new EnumAlertTypeV1 mAlertType { get; set; }
    }
}
