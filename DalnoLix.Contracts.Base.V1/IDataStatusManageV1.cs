using Lorvinix.Contracts.Share;

namespace DalnoLix.Contracts.Base.V1
{
    /// <summary>
    /// 数据状态处理
    /// </summary>
    public interface IDataStatusManageV1 : IDataStatusManage
    {
        /// <summary>
        /// 设置更新数据,更新失败返回原值,更新成功返回None时间对象GUID
        /// </summary>
        /// <param name="pOldValue">原先value</param>
        /// <param name="pNewValue">当前值</param>
        /// <returns></returns>
        ISuccessFailResult setValueOnly(ref decimal? pOldValue, decimal? pNewValue);
    }
}
