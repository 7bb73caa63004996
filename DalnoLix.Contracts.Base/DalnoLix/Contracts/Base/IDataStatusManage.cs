using Lorvinix.Contracts.Share;
using System;
using System.Collections.Generic;
using System.Reflection;

namespace DalnoLix.Contracts.Base
{
    /// <summary>
    /// 数据状态项目处理的接口
    /// </summary>
    public interface IDataStatusManage
    {
        #region mFields

        /// <summary>
        /// 数据值状态
        /// </summary>
        EMDataStatus mValueStatus { get; set; }

        /// <summary>
        /// 期望值
        /// </summary>
        object mValue { get; set; }

        /// <summary>
        /// 数据值改变时间
        /// </summary>
        DateTime? mValueTime { get; set; }

        /// <summary>
        /// 数据分类
        /// </summary>
        string mCaption { get; set; }

        /// <summary>
        /// 状态改变的时间
        /// </summary>
        DateTime? mStatusTime { get; set; }

        /// <summary>
        /// 状态对应的消息
        /// </summary>
        Dictionary<EMDataStatus, string> mStatusInfoList { get; set; }

        /// <summary>
        /// 小数据量方式--只激活显示状态部分
        /// </summary>
        bool mSimpleMode { get; set; }

        /// <summary>
        /// 取得手动设定值
        /// </summary>
        decimal? mDecValue { get; set; }

        /// <summary>
        /// 过时计数，0--表示不过时
        /// </summary>
        int mOvertimeSecond { get; set; }

        /// <summary>
        /// 操作中的提示信息
        /// </summary>
        string mActionMsg { get; set; }

        /// <summary>
        /// 操作分类
        /// </summary>
        EMDataAction mDataAction { get; set; }

        /// <summary>
        /// 进度
        /// </summary>
        EMDataProgress mDataProgress { get; set; }

        /// <summary>
        /// 进度说明
        /// </summary>
        string mProgressMsg { get; set; }

        /// <summary>
        /// 对象是否已经释放
        /// </summary>
        bool mDisposed { get; }

        /// <summary>
        /// 后台数据类
        /// </summary>
        object mBackValue { get; set; }

        /// <summary>
        /// 设置后台值的时间
        /// </summary>
        DateTime? mBackValueTime { get; set; }

        #endregion

        #region mMethods

        /// <summary>
        /// Raises the value-changed notification; no matching value-changed event is declared on
        /// this interface.
        /// </summary>
        void raiseEventsValueChanged();

        /// <summary>
        /// Raises eValueTimeChanged so listeners can react to a new mValueTime.
        /// </summary>
        void raiseEventsValueTimeChanged();

        /// <summary>
        /// Raises eStatusChanged. Callers passing pNotRaiseEvent = true to the status methods skip
        /// this, so call it after a batch of silent changes.
        /// </summary>
        void raiseEventStatusChanged();

        /// <summary>
        /// Raises eStatusTimeChanged so listeners can react to a new mStatusTime.
        /// </summary>
        void raiseEventsStatusTimeChanged();

        #endregion

        #region mEvents

        /// <summary>
        /// 状态改变的事件
        /// </summary>
        event EventHandler eStatusChanged;

        /// <summary>
        /// Fires when mValueTime changes, separately from changes to the value itself.
        /// </summary>
        event EventHandler eValueTimeChanged;

        /// <summary>
        /// Fires when mStatusTime changes, separately from eStatusChanged.
        /// </summary>
        event EventHandler eStatusTimeChanged;

        /// <summary>
        /// 手动值处理结束的事件
        /// </summary>
        event EventHandler eManualValueClosed;

        #endregion

        #region mStatus

        /// <summary>
        /// 设置常规的状态与消息
        /// </summary>
        /// <param name="pMessage">消息</param>
        void setCommonStatusAndMessage(string pMessage = "");

