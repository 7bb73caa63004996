using System;
using System.Collections.Generic;
using System.Threading;

namespace Lorvinix.Contracts.Share
{
    /// <summary>
    /// 只包含一个值的数据结构接口
    /// </summary>
    public interface IOneValue<TValue>
    {
        /// <summary>
        /// A single readable and writable value slot.
        /// </summary>
        TValue mValue { get; set; }
    }
    /// <summary>
    /// 包含有两个独立值的数据结构接口
    /// </summary>
    public interface ITwoValue<TValue1, TValue2>
    {
        /// <summary>
        /// The two slots are independent of each other. TwoEventArgs implements them and also
        /// exposes each one under a second name.
        /// </summary>
        TValue1 mValue1 { get; set; }

        TValue2 mValue2 { get; set; }
    }
    /// <summary>
    /// 包含有三个独立值得数据结构
    /// </summary>
    public interface IThreeValue<TValue1, TValue2, TValue3>
    {
        /// <summary>
        /// The three slots are independent, with no relation between their types implied.
        /// </summary>
        TValue1 mValue1 { get; set; }
        TValue2 mValue2 { get; set; }
        TValue3 mValue3 { get; set; }
    }
    /// <summary>
    /// 功能结果接口
    /// </summary>
    public interface IFunctionResult : IDisposable
    {
        #region 是否IsTrue
        /// <summary>
        /// 判断当前功能结果Result值是否为真
        /// </summary>
        bool isTrue();    
        #endregion

        #region 是否IsFalse
       /// <summary>
       /// 判断当前功能结果Result值是否为假
       /// </summary>
        bool isFalse();    

        #endregion

        #region 是否isNothing
        /// <summary>
        /// 判断当前功能结果Result值是否为空
        /// </summary>
        bool isNothing();
        #endregion

        #region 是否False或空IsFalaseOrNothing
        /// <summary>
        /// 判断当前功能结果Result值是否为假或空,主要用于混合判断场景
        /// </summary>
        bool isFalseOrNothing();    

        #endregion

        #region 是否True或空IsTrueOrNothing
        /// <summary>
        ///判断当前功能结果Result值是否为真或空,主要用于混合判断场景
        /// </summary>
        bool isTrueOrNothing();    

        #endregion

        #region 下一步操作是否为结束isEndNext()
        /// <summary>
        /// 判断下一步操作是否为结束
        /// </summary>
        bool isEndNext();    

        #endregion

        #region 下一步操作是否为继续isContinueNext()
        /// <summary>
        /// 判断下一步操作是否为继续
        /// </summary>
        bool isContinueNext();    

        #endregion

        #region 下一步操作是否为重试isRetryNext()
        /// <summary>
        /// 判断下一步操作是否为重试
        /// </summary>
        bool isRetryNext();    

        #endregion

        #region 结果数值值,开发人员不应使用，这个值应为结果分支的中间代理为原生结果分支
        /// <summary>
        /// 结果数值
        /// </summary>
        int mResult { get; set; }    

        #endregion

        #region 这个功能完成后的下一个指令应该是什么

        /// <summary>
        /// 这个功能完成后的下一个指令应该是什么
        /// </summary>
        EMNextStep mNext { get; set; }    
        #endregion

        #region 功能执行的时间
        /// <summary>
        /// 功能执行的时间
        /// </summary>
        DateTime mTime { get; set; }    
        #endregion

        #region 执行结果的信息
        /// <summary>
        /// 功能运行的的信息
        /// </summary>
        string mInfo { get; set; }    
        #endregion

        #region 执行的子链表语句的汇总信息
        /// <summary>
        /// 执行的子链表语句的汇总信息
        /// </summary>
        string mSubListInfo { get; set; }
        #endregion

        #region 向运行的结果中追加信息appendInfo()
        /// <summary>
        /// 向功能结果中添加信息
        /// </summary>
        /// <param name="pInfo">信息值</param>
        IFunctionResult appendInfo(string pInfo);    
        #endregion

        #region 向运行的结果中追加信息，并替换换行appendInfoLine()
        /// <summary>
        /// 向功能添加运行的的信息
        /// </summary>
        IFunctionResult appendInfoLine(string pInfo);
        #endregion

        #region 向运行的结果中追加信息insertInfo()
        /// <summary>
        /// 向功能结果中插入信息
        /// </summary>
        /// <param name="pInfo">信息值</param>
        IFunctionResult insertInfo(string pInfo);    
        #endregion

        #region 向运行的结果中追加信息，并替换换行insertInfoLine()
        /// <summary>
        /// 向功能结果中插入运行的的信息
        /// </summary>
        IFunctionResult insertInfoLine(string pInfo);
        #endregion

        #region 功能结果异常对象,保存从功能中返回的异常对象
        /// <summary>
        /// 功能结果异常对象
        /// </summary>
        Exception mException { get; set; }    
        #endregion

        #region 错误编码属性
        /// <summary>
        /// 错误编码属性
        /// </summary>
        string mErrCode { get; set; }    
        #endregion

        #region 扩展属性addExtend,getExtend
        /// <summary>
        /// 扩展属性字典
        /// </summary>
        Dictionary<string, object> mDictionary { get; set; }

        /// <summary>
        /// 添加扩展属性
        /// </summary>
        void addExtend(string pKey, object pValue);

        /// <summary>
        /// 获取扩展属性
        /// </summary>
        object getExtend(string pKey, object pDefault = null);
        #endregion

        #region 返回异常消息getExceptionInfo()
        /// <summary>
        /// 返回异常信息
        /// </summary>
        string getExceptionInfo();
        #endregion

        #region 返回完整结果消息
        /// <summary>
        /// 返回结果消息+ExceptionInfo
        /// </summary>
        string getInfoWithException();
        #endregion

        #region 设置一个用户自定义类型的数据类型
        /// <summary>
        /// 设置一个用户自定义类型的数据类型
        /// </summary>
        void setCustomData<TCustom>(TCustom pCustomData);
        #endregion

        #region 获取用户自定义类型的数据类型
        /// <summary>
        /// 获取用户自定义类型的数据类型
        /// </summary>
        TCustom getCustomData<TCustom>();


        /// <summary>
        /// 用户自定义类型的数据
        /// </summary>
        object mCustomData { set; get; }
        #endregion

        #region 消息是否被显示过
        /// <summary>
        /// 消息是否被显示过
        /// </summary>
        bool mMsgShowed { get; set; }
        #endregion

        #region 功能执行后的回调函数
        /// <summary>
        /// 功能执行完成后的回调函数
        /// </summary>
        ParameterizedThreadStart mCallBack { get; set; } 
        #endregion

        #region 这是一个只读的数据，当这个参数为Readonly后 不可再次设置对象属性
        /// <summary>
        /// 这是一个只读的数据，当这个参数为Readonly后 不可再次设置对象属性，
        /// </summary>
        bool mReadonly { get; set; } 
        #endregion

        #region 循检时的最大值、最小值及步进间隔
        /// <summary>
        /// 功能执行的结果最大取值
        /// </summary>
        int mMax { get; set; }
        /// <summary>
        /// 功能执行的结果最小取值
        /// </summary>
        int mMin { get; set; }
        /// <summary>
        /// 功能执行的结果步进间隔
        /// </summary>
        int mStep { get; set; }    
        #endregion

