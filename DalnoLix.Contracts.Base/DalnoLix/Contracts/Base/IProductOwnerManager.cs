using Lorvinix.Contracts.Share;
using System.Collections.Generic;

namespace DalnoLix.Contracts.Base
{
    /// <summary>
    /// Looks up supplier records. Results come wrapped in ISuccessFailResult, so callers must check
    /// for success.
    /// </summary>
    public interface IProductOwnerManager
    {
        /// <summary>
        /// 根据供应商唯一ID取得供应商对象
        /// </summary>
        /// <param name="pOwnerID"> 供应商的8位标示符</param>
        /// <returns></returns>
        ISuccessFailResult<IProductOwner> getProductOwnerByID(string pOwnerID);

        /// <summary>
        /// 按名称取得列表
        /// </summary>
        /// <param name="pOwnerName"> 供应商名称</param>
        /// <returns></returns>
        ISuccessFailResult<IProductOwner> getProductOwnerByName(string pOwnerName);

        /// <summary>
        /// 获取所有可用供应商列表
        /// </summary>
        /// <returns></returns>
        ISuccessFailResult<IList<IProductOwner>> getAllProductOwner();

        /// <summary>
        /// 按状态取得供应商列表
        /// </summary>
        /// <param name="pStatus"> 供应商状态</param>
        /// <returns></returns>
        ISuccessFailResult<IList<IProductOwner>> getProductOwnerListByStatus(StatusEnum pStatus);

        /// <summary>
        /// 取得授权且未过期的供应商列表
        /// </summary>
        /// <returns></returns>
        ISuccessFailResult<IList<IProductOwner>> getNormalProductOwnerList();
    }
}
