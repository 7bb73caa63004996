using System;

namespace DalnoLix.Contracts.Models
{
    /// <summary>
    /// 范围设置
    /// </summary>
    public interface IETRangConfig
    {
        /// <summary>
        /// 当前ID
        /// </summary>        
        Guid Gid { get; set; }

        /// <summary>
        /// 最后变动时间。
        /// </summary>
        DateTime mLastTime { get; set; }

        /// <summary>
        /// 最后操作人
        /// </summary>        
        string mLastUser { get; set; }

        #region 

        /// <summary>
        ///上次保存关联的GID
        /// </summary>
        Guid fObjectGID { get; set; }

        /// <summary>
        /// 0.表量  1.测点
        /// </summary>
        int fObjectType { get; }

        /// <summary>
        /// 表量类型：仪表类型(0:压力;1:温度;2:气体;3:流量;4:液位)
        /// 测点类型：单测点/双测点(0:单测点,1:双测点)
        /// </summary>
        int fGaugeType { get; }

        /// <summary>
        /// 上次 一次性导入？
        /// </summary>
        bool fIsImportData { get; set; }

        /// <summary>
        /// 普通情况下，下限值(单位：仪表单位的 不能带有0.1格式)
        /// </summary>
        decimal? fMin { get; set; }

        /// <summary>
        /// 普通情况下，上限值(单位：仪表单位的 不能带有0.1格式)
        /// </summary>
        decimal? fMax { get; set; }

        /// <summary>
        /// 安全情况下，下限值(单位：仪表单位的 不能带有0.1格式)
        /// </summary>
        decimal? fSafeMin { get; set; }

        /// <summary>
        /// 安全情况下，上限值(单位：仪表单位的 不能带有0.1格式)
        /// </summary>
        decimal? fSafeMax { get; set; }

        /// <summary>
        /// 是人 机 后台临定管理
        /// (1:人工操作 2:时时机器 ，3后台运行机器）
        /// </summary>        
        int? fOverTime { get; set; }

        /// <summary>
        /// 分组显示 0.表量单位 1.测点单位(一定是普通人工品)
        /// （0:表量类型 1:测点类型)
        /// </summary>
        int fUnitClass { get; }

        /// <summary>
        /// 关联一次性：(配置测点类型或表量类型和测点或表量关联关系)
        /// </summary>
        string fKey { get; set; }

        /// <summary>
        /// 备注
        /// </summary>    
        string mRemark { get; set; }
        #endregion
    }
}