        #region 拷贝对象toReversal 
        /// <summary>
        /// 将当前结果产生一个对象相反的值
        /// </summary>
        IFunctionResult toReversal();
        #endregion


        #region 是否存在结果分支
        /// <summary>
        /// 如果当前对象是由几个子分支转换而来，那么对应多个子分支来源
        /// </summary>
        List<IFunctionResult> mSubItems { get; set; }


        /// <summary>
        /// 添加一个真值到子分支列表中
        /// </summary>
        void addTrueSubItem(IFunctionResult pResult);

        /// <summary>
        /// 添加一个真值或空值到子分支列表中
        /// </summary>
        void addTrueOrNothingSubItem(IFunctionResult pResult);

        /// <summary>
        /// 将子列表中所有存在假值的结果生成复合结果
        /// </summary>
        IFunctionResult collectSubItemListAnyFalse();

        /// <summary>
        /// 将子列表中所有存在假值或空值的结果生成复合结果
        /// </summary>
        IFunctionResult collectSubItemListAnyFalseOrNothing();

        /// <summary>
        /// 将子列表中所有存在真值的结果生成复合结果
        /// </summary>
        IFunctionResult collectSubItemListAnyTrue();

        /// <summary>
        /// 从子列表中收集结果
        /// </summary>
        IFunctionResult collectSubItemsResult();
        #endregion
    }


    /// <summary>
    /// 功能运行结果，用范型支持  IFunctionResult
    /// </summary>
    public interface IFunctionResult<TValue> : IFunctionResult
    {
        #region 创建一个全新的IFunctionResult对象
        /// <summary>
        /// 创建一个全新的IFunctionResult对象
        /// </summary>
        IFunctionResult<TValue> getNew();
        #endregion

        #region 返回一个IFunctionResult的自身对象
        /// <summary>
        /// 返回一个IFunctionResult的自身对象
        /// </summary>
        IFunctionResult<TValue> getSelf();
        #endregion

        #region 功能运行的的值
        /// <summary>
        /// 功能运行的的值
        /// </summary>
        TValue mValue { get; set; }
        #endregion

        #region 功能执行的下一个动作

        #region 功能完成后执行指定
        /// <summary>
        /// 功能无论完成与否都要执行指定
        /// </summary>
        IFunctionResult<TValue> nextDo(Action<IFunctionResult<TValue>> pHandler);

        /// <summary>
        /// 针对结果分支 返回一个新的IFunctionResult对象
        /// </summary>
        IFunctionResult<TValue> nextResult(Func<IFunctionResult<TValue>, IFunctionResult<TValue>> pHandler);

        /// <summary>
        /// 如果当前结果为真的时候的结果处理
        /// </summary>
        IFunctionResult<TValue> trueNextResult(Func<IFunctionResult<TValue>, IFunctionResult<TValue>> pHandler);

        /// <summary>
        /// 如果当前结果为真或空的时候的结果处理
        /// </summary>
        IFunctionResult<TValue> trueOrNothingNextResult(Func<IFunctionResult<TValue>, IFunctionResult<TValue>> pHandler);

        /// <summary>
        /// 如果当前结果为假的时候的结果处理
        /// </summary>
        IFunctionResult<TValue> falseNextResult(Func<IFunctionResult<TValue>, IFunctionResult<TValue>> pHandler);

        /// <summary>
        /// 如果当前结果为假或空的时候的结果处理
        /// </summary>
        IFunctionResult<TValue> falseOrNothingNextResult(Func<IFunctionResult<TValue>, IFunctionResult<TValue>> pHandler);

        /// <summary>
        /// 如果当前结果为空的时候的结果处理
        /// </summary>
        IFunctionResult<TValue> nothingNextResult(Func<IFunctionResult<TValue>, IFunctionResult<TValue>> pHandler);
        #endregion

        #region 针对结果分支定义的方法集

        /// <summary>
        /// 如果当前结果为真的时候
        /// </summary>
        IFunctionResult<TValue> trueNext(Action<IFunctionResult<TValue>> pHandler);

        /// <summary>
        /// 如果当前结果为真或空的时候
        /// </summary>
        IFunctionResult<TValue> trueOrNothingNext(Action<IFunctionResult<TValue>> pHandler);

        /// <summary>
        /// 如果当前结果为假的时候
        /// </summary>
        IFunctionResult<TValue> falseNext(Action<IFunctionResult<TValue>> pHandler);

        /// <summary>
        /// 如果当前结果为假或空的时候
        /// </summary>
        IFunctionResult<TValue> falseOrNothingNext(Action<IFunctionResult<TValue>> pHandler);

        /// <summary>
        /// 如果当前结果为空的时候
        /// </summary>
        IFunctionResult<TValue> nothingNext(Action<IFunctionResult<TValue>> pHandler);


        /// <summary>
        ///如果当前结果为真或假的时候
        /// </summary>
        IFunctionResult<TValue> resultNext(Action<IFunctionResult<TValue>> pSuccessHandler, Action<IFunctionResult<TValue>> pFailHandler, EMNothingAs pNothingAs = EMNothingAs.emIgnore);

        /// <summary>
        ///如果当前结果为真或假或空的时候
        /// </summary>
        IFunctionResult<TValue> resultNext(Action<IFunctionResult<TValue>> pSuccessHandler, Action<IFunctionResult<TValue>> pFailHandler, Action<IFunctionResult<TValue>> pNothingHandler);

        #endregion

        #endregion

        #region 向运行的结果中追加信息appendInfo()
        /// <summary>
        /// 向功能结果中添加信息
        /// </summary>
        /// <param name="pInfo">信息值</param>
        IFunctionResult<TValue> appendInfo(string pInfo);
        #endregion

        #region 向运行的结果中追加信息，并替换换行appendInfoLine()
        /// <summary>
        /// 向功能添加运行的的信息
        /// </summary>
        IFunctionResult<TValue> appendInfoLine(string pInfo);
        #endregion

        #region 向运行的结果中插入信息insertInfo()
        /// <summary>
        /// 向功能结果中插入信息
        /// </summary>
        /// <param name="pInfo">信息值</param>
        IFunctionResult<TValue> insertInfo(string pInfo);
        #endregion

        #region 向运行的结果中追加信息，并替换换行insertInfoLine()
        /// <summary>
        /// 向功能结果中插入运行的的信息
        /// </summary>
        IFunctionResult<TValue> insertInfoLine(string pInfo);
        #endregion

        #region setFalse() , setTrue() , setNothing()
        /// <summary>
        /// 设置mResult为假值，返回取值后的IFunctionResult对象
        /// </summary>
        IFunctionResult<TValue> setFalse();

        /// <summary>
        /// 设置mResult为假值，返回取值后的IFunctionResult对象
        /// </summary>
        IFunctionResult<TValue> setFalse(string pInfo);

        /// <summary>
        /// 设置mResult为真值，返回取值后的IFunctionResult对象
        /// </summary>
        IFunctionResult<TValue> setTrue();

        /// <summary>
        /// 设置mResult为真值,并设置mValue数据
        /// </summary>
        IFunctionResult<TValue> setTrue(TValue pValue);

