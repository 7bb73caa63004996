using Lorvinix.Contracts.Share;

namespace DalnoLix.Contracts.Base.V1
{
    /// <summary>
    /// Each lookup returns a success or failure result instead of throwing. Callers should check
    /// the result before they read the value.
    /// </summary>
    public interface IUnitManagerV1 : IUnitManager
    {
        /// <summary>
        /// 根据界面对象的单位类型获取最大值
        /// </summary>
        /// <param name="pUnitClass">界面单位类型</param>
        /// <returns></returns>
        ISuccessFailResult<decimal> getUIUnitMaxValue(EMUnitClass pUnitClass);

        /// <summary>
        /// 根据界面对象的单位类型获取最小值
        /// </summary>
        /// <param name="pUnitClass">界面单位类型</param>
        /// <returns></returns>
        ISuccessFailResult<decimal> getUIUnitMinValue(EMUnitClass pUnitClass);

        /// <summary>
        /// 根据界面对象的单位类型获取区间最大值
        /// </summary>
        /// <param name="pUnitClass">界面单位类型</param>
        /// <returns></returns>
        ISuccessFailResult<decimal> getUIUnitMaxIntervalValue(EMUnitClass pUnitClass);

        /// <summary>
        /// 根据界面对象的单位类型获取区间最小值
        /// </summary>
        /// <param name="pUnitClass">界面单位类型</param>
        /// <returns></returns>
        ISuccessFailResult<decimal> getUIUnitMinIntervalValue(EMUnitClass pUnitClass);
    }
}
