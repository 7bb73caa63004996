using Lorvinix.Contracts.Share;
using System;

namespace DalnoLix.Contracts.Base
{
    /// <summary>
    /// 报警配置
    /// </summary>
    public interface IETAlarmConfig
    {
        /// <summary>
        /// 报警关闭后动态区的报警值
        /// </summary>
        double? dynamicAlertValue
        { set; get; }

        /// <summary>
        /// 是否开启手工结束声音
        /// </summary>
        bool disableOperatorCloseSound
        { set; get; }

        /// <summary>
        /// Flag for clearing the temporary alert value; it works alongside
        /// enableTempChangeAlertValue, inTempAlert and tempAlertValue.
        /// </summary>
        bool enableClearTempAlertValue
        { set; get; }

        /// <summary>
        /// 是否开启根据动态区阈值变化而变化临时阀值
        /// </summary>
        bool enableDynamicChangeAlertValue
        { set; get; }

        /// <summary>
        /// 开启临时阈值
        /// </summary>
        bool enableTempChangeAlertValue
        { set; get; }

        /// <summary>
        /// 报警内容
        /// </summary>
        string fAlertContent
        { set; get; }

        /// <summary>
        /// 报警对象
        /// </summary>
        string fAlertEntity
        { set; get; }

        /// <summary>
        /// 报警对象描述
        /// </summary>
        string fAlertEntityTitle
        { set; get; }

        /// <summary>
        /// 是否重复报警
        /// </summary>
        bool fAlertRepeat
        { set; get; }

        /// <summary>
        /// 报警原因
        /// </summary>
        string fAlertSubject
        { set; get; }

        /// <summary>
        /// 报警类型
        /// </summary>
        EnumAlertType fAlertType
        { set; get; }

        /// <summary>
        /// User recorded against this alarm configuration.
        /// </summary>
        string fAlertUser
        { set; get; }

        /// <summary>
        /// 报警值
        /// </summary>
        double fAlertValue
        { set; get; }

        /// <summary>
        /// Wave amount applied to fAlertValue. It is a plain double, so a value is always present.
        /// </summary>
        double fAlertValueWave
        { set; get; }

        /// <summary>
        /// 自动报警结束
        /// </summary>
        bool fAutoEnd
        { set; get; }

        /// <summary>
        /// Base value for a changing alert threshold. Null means no base has been set.
        /// </summary>
        double? fChangeAlertBaseValue
        { set; get; }

        /// <summary>
        /// 配置信息创建人
        /// </summary>
        string fCreator
        { set; get; }

        /// <summary>
        /// 创建时间
        /// </summary>
        DateTime fCreatTime
        { set; get; }

        /// <summary>
        /// 是否启用报警
        /// </summary>
        bool fEnabled
        { set; get; }

        /// <summary>
        /// 自定义配置表的GUID
        /// </summary>
        Guid fGID
        { set; get; }

        /// <summary>
        /// 报警属性定义
        /// </summary>
        IAlertFieldDefind mAlertFieldDefind
        { set; get; }

        /// <summary>
        /// 报警名称
        /// </summary>
        EnumAlertType mAlertTypeEnum
        { get; }

        /// <summary>
        /// Display text for the alarm type, read-only next to mAlertTypeEnum.
        /// </summary>
        string mAlertTypeText
        { get; }

        /// <summary>
        /// Time the current wave started. Null means no wave is being tracked.
        /// </summary>
        DateTime? mWaveBeginTime
        { set; get; }

        /// <summary>
        /// Start time of the wave used for automatic completion, likely tied to fAutoEnd. Null
        /// means not started.
        /// </summary>
        DateTime? mAutoCompelteWaveBeginTime
        { set; get; }

        /// <summary>
        /// GUID of the object this alarm configuration belongs to, separate from the
        /// configuration's own fGID.
        /// </summary>
        Guid fObjGID
        { set; get; }

        /// <summary>
        /// 备注
        /// </summary>
        string fRemark
        { set; get; }

        /// <summary>
        /// 报警声音文件
        /// </summary>
        String fSoundFile
        { set; get; }

        /// <summary>
        /// 声音重复播放次数
        /// </summary>
        int fSoundPlayRepeat
        { set; get; }

        /// <summary>
        /// 最新更改的时间
        /// </summary>
        DateTime fUpdateTime
        { set; get; }

        /// <summary>
        /// Last user to update the configuration, paired with fUpdateTime.
        /// </summary>
        string fUpdator
        { set; get; }

        /// <summary>
        /// True while a temporary alert threshold is in effect.
        /// </summary>
        bool inTempAlert
        { set; get; }

        /// <summary>
        /// Temporary alert threshold value. Null means no temporary value is set.
        /// </summary>
        double? tempAlertValue
        { set; get; }

        /// <summary>
        /// method print out.
        /// </summary>
        /// <returns></returns>
        string ToString();
    }
}