        /// <summary>
        /// 设置mResult为空值，返回取值后的IFunctionResult对象
        /// </summary>
        IFunctionResult<TValue> setNothing();

        /// <summary>
        /// 设置mResult为空值，返回取值后的IFunctionResult对象
        /// </summary>
        IFunctionResult<TValue> setNothing(string pInfo); 
        #endregion

        #region 如果结果为假就抛出异常和如果结果为否或者空就抛出异常

        #region throwIfFalse()
        /// <summary>
        /// 如果结果为假就抛出异常
        /// </summary>
        IFunctionResult<TValue> throwIfFalse();

        /// <summary>
        /// 如果结果为假就抛出异常
        /// </summary>
        IFunctionResult<TValue> throwIfFalse(string pInfo);
        #endregion

        #region throwIfFalseOrNothing()
        /// <summary>
        /// 如果结果为否或者空就抛出异常
        /// </summary>
        IFunctionResult<TValue> throwIfFalseOrNothing();

        /// <summary>
        /// 如果结果为否或者空就抛出异常
        /// </summary>
        IFunctionResult<TValue> throwIfFalseOrNothing(string pInfo);
        #endregion

        #endregion

        #region 处理空结果nothingAsTrue()与 nothingAsFalse()
        /// <summary>
        /// 将空值作为True来处理
        /// </summary>
        IFunctionResult<TValue> nothingAsTrue();

        /// <summary>
        /// 将空值作为False来处理
        /// </summary>
        IFunctionResult<TValue> nothingAsFalse();
        #endregion
    }

    /// <summary>
    /// 成功失败结果类型，返回的IFunctionResult值为EMSuccessFail.resultSuccess和EMSuccessFail.resultFail
    /// </summary>
    public interface ISuccessFailResult : ISuccessFailResult<int>
    {
        /// <summary>
        /// 拷贝对象toReversal 
        /// 将当前结果产生一个对象相反的值
        /// </summary>
        new ISuccessFailResult toReversal();

        #region 范型转换
        /// <summary>
        /// 范型转换
        /// </summary>
        /// <typeparam name="TValue">值类型</typeparam>
        /// <returns>返回范型结果值</returns>
        ISuccessFailResult<TValue> toISuccessFailResultT<TValue>();

        /// <summary>
        /// 范型转换
        /// </summary>
        /// <typeparam name="TValue">值类型</typeparam>
        /// <param name="pValue">包含的结果值</param>
        /// <returns>返回范型结果值</returns>
        ISuccessFailResult<TValue> toISuccessFailResultT<TValue>(TValue pValue);

        /// <summary>
        /// 转换成YesNo结果
        /// </summary>
        IYesNoResult toYesNoResult();

        /// <summary>
        /// 转换成OKCancel结果
        /// </summary>
        IOKCancelResult toOKCancelResult();

        #endregion

        #region 向函数结果中收集子运行分支的数据信息

        /// <summary>
        /// 从子运行分支中收集数据，生成成功失败结果类型
        /// </summary>
        new ISuccessFailResult collectSubItemsResult();

        #endregion

        #region 如果是不成功的就抛出一个异常 throwIfFalse() 或 throwIfFalseOrNothing()
        /// <summary>
        /// 如果当前结果为否，则抛出一个异常
        /// </summary>
        new ISuccessFailResult throwIfFalse();

        /// <summary>
        /// 如果当前结果为否，则抛出一个包含当前异常信息的异常
        /// </summary>
        new ISuccessFailResult throwIfFalse(string pInfo);

        /// <summary>
        /// 如果当前结果为否或为空，则抛出一个异常
        /// </summary>
        new ISuccessFailResult throwIfFalseOrNothing();

        /// <summary>
        /// 如果当前结果为否或为空，则抛出一个包含当前异常信息的异常
        /// </summary>
        new ISuccessFailResult throwIfFalseOrNothing(string pInfo);

        /// <summary>
        /// 如果当前结果为真，则抛出一个异常
        /// </summary>
        new ISuccessFailResult throwIfTrue();

        /// <summary>
        /// 如果当前结果为真或为空，则抛出一个异常
        /// </summary>
        new ISuccessFailResult throwIfTrueOrNothing();
        #endregion

        #region 返回特定类型得ISuccessFailResult getSelf() 和 getNew()

        /// <summary>
        /// 返回一个ISuccessFailResult的自身对象
        /// </summary>
        new ISuccessFailResult getSelf();

        /// <summary>
        /// 创建一个全新的ISuccessFailResult对象
        /// </summary>
        new ISuccessFailResult getNew();
        #endregion

        #region 设定特定的值方法 setFalse() ， setTrue() ， setNothing()

        /// <summary>
        /// 将当前结果值设定为EMSuccessFail.resultFail，并返回当前对象
        /// </summary>
        new ISuccessFailResult setFalse();

        /// <summary>
        /// 将当前结果值设定为EMSuccessFail.resultSuccess，并返回当前对象
        /// </summary>
        new ISuccessFailResult setTrue();

        /// <summary>
        /// 将当前结果值设定为EMSuccessFail.resultDoNothing，并返回当前对象
        /// </summary>
        new ISuccessFailResult setNothing();
        #endregion

        #region 将空值作为某个特定值处理 nothingAsTrue() ， nothingAsFalse()
        /// <summary>
        /// 将空值作为真值返回
        /// </summary>
        new ISuccessFailResult nothingAsTrue();

        /// <summary>
        /// 将空值作为假值返回
        /// </summary>
        new ISuccessFailResult nothingAsFalse();
        #endregion

        #region 获取下一个结果分支 nextDo() ， nextResult() ， trueNextResult() ， trueOrNothingNextResult() ， falseNextResult() ， falseOrNothingNextResult() ， nothingNextResult()

        /// <summary>
        /// 功能无论完成与否都要执行指定
        /// </summary>
        new ISuccessFailResult nextDo(Action<ISuccessFailResult> pHandler);

        /// <summary>
        /// 针对结果分支 返回一个新的IFunctionResult对象
        /// </summary>
        new ISuccessFailResult nextResult(Func<ISuccessFailResult, ISuccessFailResult> pHandler);

        /// <summary>
        /// 如果结果为真，返回一个新的结果对象
        /// </summary>
        new ISuccessFailResult trueNextResult(Func<ISuccessFailResult, ISuccessFailResult> pHandler);

        /// <summary>
        /// 如果结果为真或空，返回一个新的结果对象
        /// </summary>
        new ISuccessFailResult trueOrNothingNextResult(Func<ISuccessFailResult, ISuccessFailResult> pHandler);

        /// <summary>
        /// 如果结果为假，返回一个新的结果对象
        /// </summary>
        new ISuccessFailResult falseNextResult(Func<ISuccessFailResult, ISuccessFailResult> pHandler);

        /// <summary>
        /// 如果结果为假或空，返回一个新的结果对象
        /// </summary>
        new ISuccessFailResult falseOrNothingNextResult(Func<ISuccessFailResult, ISuccessFailResult> pHandler);

        /// <summary>
        /// 如果结果为空，则返回一个新的结果对象
        /// </summary>
        new ISuccessFailResult nothingNextResult(Func<ISuccessFailResult, ISuccessFailResult> pHandler);
        #endregion