        /// <summary>
        ///  是否含有某个状态
        /// </summary>
        /// <param name="pStatus">指定状态</param>
        /// <returns></returns>
        bool containStatus(EMDataStatus pStatus);

        /// <summary>
        ///  是否不含有某个状态
        /// </summary>
        /// <param name="pStatus">指定状态</param>
        /// <returns></returns>
        bool notContainStatus(EMDataStatus pStatus);

        /// <summary>
        ///  是否含有复合状态
        /// </summary>
        /// <param name="pStatus">指定状态</param>
        /// <returns></returns>
        bool containCombinationStatus(EMDataStatus pStatus);

        /// <summary>
        /// 添加一个状态
        /// </summary>
        /// <param name="pAddStatus"></param>
        /// <returns></returns>
        ISuccessFailResult addMultiStatus(EMDataStatus pAddStatus, string pStatusString = null);

        /// <summary>
        /// 添加一个状态
        /// </summary>
        /// <param name="pAddStatus">需要添加的状态信息</param>
        /// <param name="pNotRaiseEvent">是否不抛出状态改变事件，默认改变</param>
        /// <returns></returns>
        ISuccessFailResult addMultiStatus(EMDataStatus pAddStatus, bool pNotRaiseEvent, string pStatusString = null);

        /// <summary>
        /// 设置操作状态
        /// </summary>
        /// <param name="pMessage"></param>
        /// <returns></returns>
        ISuccessFailResult setAction(string pMessage = "");

        /// <summary>
        /// 取得状态的字符串
        /// </summary>
        /// <returns></returns>
        string getStatusString();

        /// <summary>
        /// 取得指定状态的字符形式
        /// </summary>
        /// <param name="pStatus">指定状态</param>
        /// <returns></returns>
        string getStatusString(EMDataStatus pStatus);

        /// <summary>
        /// 当所有状态都不含有
        /// </summary>
        /// <param name="pClearStatus">需要清除的状态</param>
        /// <param name="pNotRaiseEvent"></param>
        /// <returns></returns>
        ISuccessFailResult removeStatus(EMDataStatus pClearStatus, bool pNotRaiseEvent = false);

        /// <summary>
        /// 清除非正常状态
        /// </summary>
        /// <param name="pNotRaiseEvent">是否不抛出状态改变事件，默认改变</param>
        /// <returns></returns>
        ISuccessFailResult removeUnnormalStatus(bool pNotRaiseEvent = false);

        /// <summary>
        /// 移除所有状态
        /// </summary>
        /// <param name="pNotRaiseEvent">是否抛出事件</param>
        /// <returns></returns>
        ISuccessFailResult removeAllStatus(bool pNotRaiseEvent = false);

        /// <summary>
        /// 只保留人工设定状态
        /// </summary>
        /// <returns></returns>
        ISuccessFailResult applyManualStatus(string pMessage = "");

        /// <summary>
        /// 是否是人工设定状态
        /// </summary>
        /// <returns></returns>
        bool isManualStatus();

        /// <summary>
        ///  是否出在修正状态
        /// </summary>
        /// <returns></returns>
        bool isFixedStatus();

        /// <summary>
        /// 是否常规有效状态
        /// </summary>
        /// <returns></returns>
        bool isEffectiveStatus();

        /// <summary>
        /// 是否是常规异常状态
        /// </summary>
        /// <returns></returns>
        bool isNoneEffectiveStatus();

        /// <summary>
        /// 是否不在操作过中
        /// </summary>
        /// <returns></returns>
        bool isActionStatus();

        /// <summary>
        /// 是否是禁用状态
        /// </summary>
        /// <returns></returns>
        bool isDisableStatus();

        /// <summary>
        /// 是否是异常状态，含报警
        /// </summary>
        /// <returns></returns>
        bool isNoneNormalStatus();

        /// <summary>
        /// 是否是正常状态
        /// </summary>
        /// <returns></returns>
        bool isNormalStatus();

