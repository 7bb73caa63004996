using System;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 带关注点的实体表对象
    /// </summary>
    [Obsolete("慎用，定义了mRemark,mLastUser,mLastTime数据库字段")]
    public class EntityWithRemarkBase : EntityBase
    {

        /// <summary>
        /// 备注
        /// </summary>
        [DBField(250)]
        public virtual string mRemark { get; set; }

        /// <summary>
        /// 最后操作人
        /// </summary>
        [DBField(50)]
        public virtual string mLastUser { get; set; }
        /// <summary>
        /// 最后操作时间
        /// </summary>
        [DBField]
        public virtual DateTime mLastTime { get; set; }

    }
}