        #region 针对结果的处理 trueNext() , trueOrNothingNext() , falseNext() , falseOrNothingNext() , nothingNext()
        #region 针对结果分支的处理
        /// <summary>
        /// 如果当前结果为真的时候
        /// </summary>
        new ISuccessFailResult trueNext(Action<ISuccessFailResult> pHandler);

        /// <summary>
        /// 如果当前结果为真或空的时候
        /// </summary>
        new ISuccessFailResult trueOrNothingNext(Action<ISuccessFailResult> pHandler);

        /// <summary>
        /// 如果当前结果为假的时候
        /// </summary>
        new ISuccessFailResult falseNext(Action<ISuccessFailResult> pHandler);

        /// <summary>
        /// 如果当前结果为假或空的时候
        /// </summary>
        new ISuccessFailResult falseOrNothingNext(Action<ISuccessFailResult> pHandler);

        /// <summary>
        /// 如果当前结果为空的时候
        /// </summary>
        new ISuccessFailResult nothingNext(Action<ISuccessFailResult> pHandler);


        /// <summary>
        ///如果当前结果为真或假的时候
        /// </summary>
        new ISuccessFailResult resultNext(Action<ISuccessFailResult> pSuccessHandler, Action<ISuccessFailResult> pFailHandler, EMNothingAs pNothingAs = EMNothingAs.emIgnore);

        /// <summary>
        ///如果当前结果为真或假或空的时候
        /// </summary>
        new ISuccessFailResult resultNext(Action<ISuccessFailResult> pSuccessHandler, Action<ISuccessFailResult> pFailHandler, Action<ISuccessFailResult> pNothingHandler);

        #endregion

        #endregion
    }

    /// <summary>
    /// 范型成功失败结果类型，返回的IFunctionResult值为EMSuccessFail.resultSuccess和EMSuccessFail.resultFail
    /// </summary>
    public interface ISuccessFailResult<TValue> : IFunctionResult<TValue>
    {
        #region 拷贝对象toReversal 
        /// <summary>
        /// 将当前结果产生一个对象相反的值
        /// </summary>
        new ISuccessFailResult<TValue> toReversal();
        #endregion

        #region 功能运行的的值
        /// <summary>
        /// 功能运行的的值
        /// </summary>
        new TValue mValue { get; set; }
        #endregion

        #region 范型转换
        /// <summary>
        /// 转换 成非范型的结果
        /// </summary>
        ISuccessFailResult toISuccessFailResult();

        /// <summary>
        /// 范型转换
        /// </summary>
        IOKCancelResult<TValue> toIOKCancelResultT();

        /// <summary>
        /// 范型转换
        /// </summary>
        IYesNoResult<TValue> toIYesNoResultT();
        #endregion

        #region 如果结果不确定就抛出异常
        /// <summary>
        /// 如果结果为假，就抛出异常
        /// </summary>
        new ISuccessFailResult<TValue> throwIfFalse();

        /// <summary>
        /// 如果结果为假，就抛出包含自身异常内容的异常
        /// </summary>
        new ISuccessFailResult<TValue> throwIfFalse(string pInfo);

        /// <summary>
        /// 如果结果为假或空，就抛出异常
        /// </summary>
        new ISuccessFailResult<TValue> throwIfFalseOrNothing();

        /// <summary>
        /// 如果结果为假或空，就抛出包含自身异常内容的异常
        /// </summary>
        new ISuccessFailResult<TValue> throwIfFalseOrNothing(string pInfo);

        /// <summary>
        /// 如果结果为真，就抛出异常
        /// </summary>
        ISuccessFailResult<TValue> throwIfTrue();

        /// <summary>
        /// 如果结果为真或空，就抛出异常
        /// </summary>
        ISuccessFailResult<TValue> throwIfTrueOrNothing();
        #endregion

        #region 获取某些执行结果
        /// <summary>
        /// 返回一个ISuccessFailResult的自身对象
        /// </summary>
        new ISuccessFailResult<TValue> getSelf();

        /// <summary>
        /// 创建一个全新的ISuccessFailResult对象
        /// </summary>
        new ISuccessFailResult<TValue> getNew();
        #endregion

        #region 设置一些特定的值
        /// <summary>
        /// 将当前结果值设定为EMSuccessFail.resultFail，并返回当前对象
        /// </summary>
        new ISuccessFailResult<TValue> setFalse();

        /// <summary>
        /// 将当前结果值设定为EMSuccessFail.resultFail，并设置当前结果info值
        /// </summary>
        new ISuccessFailResult<TValue> setFalse(string pInfo);

        /// <summary>
        /// 将当前结果值设定为EMSuccessFail.resultFail，并返回当前对象
        /// </summary>
        ISuccessFailResult<TValue> setFail();

        /// <summary>
        /// 将当前结果值设定为EMSuccessFail.resultFail，并设置当前结果info值
        /// </summary>
        ISuccessFailResult<TValue> setFail(string pInfo);

        /// <summary>
        /// 将当前结果值设定为EMSuccessFail.resultSuccess，并返回当前对象
        /// </summary>
        new ISuccessFailResult<TValue> setTrue();

        /// <summary>
        /// 将当前结果值设定为EMSuccessFail.resultSuccess，并设置当前结果的mValue值
        /// </summary>
        new ISuccessFailResult<TValue> setTrue(TValue pValue);

        /// <summary>
        /// 将当前结果值设定为EMSuccessFail.resultSuccess，并返回当前对象
        /// </summary>
        ISuccessFailResult<TValue> setSuccess();

        /// <summary>
        /// 将当前结果值设定为EMSuccessFail.resultSuccess，并设置当前结果的mValue值
        /// </summary>
        ISuccessFailResult<TValue> setSuccess(TValue pValue);

        /// <summary>
        /// 将当前结果值设定为EMSuccessFail.resultDoNothing，并返回当前对象
        /// </summary>
        new ISuccessFailResult<TValue> setNothing();

        /// <summary>
        /// 范型转换
        /// </summary>
        /// <typeparam name="TValue2">值类型</typeparam>
        /// <returns>返回范型结果值</returns>
        ISuccessFailResult<TValue2> toISuccessFailResultT<TValue2>();

        /// <summary>
        /// 范型转换
        /// </summary>
        /// <typeparam name="TValue2">值类型</typeparam>
        /// <param name="pValue">包含的结果值</param>
        /// <returns>返回范型结果值</returns>
        ISuccessFailResult<TValue2> toISuccessFailResultT<TValue2>(TValue2 pValue);
        #endregion

        #region 从子结果对象中收集数据
        /// <summary>
        /// 从子运行分支中收集数据，生成成功失败结果类型
        /// </summary>
        new ISuccessFailResult<TValue> collectSubItemsResult();
        #endregion

        #region 空值处理
        /// <summary>
        /// 将空值作为真值返回
        /// </summary>
        new ISuccessFailResult<TValue> nothingAsTrue();

        /// <summary>
        /// 将空值作为假值返回
        /// </summary>
        new ISuccessFailResult<TValue> nothingAsFalse();
        #endregion

        #region 功能执行的下一个动作

