Namespace Lorvinix.ShareModule

    ''' <summary>
    ''' 处理结果
    ''' </summary>
    Public Enum EMHandleResult
        ''' <summary>
        ''' 结束
        ''' </summary>
        handleEnd = 1
        ''' <summary>
        ''' 继续
        ''' </summary>
        handleContinue = 2
        ''' <summary>
        ''' 失败
        ''' </summary>
        handleFail = 4
        ''' <summary>
        ''' 成功
        ''' </summary>
        handleOK = 8
        ''' <summary>
        ''' 取消成功
        ''' </summary>
        handleCancel = 16
        ' Other names of the same results, as the callers spell them; the combined names join
        ' two results (ok or fail with end or continue).
        OK = handleOK : Success = handleOK : mOK = handleOK : Successed = handleOK : mSuccess = handleOK
        S = handleOK : Good = handleOK : hasValue = handleOK : Handled = handleOK : Sucess = handleOK
        标记为空执行 = handleOK
        Succeed = handleOK : SUC = handleOK : hrSuccess = handleOK : eSuccess = handleOK : mYes = handleOK
        OK_Result = handleOK : SuccessButValueChanged = handleOK : WriteValue = handleOK : Insert = handleOK
        DataChanged = handleOK : MaybeAlert = handleOK : Ready = handleOK : Change = handleOK
        [Error] = handleFail : Fail = handleFail : Failed = handleFail : failt = handleFail : mFail = handleFail
        mError = handleFail : errorState = handleFail : FT = handleFail : Failure = handleFail
        Exception = handleFail : eFail = handleFail : ErrorValue = handleFail : NG_IllegalParameter = handleFail
        NG_FatalError = handleFail : NG_NoData = handleFail : Param_IsNot_Correct = handleFail
        Not_Ready = handleFail : Parent_Not_Ready = handleFail : mDataError = handleFail
        mInvalidResult = handleFail : failFromDevice = handleFail : commNotReady = handleFail
        noBackupComm = handleFail : overtime = handleFail : Warn = handleFail : Warning = handleFail
        mNegative = handleFail : hasNoValue = handleFail
        Cancel = handleCancel : mCancel = handleCancel : Abort = handleCancel : none = handleCancel
        quit = handleCancel : Other = handleCancel : OtherLogic = handleCancel
        DoNotNeedHandle = handleCancel : ResultWithoutHandle = handleCancel : Pause = handleCancel
        Finished = handleEnd : Doing = handleContinue
        OKContinue = handleOK Or handleContinue : FalseEnd = handleFail Or handleEnd
        FalseContinue = handleFail Or handleContinue
        ' The tank monitor's (038) names of the same values (and its own values where it names more).
        [成功] = handleOK
        [找不到目标] = handleFail
    End Enum

End Namespace
