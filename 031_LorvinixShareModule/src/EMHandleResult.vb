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
        ' Other names of the same results, as the callers spell them and take them: a child's
        ' Parent_Not_Ready passes its part; the mixed density's ResultWithoutHandle is the fail
        ' (FalseEnd, mFail) on which the servo or HIMS density stands in; the empty lock's
        ' OKContinue and FalseContinue are plain ok and fail; mYes, ok with the end, lets an alarm
        ' end where mOK does not.
        OK = handleOK : Success = handleOK : mOK = handleOK : Successed = handleOK : mSuccess = handleOK
        S = handleOK : Good = handleOK : hasValue = handleOK : Handled = handleOK : Sucess = handleOK
        标记为空执行 = handleOK
        Succeed = handleOK : SUC = handleOK : hrSuccess = handleOK : eSuccess = handleOK : mYes = handleOK Or handleEnd
        OK_Result = handleOK : SuccessButValueChanged = handleOK : WriteValue = handleOK : Insert = handleOK
        DataChanged = handleOK : MaybeAlert = handleOK : Ready = handleOK : Change = handleOK
        [Error] = handleFail : Fail = handleFail : Failed = handleFail : failt = handleFail : mFail = handleFail
        mError = handleFail : errorState = handleFail : FT = handleFail : Failure = handleFail
        Exception = handleFail : eFail = handleFail : ErrorValue = handleFail : NG_IllegalParameter = handleFail
        NG_FatalError = handleFail : NG_NoData = handleFail : Param_IsNot_Correct = handleFail
        Not_Ready = handleFail : Parent_Not_Ready = handleOK : mDataError = handleFail
        mInvalidResult = handleFail : failFromDevice = handleFail : commNotReady = handleFail
        noBackupComm = handleFail : overtime = handleFail : Warn = handleFail : Warning = handleFail
        mNegative = handleFail : hasNoValue = handleFail
        Cancel = handleCancel : mCancel = handleCancel : Abort = handleCancel : none = handleCancel
        quit = handleCancel : Other = handleCancel : OtherLogic = handleCancel
        DoNotNeedHandle = handleCancel : ResultWithoutHandle = handleFail : Pause = handleCancel
        Finished = handleEnd : Doing = handleContinue
        OKContinue = handleOK : FalseEnd = handleFail : FalseContinue = handleFail
        ' The tank monitor's (038) names of the same values (and its own values where it names more).
        [成功] = handleOK
        [找不到目标] = handleFail
    End Enum

End Namespace
