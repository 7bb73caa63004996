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
        ' Other names of the same results, as the callers spell them and take them: the mixed
        ' density's ResultWithoutHandle is the fail (FalseEnd, mFail) on which the servo or HIMS
        ' density stands in; the empty lock's FalseContinue is a plain fail; mYes, ok with the end,
        ' lets an alarm end where handleOK does not.
        OK = handleOK
        mYes = handleOK Or handleEnd
        [Error] = handleFail : Fail = handleFail : Failed = handleFail : failt = handleFail : mFail = handleFail
        mError = handleFail : errorState = handleFail : FT = handleFail : Failure = handleFail
        Exception = handleFail : eFail = handleFail : ErrorValue = handleFail : NG_IllegalParameter = handleFail
        NG_FatalError = handleFail : NG_NoData = handleFail : Param_IsNot_Correct = handleFail
        Not_Ready = handleFail : mDataError = handleFail
        mInvalidResult = handleFail : failFromDevice = handleFail : commNotReady = handleFail
        noBackupComm = handleFail : overtime = handleFail : Warn = handleFail : Warning = handleFail
        mNegative = handleFail : hasNoValue = handleFail
        Cancel = handleCancel : mCancel = handleCancel : Abort = handleCancel : none = handleCancel
        quit = handleCancel : Other = handleCancel : OtherLogic = handleCancel
        DoNotNeedHandle = handleCancel : ResultWithoutHandle = handleFail : Pause = handleCancel
        Finished = handleEnd : Doing = handleContinue
        FalseEnd = handleFail : FalseContinue = handleFail
        ' The tank monitor's (038) names of the same values (and its own values where it names more).
        [找不到目标] = handleFail
    End Enum

End Namespace
