/*
 * Base entity adding remark, last-user and last-time columns, the two strings sized 250 and 50 and
 * the date with an argument-free DBField; Obsolete makes every use of the type raise a warning.
 */
using System;

namespace Lorvinix.DBProxy.DBArmor
{
    [Obsolete("慎用，定义了mRemark,mLastUser,mLastTime数据库字段")]
    public class EntityWithRemarkBase : EntityBase
    {
        [DBField(250)]
        public virtual string mRemark
        {
            get;
            set;
        }

        [DBField(50)]
        public virtual string mLastUser
        {
            get;
            set;
        }

        [DBField()]
        public virtual DateTime mLastTime
        {
            get;
            set;
        }
    }
}