        /// <summary>
        /// 是否是高级状态
        /// </summary>
        /// <param name="pStatus">指定状态</param>
        /// <returns></returns>
        bool isHighLevelStatus(EMDataStatus pStatus);

        /// <summary>
        /// 应用状态
        /// </summary>
        /// <param name="pStatus"></param>
        /// <param name="pMessage"></param>
        /// <returns></returns>
        ISuccessFailResult applyMultiSourceStatus(EMDataStatus pStatus, string pMessage = "");

        /// <summary>
        /// 应用用户自定义异常<see cref="EMDataStatus.eUserDefinedAbeyance"/>
        /// </summary>
        /// <returns></returns>
        ISuccessFailResult applyExceptionValueStatus(string pMessage = "");

        /// <summary>
        /// 应用用户自定义异常<see cref="EMDataStatus.eUserDefinedAbeyance"/>
        /// </summary>
        /// <param name="pStatus">应用状态信息</param>
        /// <param name="pMessage">应用状态的原因信息</param>
        /// <returns></returns>
        ISuccessFailResult applyExceptionValueStatus(EMDataStatus pStatus, string pMessage = "");

        /// <summary>
        /// 报警处理
        /// </summary>
        /// <param name="pStatus"></param>
        /// <param name="pMessage"></param>
        /// <returns></returns>
        ISuccessFailResult applyAlarmStatus(EMDataStatus pStatus, string pMessage = "");

        /// <summary>
        /// 移除报警状态<see cref="EMDataStatus.rangeHi"/>、<see cref="EMDataStatus.optionHi"/>等
        /// </summary>
        /// <returns></returns>
        ISuccessFailResult removeRangeAlarmStatus(bool pNotRaiseEvent = false);

        /// <summary>
        /// 应用无效的数据状态
        /// </summary>
        /// <param name="pStatus">状态类型</param>
        /// <param name="pMessage">状态发生的原因</param>
        /// <returns></returns>
        ISuccessFailResult applyUnavailableStatus(EMDataStatus pStatus, string pMessage = "");

        /// <summary>
        /// 应用单一状态
        /// </summary>
        /// <param name="pAddSingleStatus"></param>
        /// <returns></returns>
        ISuccessFailResult applySingleStatus(EMDataStatus pAddSingleStatus, string pStatusString = null);

        /// <summary>
        /// 移除无效状态
        /// </summary>
        /// <param name="pNotRaiseEvent"></param>
        /// <returns></returns>
        ISuccessFailResult removeNoneffectiveStatus(bool pNotRaiseEvent = false);

        /// <summary>
        /// 移除无效状态，并设置重置信息
        /// </summary>
        /// <param name="resetInfo">重置信息</param>
        /// <param name="pNotRaiseEvent"></param>
        /// <returns></returns>
        ISuccessFailResult removeNoneffectiveStatus(string resetInfo, bool pNotRaiseEvent = false);

        /// <summary>
        /// 有值时移除无效状态，并设置重置信息
        /// </summary>
        /// <param name="resetInfo">重置信息</param>
        /// <param name="pNotRaiseEvent"></param>
        /// <returns></returns>
        ISuccessFailResult removeNoneffectiveStatusWhenHaveValue(string resetInfo, bool pNotRaiseEvent = false);

        /// <summary>
        /// 移除不在操作中的状态
        /// </summary>
        /// <returns></returns>
        ISuccessFailResult removeAction();
        #endregion

        #region mValue

        /// <summary>
        /// 给固定状态变量赋值
        /// </summary>
        /// <param name="pValueField">需要赋值变量地址</param>
        /// <param name="pNewValue">更新值</param>
        /// <param name="pManualInfo">状态说明</param>
        /// <returns></returns>
        ISuccessFailResult setManualValue(ref decimal? pValueField, decimal pNewValue, string pManualInfo = "");