        /// <summary>
        /// 功能无论完成与否都要执行指定
        /// </summary>
        new ISuccessFailResult<TValue> nextDo(Action<ISuccessFailResult<TValue>> pHandler);

        /// <summary>
        /// 针对结果分支 返回一个新的IFunctionResult对象
        /// </summary>
        new ISuccessFailResult<TValue> nextResult(Func<ISuccessFailResult<TValue>, ISuccessFailResult<TValue>> pHandler);

        /// <summary>
        /// 如果结果为真，返回一个新的结果对象
        /// </summary>
        new ISuccessFailResult<TValue> trueNextResult(Func<ISuccessFailResult<TValue>, ISuccessFailResult<TValue>> pHandler);

        /// <summary>
        /// 如果结果为真或空，返回一个新的结果对象
        /// </summary>
        new ISuccessFailResult<TValue> trueOrNothingNextResult(Func<ISuccessFailResult<TValue>, ISuccessFailResult<TValue>> pHandler);

        /// <summary>
        /// 如果结果为假，返回一个新的结果对象
        /// </summary>
        new ISuccessFailResult<TValue> falseNextResult(Func<ISuccessFailResult<TValue>, ISuccessFailResult<TValue>> pHandler);

        /// <summary>
        /// 如果结果为假或空，返回一个新的结果对象
        /// </summary>
        new ISuccessFailResult<TValue> falseOrNothingNextResult(Func<ISuccessFailResult<TValue>, ISuccessFailResult<TValue>> pHandler);

        /// <summary>
        /// 如果结果为空，则返回一个新的结果对象
        /// </summary>
        new ISuccessFailResult<TValue> nothingNextResult(Func<ISuccessFailResult<TValue>, ISuccessFailResult<TValue>> pHandler);

        #region 针对结果（结果分支）

        /// <summary>
        /// 如果当前结果为真的时候
        /// </summary>
        new ISuccessFailResult<TValue> trueNext(Action<ISuccessFailResult<TValue>> pHandler);

        /// <summary>
        /// 如果当前结果为真或空的时候
        /// </summary>
        new ISuccessFailResult<TValue> trueOrNothingNext(Action<ISuccessFailResult<TValue>> pHandler);

        /// <summary>
        /// 如果当前结果为假的时候
        /// </summary>
        new ISuccessFailResult<TValue> falseNext(Action<ISuccessFailResult<TValue>> pHandler);

        /// <summary>
        /// 如果当前结果为假或空的时候
        /// </summary>
        new ISuccessFailResult<TValue> falseOrNothingNext(Action<ISuccessFailResult<TValue>> pHandler);

        /// <summary>
        /// 如果当前结果为空的时候
        /// </summary>
        new ISuccessFailResult<TValue> nothingNext(Action<ISuccessFailResult<TValue>> pHandler);

        /// <summary>
        ///如果当前结果为真或假的时候
        /// </summary>
        new ISuccessFailResult<TValue> resultNext(Action<ISuccessFailResult<TValue>> pSuccessHandler, Action<ISuccessFailResult<TValue>> pFailHandler, EMNothingAs pNothingAs = EMNothingAs.emIgnore);

        /// <summary>
        ///如果当前结果为真或假或空的时候
        /// </summary>
        new ISuccessFailResult<TValue> resultNext(Action<ISuccessFailResult<TValue>> pSuccessHandler, Action<ISuccessFailResult<TValue>> pFailHandler, Action<ISuccessFailResult<TValue>> pNothingHandler);
        #endregion

        #endregion
    }


    /// <summary>
    /// 对象功能信息接听接口
    /// </summary>
    public interface IValueObject
    {
        /// <summary>
        /// Display text, kept separate from the untyped value it describes.
        /// </summary>
        string mText { get; set; }
        /// <summary>
        /// The untyped value. The generic IValueObject&lt;T&gt; hides it behind a typed mValue of
        /// the same name.
        /// </summary>
        object mValue { get; set; }
        /// <summary>
        /// Redeclares ToString so that implementers state it as part of the contract.
        /// </summary>
        string ToString();

    }
    /// <summary>
    /// Ordering compares against other IValueObject&lt;T&gt; instances of the same T only.
    /// </summary>
    public interface IValueObject<T> : IValueObject, IComparable<IValueObject<T>>
    {

        /// <summary>
        /// 属性值
        /// </summary>
        new T mValue { get; set; }

    }

    /// <summary>
    /// 是,否 结果类型，返回的IFunctionResult值为EMYesNo.resultYes和EMYesNo.resultNo
    /// </summary>
    public interface IYesNoResult : IYesNoResult<int>
    {
        #region 拷贝对象toReversal 
        /// <summary>
        /// 将当前结果产生一个对象相反的值
        /// </summary>
        new IYesNoResult toReversal();
        #endregion

        #region 范型转换
        /// <summary>
        /// 范型转换
        /// </summary>
        IYesNoResult<TValue> toIYesNoResult<TValue>();


        /// <summary>
        /// 范型转换
        /// </summary>
        IYesNoResult<TValue> toIYesNoResult<TValue>(TValue pValue);


        /// <summary>
        /// 范型转换
        /// </summary>
        ISuccessFailResult toISuccessFailResult();


        /// <summary>
        /// 范型转换
        /// </summary>
        IOKCancelResult toIOKCancelResult();
        #endregion

        #region 返回特定类型得IYesNoResult类型
        /// <summary>
        /// 返回一个IYesNoResult的自身对象
        /// </summary>
        new IYesNoResult getSelf();

        /// <summary>
        /// 创建一个全新的IYesNoResult对象
        /// </summary>
        new IYesNoResult getNew();
        #endregion

        #region 判断当前结果
        /// <summary>
        /// 如果结果为假，就抛出异常
        /// </summary>
        new IYesNoResult throwIfFalse();

        /// <summary>
        /// 如果结果为假或空，就抛出异常
        /// </summary>
        new IYesNoResult throwIfFalseOrNothing();

        /// <summary>
        /// 如果结果为真，就抛出异常
        /// </summary>
        new IYesNoResult throwIfTrue();

        /// <summary>
        /// 如果结果为真或空，就抛出异常
        /// </summary>
        new IYesNoResult throwIfTrueOrNothing();
        #endregion

        #region 设置当前Result值的设定
        /// <summary>
        /// 将当前结果值设定为EMYesNo.resultNo，并返回当前对象
        /// </summary>
        new IYesNoResult setFalse();

        /// <summary>
        /// 将当前结果值设定为EMYesNo.resultYes，并返回当前对象
        /// </summary>
        new IYesNoResult setTrue();

        /// <summary>
        /// 将当前结果值设定为EMYesNo.resultUnknown，并返回当前对象
        /// </summary>
        new IYesNoResult setNothing();
        #endregion

        #region 将空结果作为某个特定值处理
        /// <summary>
        /// 将空值作为真值返回
        /// </summary>
        new IYesNoResult nothingAsTrue();

        /// <summary>
        /// 将空值作为假值返回
        /// </summary>
        new IYesNoResult nothingAsFalse();
        #endregion

        #region 功能执行的下一个动作

        #region 完成操作后取得下一个操作结果
        /// <summary>
        /// 功能无论完成与否都要执行指定
        /// </summary>
        new IYesNoResult nextDo(Action<IYesNoResult> pHandler);

