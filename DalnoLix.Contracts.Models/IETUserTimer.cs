using System;

namespace DalnoLix.Contracts.Models
{
    /// <summary>
    /// Interface IETUserTimer  定时任务：我边的设计。
    /// </summary>
    public interface IETUserTimer
    {
        /// <summary>
        /// 自动GID
        /// </summary>
        Guid Gid { get; set; }

        /// <summary>
        /// 最后变动时间。
        /// </summary>
        DateTime fLastTime { get; set; }

        /// <summary>
        /// 模块类型。
        /// </summary>
        EMTimerModule fModule { get; set; }

        /// <summary>
        /// 关联对象的GID。（0.表示是APP内部产生的内容.）
        /// </summary>
        Guid fObjGID { get; set; }

        /// <summary>
        /// 打开时第一次运行？
        /// </summary>
        bool mFirstRun { get; set; }

        /// <summary>
        /// 标题
        /// </summary>
        string fCaption { get; set; }

        /// <summary>
        /// 创建时间。
        /// </summary>
        DateTime fCreateTime { get; set; }

        /// <summary>
        /// 创建人。
        /// </summary>
        string fCreator { get; set; }

        /// <summary>
        /// 自定义数据。
        /// </summary>
        string fCustomData { get; set; }

        /// <summary>
        /// 备注
        /// </summary>
        string fRemark { get; set; }

        /// <summary>
        /// 状态。
        /// </summary>
        int fStatus { get; set; }

        /// <summary>
        /// 定时格式。
        /// </summary>
        string fTimer { get; set; }

        /// <summary>
        /// 定时方式&amp;51301配置。
        /// </summary>
        int fTimerType { get; set; }

        /// <summary>
        ///  ture.表示 定时方式&amp;51301配置 中  是 1  05 ；否则为 false.
        /// </summary>
        bool fOne { get; set; }

        /// <summary>
        ///只运行一次的时间。（  fTimerType 中  是 1  05  配置的时间还是 针对是 一类事件： 例如工作开始时间8:30，但是实际是 8:35 ，所有一次性记录为 8:30）
        /// </summary>
        DateTime fOneTime { get; set; }

        /// <summary>
        /// 更新时间。
        /// </summary>
        DateTime fUpdateTime { get; set; }

        /// <summary>
        /// 运行时附加的数据。
        /// </summary>
        object mExtend { get; }

        /// <summary>
        /// 更新人。
        /// </summary>
        string fUpdator { get; set; }

        /// <summary>
        /// Toes the timer string.
        /// </summary>
        /// <returns>System.String.</returns>
        string toTimerString();

        /// <summary>
        /// 克隆
        /// </summary>
        /// <returns>System.Object.</returns>
        object Clone();
    }
}
