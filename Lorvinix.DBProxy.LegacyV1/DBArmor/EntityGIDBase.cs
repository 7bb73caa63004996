using System;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// The new properties hide the base members and keep their own fields, so code that goes
    /// through an EntityBase reference sees the base values, not these.
    /// </summary>
    class EntityGIDBase : Lorvinix.DBProxy.DBFacade.EntityBase
    {
        /// <summary>
        /// 全局ID mGID
        /// </summary>
        [DBField("fGID"), DBKey]
        public new Guid mGID
        {
            get { return _gid; }
            set { _gid = value; }
        }

        /// <summary>
        /// 备注
        ///</summary>        
        public string mRemark
        {
            get;
            set;
        }
       

        /// <summary>
        /// 记录服务器上次记录时间 mLastTime
        /// </summary>
        [DBField("fUpdateTime")]
        public new DateTime mUpdateTime
        {
            // mUpdateTime keeps its own field, so fUpdateTime and fLastTime
            // can hold different values.
            get { return _updateTime; }
            set { _updateTime = value; }
        }

        /// <summary>
        /// 最后一次操作的用户 mLastUser
        /// </summary>
        [DBField("fLastUser", 50)]
        public string mLastUser
        {
            get;
            set;
        }

        /// <summary>
        /// 本次操作服务器时间 mLastTime
        /// </summary>
        [DBField("fLastTime")]
        public new DateTime mLastTime
        {
            get { return _lastTime; }
            set { _lastTime = value; }
        }

        private DateTime _lastTime = DateTime.MinValue;

        private DateTime _updateTime = DateTime.MinValue;

        private Guid _gid = Guid.Empty;
    }
}