        /// <summary>
        /// 针对结果分支 返回一个新的IFunctionResult对象
        /// </summary>
        new IYesNoResult nextResult(Func<IYesNoResult, IYesNoResult> pHandler);

        /// <summary>
        /// 如果当前结果为真的时候的结果处理
        /// </summary>
        new IYesNoResult trueNextResult(Func<IYesNoResult, IYesNoResult> pHandler);
     
        /// <summary>
        /// 如果当前结果为真或空的时候的结果处理
        /// </summary>
        new IYesNoResult trueOrNothingNextResult(Func<IYesNoResult, IYesNoResult> pHandler);

        /// <summary>
        /// 如果当前结果为假的时候的结果处理
        /// </summary>
        new IYesNoResult falseNextResult(Func<IYesNoResult, IYesNoResult> pHandler);

        /// <summary>
        /// 如果当前结果为假或空的时候的结果处理
        /// </summary>
        new IYesNoResult falseOrNothingNextResult(Func<IYesNoResult, IYesNoResult> pHandler);

        /// <summary>
        /// 如果当前结果为空的时候的结果处理
        /// </summary>
        new IYesNoResult nothingNextResult(Func<IYesNoResult, IYesNoResult> pHandler);

        
        #endregion

        #region 根据结果分支执行后续处理
        /// <summary>
        /// 如果当前结果为真的时候
        /// </summary>
        new IYesNoResult trueNext(Action<IYesNoResult> pHandler);

        /// <summary>
        /// 如果当前结果为真或空的时候
        /// </summary>
        new IYesNoResult trueOrNothingNext(Action<IYesNoResult> pHandler);

        /// <summary>
        /// 如果当前结果为假的时候
        /// </summary>
        new IYesNoResult falseNext(Action<IYesNoResult> pHandler);

        /// <summary>
        /// 如果当前结果为假或空的时候
        /// </summary>
        new IYesNoResult falseOrNothingNext(Action<IYesNoResult> pHandler);

        /// <summary>
        /// 如果当前结果为空的时候
        /// </summary>
        new IYesNoResult nothingNext(Action<IYesNoResult> pHandler);

        /// <summary>
        ///如果当前结果为真或假的时候
        /// </summary>
        new IYesNoResult resultNext(Action<IYesNoResult> pYesHandler, Action<IYesNoResult> pNoHandler, EMNothingAs pNothingAs = EMNothingAs.emIgnore);

        /// <summary>
        ///如果当前结果为真或假或空的时候
        /// </summary>
        new IYesNoResult resultNext(Action<IYesNoResult> pYesHandler, Action<IYesNoResult> pNoHandler, Action<IYesNoResult> pUnknowHandler);
        #endregion

        #endregion
    }


    /// <summary>
    /// 是,否 范型结果类型，返回的IFunctionResult值为EMYesNo.resultYes和EMYesNo.resultNo
    /// </summary>
    public interface IYesNoResult<TValue> : IFunctionResult<TValue>
    {
        #region 拷贝对象toReversal 
        /// <summary>
        /// 将当前结果产生一个对象相反的值
        /// </summary>
        new IYesNoResult<TValue> toReversal();
        #endregion

        #region 功能运行的的值
        /// <summary>
        /// 功能运行的的值
        /// </summary>
        new TValue mValue { get; set; }
        #endregion

        #region 范型转换
        /// <summary>
        /// 范型转换
        /// </summary>
        IYesNoResult toIYesNoResult();        

        /// <summary>
        /// 范型转换
        /// </summary>
        ISuccessFailResult<TValue> toISuccessFailResultT();

        /// <summary>
        /// 范型转换
        /// </summary>
        IOKCancelResult<TValue> toIOKCancelResultT();
        #endregion

        #region 返回特定类型得IYesNoResult<TValue>类型
        /// <summary>
        /// 返回一个IYesNoResult的自身对象
        /// </summary>
        new IYesNoResult<TValue> getSelf();

        /// <summary>
        /// 创建一个全新的IYesNoResult对象
        /// </summary>
        new IYesNoResult<TValue> getNew();
        #endregion

        #region 判断当前结果
        /// <summary>
        /// 如果结果为假，就抛出异常
        /// </summary>
        new IYesNoResult<TValue> throwIfFalse();

        /// <summary>
        /// 如果结果为假或空，就抛出异常
        /// </summary>
        new IYesNoResult<TValue> throwIfFalseOrNothing();

        /// <summary>
        /// 如果结果为真，就抛出异常
        /// </summary>
        IYesNoResult<TValue> throwIfTrue();

        /// <summary>
        /// 如果结果为真或空，就抛出异常
        /// </summary>
        IYesNoResult<TValue> throwIfTrueOrNothing();
        #endregion

        #region 设置当前Result值的设定
        /// <summary>
        /// 将当前结果值设定为EMYesNo.resultNo，并返回当前对象
        /// </summary>
        new IYesNoResult<TValue> setFalse();

        /// <summary>
        /// 将当前结果值设定为EMYesNo.resultYes，并返回当前对象
        /// </summary>
        new IYesNoResult<TValue> setTrue();

        /// <summary>
        /// 将当前结果值设定为EMYesNo.resultUnknown，并返回当前对象
        /// </summary>
        new IYesNoResult<TValue> setNothing();
        #endregion

        #region 将空结果作为某个特定值处理
        /// <summary>
        /// 将空值作为真值返回
        /// </summary>
        new IYesNoResult<TValue> nothingAsTrue();

        /// <summary>
        /// 将空值作为假值返回
        /// </summary>
        new IYesNoResult<TValue> nothingAsFalse();
        #endregion

        #region 功能执行的下一个动作

        #region 完成操作后取得下一个操作结果
        /// <summary>
        /// 功能无论完成与否都要执行指定
        /// </summary>
        new IYesNoResult<TValue> nextDo(Action<IYesNoResult<TValue>> pHandler);

        /// <summary>
        /// 针对结果分支 返回一个新的IFunctionResult对象
        /// </summary>
        new IYesNoResult<TValue> nextResult(Func<IYesNoResult<TValue>, IYesNoResult<TValue>> pHandler);

        /// <summary>
        /// 如果当前结果为真的时候的结果处理
        /// </summary>
        new IYesNoResult<TValue> trueNextResult(Func<IYesNoResult<TValue>, IYesNoResult<TValue>> pHandler);

        /// <summary>
        /// 如果当前结果为真或空的时候的结果处理
        /// </summary>
        new IYesNoResult<TValue> trueOrNothingNextResult(Func<IYesNoResult<TValue>, IYesNoResult<TValue>> pHandler);

        /// <summary>
        /// 如果当前结果为假的时候的结果处理
        /// </summary>
        new IYesNoResult<TValue> falseNextResult(Func<IYesNoResult<TValue>, IYesNoResult<TValue>> pHandler);

        /// <summary>
        /// 如果当前结果为假或空的时候的结果处理
        /// </summary>
        new IYesNoResult<TValue> falseOrNothingNextResult(Func<IYesNoResult<TValue>, IYesNoResult<TValue>> pHandler);

        /// <summary>
        /// 如果当前结果为空的时候的结果处理
        /// </summary>
        new IYesNoResult<TValue> nothingNextResult(Func<IYesNoResult<TValue>, IYesNoResult<TValue>> pHandler);


