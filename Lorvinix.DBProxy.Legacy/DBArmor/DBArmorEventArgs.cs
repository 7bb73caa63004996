using System;
using System.Data;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 数据层改变事件参数
    /// </summary>
    public class DADataManualChangedEventArgs : EventArgs
    {

        /// <summary>
        /// 当前数据变化的状态
        /// </summary>
        public DataRowState mChangedState = DataRowState.Unchanged;


        /// <summary>
        /// 数据状态初始化
        /// </summary>
        /// <param name="pChangedState"></param>
        public DADataManualChangedEventArgs(DataRowState pChangedState)
        {
            mChangedState = pChangedState;
        }
    }

    /// <summary>
    /// 数据内容改变事件
    /// </summary>
    public class DADataAutoChangedEventArgs : DADataManualChangedEventArgs
    {
        /// <summary>
        /// The entity as it was before the change; null when the one-argument constructor is used.
        /// </summary>
        public EntityBase mChangedEntity;

        /// <summary>
        /// 只包含变化类型
        /// </summary>
        /// <param name="pChangedState"></param>
        public DADataAutoChangedEventArgs(DataRowState pChangedState)
            : base(pChangedState)
        {

        }

        /// <summary>
        /// 数据状态和变化前的实体对象
        /// </summary>
        /// <param name="pChangedState"></param>
        /// <param name="pChangedEntity"></param>
        public DADataAutoChangedEventArgs(DataRowState pChangedState, EntityBase pChangedEntity)
            : base(pChangedState)
        {
            mChangedEntity = pChangedEntity;
        }
    }

}