        /// <summary>
        /// 更新赋值HH：HHstatus;LL:LLstatus;H:HIstatus;L:LOstatus;正常:statusnormal
        /// </summary>
        /// <param name="pOldValue">需要赋值变量地址</param>
        /// <param name="pNewValue">更新值</param>
        /// <returns></returns>
        ISuccessFailResult setNormalValue(ref decimal? pOldValue, decimal pNewValue);

        /// <summary>
        /// 更新赋值HH：HHstatus;LL:LLstatus;H:HIstatus;L:LOstatus;正常:statusnormal
        /// </summary>
        /// <param name="pOldValue">需要赋值变量地址</param>
        /// <param name="pNewValue">更新值</param>
        /// <param name="pNormalMsg">正常时显示的信息</param>
        /// <returns></returns>
        ISuccessFailResult setNormalValue(ref decimal? pOldValue, decimal pNewValue, String pNormalMsg);

        /// <summary>
        /// 设置空值
        /// </summary>
        /// <param name="pOldValue">需要赋值变量地址</param>
        /// <returns></returns>
        ISuccessFailResult setNullValue(ref decimal? pOldValue);

        /// <summary>
        /// 更新数值，Active名称太多予以取消
        /// </summary>
        /// <param name="pOldValue"></param>
        /// <param name="pNewValue"></param>
        /// <returns></returns>
        ISuccessFailResult activeAndSetValue(ref decimal pOldValue, object pNewValue);

        /// <summary>
        /// Nullable overload of activeAndSetValue. The ref field is assigned in place, so the
        /// caller's storage reflects the result.
        /// </summary>
        ISuccessFailResult activeAndSetValue(ref decimal? pOldValue, object pNewValue);


        /// <summary>
        /// 根据属性激活并更新数值
        /// </summary>
        /// <param name="pDataObject"></param>
        /// <param name="pValueProperty"></param>
        /// <param name="pNewValue"></param>
        /// <returns></returns>
        ISuccessFailResult setActiveAndValue(object pDataObject, PropertyInfo pValueProperty, object pNewValue);

        /// <summary>
        /// 用于实现当非变化状态时直接设定值，否则变为<see cref="EMDataStatus.ePulse"/>脉冲状态
        /// </summary>
        /// <param name="pOldValue">原先值，赋引用参数</param>
        /// <param name="pNewValue">新值</param>
        object setValueOnly(ref decimal? pOldValue, decimal? pNewValue);

        /// <summary>
        /// 用于实现当非变化状态时直接设定值，否则变为<see cref="EMDataStatus.ePulse"/>脉冲状态
        /// </summary>
        /// <param name="pOldValue">原先值，赋引用参数</param>
        /// <param name="pNewValue">新值</param>
        ISuccessFailResult setValueOnly(ref double? pOldValue, double? pNewValue);

        /// <summary>
        /// 设置为空值并启用状态
        /// </summary>
        /// <param name="pNullMessage"></param>
        ISuccessFailResult setNullValueOnlySelf(string pNullMessage = "");

        /// <summary>
        /// 设置为正常值
        /// </summary>
        /// <param name="pNewValue"></param>
        ISuccessFailResult setNormalValueOnlySelf(decimal pNewValue);

        /// <summary>
        /// 是否是空值
        /// </summary>
        /// <returns></returns>
        bool isNullValue();
        #endregion

        #region mReceive

        /// <summary>
        /// 接收数据处理
        /// </summary>
        /// <param name="pOldValue">本次对应的数值</param>
        /// <param name="pNewValue">接收到的数值</param>
        /// <returns></returns>
        ISuccessFailResult receiveData(ref decimal? pOldValue, decimal? pNewValue, bool pNotChecked = false);

        /// <summary>
        /// 接受数据处理
        /// </summary>
        /// <param name="pOldValue">本次对应的数值</param>
        /// <param name="pNewValue">接收到的数值</param>
        /// <returns></returns>
        ISuccessFailResult receiveData(ref double? pOldValue, double? pNewValue, bool pNotChecked = false);