        #endregion

        #region 根据结果分支执行后续处理
        /// <summary>
        /// 如果当前结果为真的时候
        /// </summary>
        new IYesNoResult<TValue> trueNext(Action<IYesNoResult<TValue>> pHandler);

        /// <summary>
        /// 如果当前结果为真或空的时候
        /// </summary>
        new IYesNoResult<TValue> trueOrNothingNext(Action<IYesNoResult<TValue>> pHandler);

        /// <summary>
        /// 如果当前结果为假的时候
        /// </summary>
        new IYesNoResult<TValue> falseNext(Action<IYesNoResult<TValue>> pHandler);

        /// <summary>
        /// 如果当前结果为假或空的时候
        /// </summary>
        new IYesNoResult<TValue> falseOrNothingNext(Action<IYesNoResult<TValue>> pHandler);

        /// <summary>
        /// 如果当前结果为空的时候
        /// </summary>
        new IYesNoResult<TValue> nothingNext(Action<IYesNoResult<TValue>> pHandler);

        /// <summary>
        ///如果当前结果为真或假的时候
        /// </summary>
        new IYesNoResult<TValue> resultNext(Action<IYesNoResult<TValue>> pYesHandler, Action<IYesNoResult<TValue>> pNoHandler, EMNothingAs pNothingAs = EMNothingAs.emIgnore);

        /// <summary>
        ///如果当前结果为真或假或空的时候
        /// </summary>
        new IYesNoResult<TValue> resultNext(Action<IYesNoResult<TValue>> pYesHandler, Action<IYesNoResult<TValue>> pNoHandler, Action<IYesNoResult<TValue>> pUnknowHandler);
        #endregion

        #endregion
    }

    /// <summary>
    /// OK ， Cancel 结果类型，返回的IFunctionResult值为EMOKCancel.resultOK和EMOKCancel.resultCancel
    /// </summary>
    public interface IOKCancelResult : IOKCancelResult<int>
    {
        #region 拷贝对象toReversal 
        /// <summary>
        /// 将当前结果产生一个对象相反的值
        /// </summary>
        new IOKCancelResult toReversal();
        #endregion

        #region 范型转换
        /// <summary>
        /// Converts to the generic OK/Cancel form with TValue left at its default.
        /// </summary>
        IOKCancelResult<TValue> toIOKCancelResultT<TValue>();

        /// <summary>
        /// Converts to the generic OK/Cancel form and carries pValue as the new value.
        /// </summary>
        IOKCancelResult<TValue> toIOKCancelResultT<TValue>(TValue pValue);

        /// <summary>
        /// 范型转换
        /// </summary>
        ISuccessFailResult toISuccessFailResult();


        /// <summary>
        /// 范型转换
        /// </summary>
        IYesNoResult toIYesNoResult();
        #endregion

        #region 确定当前结果，如果当前结果不符合预期，就抛出异常
        /// <summary>
        /// 如果结果为假，就抛出异常
        /// </summary>
        new IOKCancelResult throwIfFalse();

        /// <summary>
        /// 如果结果为假或空，就抛出异常
        /// </summary>
        new IOKCancelResult throwIfFalseOrNothing();

        /// <summary>
        /// 如果结果为真，就抛出异常
        /// </summary>
        new IOKCancelResult throwIfTrue();

        /// <summary>
        /// 如果结果为真或空，就抛出异常
        /// </summary>
        new IOKCancelResult throwIfTrueOrNothing();
        #endregion

        #region 返回特定类型得IOKCancelResult类型

        /// <summary>
        /// 返回一个IOKCancelResult的自身对象
        /// </summary>
        new IOKCancelResult getSelf();

        /// <summary>
        /// 创建一个全新的IOKCancelResult对象
        /// </summary>
        new IOKCancelResult getNew();
        #endregion

        #region 设置当前Result值的设定
        /// <summary>
        /// 将当前结果值设定为EMOKCancel.resultCancel，并返回当前对象
        /// </summary>
        new IOKCancelResult setFalse();

        /// <summary>
        /// 将当前结果值设定为EMOKCancel.resultOK，并返回当前对象
        /// </summary>
        new IOKCancelResult setTrue();

        /// <summary>
        /// 将当前结果值设定为EMOKCancel.resultUnknown，并返回当前对象
        /// </summary>
        new IOKCancelResult setNothing();
        #endregion

        #region 将空结果作为某个特定值返回
        /// <summary>
        /// 将空值作为真值返回
        /// </summary>
        new IOKCancelResult nothingAsTrue();

        /// <summary>
        /// 将空值作为假值返回
        /// </summary>
        new IOKCancelResult nothingAsFalse();
        #endregion

        #region 功能执行的下一个动作

        #region 完成操作后取得下一个操作结果
        /// <summary>
        /// 功能无论完成与否都要执行指定
        /// </summary>
        new IOKCancelResult nextDo(Action<IOKCancelResult> pHandler);

        /// <summary>
        /// 针对结果分支 返回一个新的IFunctionResult对象
        /// </summary>
        new IOKCancelResult nextResult(Func<IOKCancelResult, IOKCancelResult> pHandler);

        /// <summary>
        /// 如果当前结果为真的时候的结果处理
        /// </summary>
        new IOKCancelResult trueNextResult(Func<IOKCancelResult, IOKCancelResult> pHandler);

        /// <summary>
        /// 如果当前结果为真或空的时候的结果处理
        /// </summary>
        new IOKCancelResult trueOrNothingNextResult(Func<IOKCancelResult, IOKCancelResult> pHandler);

        /// <summary>
        /// 如果当前结果为假的时候的结果处理
        /// </summary>
        new IOKCancelResult falseNextResult(Func<IOKCancelResult, IOKCancelResult> pHandler);

        /// <summary>
        /// 如果当前结果为假或空的时候的结果处理
        /// </summary>
        new IOKCancelResult falseOrNothingNextResult(Func<IOKCancelResult, IOKCancelResult> pHandler);

        /// <summary>
        /// 如果当前结果为空的时候的结果处理
        /// </summary>
        new IOKCancelResult nothingNextResult(Func<IOKCancelResult, IOKCancelResult> pHandler);

        #endregion

        #region 根据结果分支执行后续处理
        /// <summary>
        /// 如果当前结果为真的时候
        /// </summary>
        new IOKCancelResult trueNext(Action<IOKCancelResult> pHandler);

        /// <summary>
        /// 如果当前结果为真或空的时候
        /// </summary>
        new IOKCancelResult trueOrNothingNext(Action<IOKCancelResult> pHandler);

        /// <summary>
        /// 如果当前结果为假的时候
        /// </summary>
        new IOKCancelResult falseNext(Action<IOKCancelResult> pHandler);

        /// <summary>
        /// 如果当前结果为假或空的时候
        /// </summary>
        new IOKCancelResult falseOrNothingNext(Action<IOKCancelResult> pHandler);

        /// <summary>
        /// 如果当前结果为空的时候
        /// </summary>
        new IOKCancelResult nothingNext(Action<IOKCancelResult> pHandler);

        /// <summary>
        ///如果当前结果为真或假的时候
        /// </summary>
        new IOKCancelResult resultNext(Action<IOKCancelResult> pOKHandler, Action<IOKCancelResult> pCancelHandler, EMNothingAs pNothingAs = EMNothingAs.emIgnore);

        /// <summary>
        ///如果当前结果为真或假或空的时候
        /// </summary>
        new IOKCancelResult resultNext(Action<IOKCancelResult> pOKHandler, Action<IOKCancelResult> pCancelHandler, Action<IOKCancelResult> pUnknowHandler);
        #endregion

        #endregion
    }

    /// <summary>
    /// OK ， Cancel 结果类型，返回的IFunctionResult值为EMOKCancel.resultOK和EMOKCancel.resultCancel
    /// </summary>
    public interface IOKCancelResult<TValue> : IFunctionResult<TValue>
    {
        #region 拷贝对象toReversal

        /// <summary>
        /// 将当前结果产生一个对象相反的值
        /// </summary>
        new IOKCancelResult<TValue> toReversal();
        #endregion

        #region 值
        /// <summary>
        /// 功能运行的的值
        /// </summary>
        new TValue mValue { get; set; }
        #endregion

        #region 范型转换
        /// <summary>
        /// 范型转换
        /// </summary>
        IOKCancelResult toIOKCancelResult();

        /// <summary>
        /// Converts to a different value type. Only an overload that takes the new value is
        /// declared here.
        /// </summary>
        IOKCancelResult<TValue2> toIOKCancelResultT<TValue2>(TValue2 pValue);

        /// <summary>
        /// 范型转换
        /// </summary>
        ISuccessFailResult<TValue> toISuccessFailResultT();


        /// <summary>
        /// 范型转换
        /// </summary>
        IYesNoResult<TValue> toIYesNoResultT();
        #endregion

        #region 确定当前结果，如果当前结果不符合预期，就抛出异常
        /// <summary>
        /// 如果结果为假，就抛出异常
        /// </summary>
        new IOKCancelResult<TValue> throwIfFalse();

        /// <summary>
        /// 如果结果为假或空，就抛出异常
        /// </summary>
        new IOKCancelResult<TValue> throwIfFalseOrNothing();

        /// <summary>
        /// 如果结果为真，就抛出异常
        /// </summary>
        IOKCancelResult<TValue> throwIfTrue();

        /// <summary>
        /// 如果结果为真或空，就抛出异常
        /// </summary>
        IOKCancelResult<TValue> throwIfTrueOrNothing();
        #endregion

        #region 返回特定类型得IOKCancelResult类型

        /// <summary>
        /// 返回一个IOKCancelResult的自身对象
        /// </summary>
        new IOKCancelResult<TValue> getSelf();

        /// <summary>
        /// 创建一个全新的IOKCancelResult对象
        /// </summary>
        new IOKCancelResult<TValue> getNew();
        #endregion

        #region 设置当前Result值的设定
        /// <summary>
        /// 将当前结果值设定为EMOKCancel.resultCancel，并返回当前对象
        /// </summary>
        new IOKCancelResult<TValue> setFalse();

        /// <summary>
        /// 将当前结果值设定为EMOKCancel.resultOK，并返回当前对象
        /// </summary>
        new IOKCancelResult<TValue> setTrue();

        /// <summary>
        /// 将当前结果值设定为EMOKCancel.resultUnknown，并返回当前对象
        /// </summary>
        new IOKCancelResult<TValue> setNothing();
        #endregion

        #region 将空结果作为某个特定值返回
        /// <summary>
        /// 将空值作为真值返回
        /// </summary>
        new IOKCancelResult<TValue> nothingAsTrue();

        /// <summary>
        /// 将空值作为假值返回
        /// </summary>
        new IOKCancelResult<TValue> nothingAsFalse();
        #endregion

        #region 功能执行的下一个动作

        #region 完成操作后取得下一个操作结果
        /// <summary>
        /// 功能无论完成与否都要执行指定
        /// </summary>
        new IOKCancelResult<TValue> nextDo(Action<IOKCancelResult<TValue>> pHandler);

        /// <summary>
        /// 针对结果分支 返回一个新的IFunctionResult对象
        /// </summary>
        new IOKCancelResult<TValue> nextResult(Func<IOKCancelResult<TValue>, IOKCancelResult<TValue>> pHandler);

        /// <summary>
        /// 如果当前结果为真的时候的结果处理
        /// </summary>
        new IOKCancelResult<TValue> trueNextResult(Func<IOKCancelResult<TValue>, IOKCancelResult<TValue>> pHandler);

        /// <summary>
        /// 如果当前结果为真或空的时候的结果处理
        /// </summary>
        new IOKCancelResult<TValue> trueOrNothingNextResult(Func<IOKCancelResult<TValue>, IOKCancelResult<TValue>> pHandler);

        /// <summary>
        /// 如果当前结果为假的时候的结果处理
        /// </summary>
        new IOKCancelResult<TValue> falseNextResult(Func<IOKCancelResult<TValue>, IOKCancelResult<TValue>> pHandler);

        /// <summary>
        /// 如果当前结果为假或空的时候的结果处理
        /// </summary>
        new IOKCancelResult<TValue> falseOrNothingNextResult(Func<IOKCancelResult<TValue>, IOKCancelResult<TValue>> pHandler);

        /// <summary>
        /// 如果当前结果为空的时候的结果处理
        /// </summary>
        new IOKCancelResult<TValue> nothingNextResult(Func<IOKCancelResult<TValue>, IOKCancelResult<TValue>> pHandler);


        #endregion

        #region 根据结果分支执行后续处理
        /// <summary>
        /// 如果当前结果为真的时候
        /// </summary>
        new IOKCancelResult<TValue> trueNext(Action<IOKCancelResult<TValue>> pHandler);

        /// <summary>
        /// 如果当前结果为真或空的时候
        /// </summary>
        new IOKCancelResult<TValue> trueOrNothingNext(Action<IOKCancelResult<TValue>> pHandler);

        /// <summary>
        /// 如果当前结果为假的时候
        /// </summary>
        new IOKCancelResult<TValue> falseNext(Action<IOKCancelResult<TValue>> pHandler);

        /// <summary>
        /// 如果当前结果为假或空的时候
        /// </summary>
        new IOKCancelResult<TValue> falseOrNothingNext(Action<IOKCancelResult<TValue>> pHandler);

        /// <summary>
        /// 如果当前结果为空的时候
        /// </summary>
        new IOKCancelResult<TValue> nothingNext(Action<IOKCancelResult<TValue>> pHandler);

        /// <summary>
        ///如果当前结果为真或假的时候
        /// </summary>
        new IOKCancelResult<TValue> resultNext(Action<IOKCancelResult<TValue>> pOKHandler, Action<IOKCancelResult<TValue>> pCancelHandler, EMNothingAs pNothingAs = EMNothingAs.emIgnore);

        /// <summary>
        ///如果当前结果为真或假或空的时候
        /// </summary>
        new IOKCancelResult<TValue> resultNext(Action<IOKCancelResult<TValue>> pOKHandler, Action<IOKCancelResult<TValue>> pCancelHandler, Action<IOKCancelResult<TValue>> pUnknownHandler);
        #endregion

        #endregion
    }

}