        /// <summary>
        /// 应用接受数据前的状态设定
        /// </summary>
        /// <param name="pValueObject"></param>
        /// <returns></returns>
        ISuccessFailResult checkBeforeReceive(object pValueObject);
        #endregion

        #region mProgress

        /// <summary>
        /// 设置进度值
        /// </summary>
        /// <param name="pProgress">进度值</param>
        /// <param name="pMsg">说明</param>
        /// <returns></returns>
        ISuccessFailResult setProgress(EMDataProgress pProgress, string pMsg);

        /// <summary>
        /// 清除进度条
        /// </summary>
        /// <returns></returns>
        ISuccessFailResult clearProgress();

        /// <summary>
        /// 带错误的处理完成情况
        /// </summary>
        /// <param name="pProgress">进度值</param>
        /// <param name="pMsg">说明</param>
        /// <returns></returns>
        ISuccessFailResult endProgress(EMDataProgress pProgress, string pMsg);
        #endregion

        #region mRawData

        /// <summary>
        /// 设置时间为当前时间
        /// </summary>
        void setValueTimeNow();

        /// <summary>
        /// 设置时间
        /// </summary>
        /// <param name="pDateTime"></param>
        void setValueTime(DateTime? pDateTime);

        /// <summary>
        /// 将ref变量的值反回给out变量
        /// </summary>
        /// <param name="pValueToRef">输入，将外部值返回</param>
        void tryResetBackValue(ref decimal? pValueToRef);

        /// <summary>
        /// 设置为简单状态信息
        /// </summary>
        /// <param name="pMessage"></param>
        ISuccessFailResult setSimpleStatusInfo(string pMessage);

        /// <summary>
        /// 设置为简单状态，并且设置附加信息
        /// </summary>
        /// <param name="pMessage"></param>
        ISuccessFailResult appendSimpleStatusInfo(string pMessage);

        /// <summary>
        /// 设置为简单状态，并且设置附加信息
        /// </summary>
        /// <param name="pMessage"></param>
        ISuccessFailResult setSimpleStatusAndInfo(string pMessage);

        /// <summary>
        /// Sets pStatus with an optional message. The default empty string means no message is
        /// supplied.
        /// </summary>
        ISuccessFailResult setStatus(EMDataStatus pStatus, string pMessage = "");

        #endregion

        #region mConvert

        /// <summary>
        /// 取得数值状态的字符形式
        /// </summary>
        /// <returns></returns>
        string getValueString();

        /// <summary>
        /// 取得小数据量设定的显示信息
        /// </summary>
        /// <returns></returns>
        String getBackValue();

        /// <summary>
        /// 取得单一状态的信息
        /// </summary>
        /// <param name="pSingleStatus"></param>
        /// <param name="pDefault"></param>
        /// <returns></returns>
        String getSingleStatusString(EMDataStatus pSingleStatus, string pDefault = "");

        /// <summary>
        /// 取得单一状态的信息，包含标题
        /// </summary>
        /// <param name="pSingleStatus"></param>
        /// <param name="pDefault"></param>
        /// <returns></returns>
        string getSingleStatusStringWithCaption(EMDataStatus pSingleStatus, string pDefault = "");

        /// <summary>
        /// 取得指定单位分类的信息
        /// </summary>
        /// <param name="pUnitClass"></param>
        /// <returns></returns>
        string getValueText(EMUnitClass pUnitClass);

        /// <summary>
        /// 转换JSON格式
        /// </summary>
        /// <returns></returns>
        string toJsonString();

        /// <summary>
        /// 转换字符串，去掉驼峰
        /// </summary>
        /// <returns></returns>
        string ToString();
        #endregion

        #region 暂不使用
        /// <summary>
        /// 阀锁定
        /// </summary>
        /// <returns></returns>
        bool valueLocked();
        #endregion
    }
}
