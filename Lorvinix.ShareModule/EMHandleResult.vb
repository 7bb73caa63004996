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
        ' Other names of handleOK and handleFail, as DalnoLix's GlobalBase spells them where it passes on
        ' the licence check's result.
        OK = handleOK : Fail = handleFail
        ' ok with the end: lets an alarm end where handleOK does not.
        mYes = handleOK Or handleEnd
    End Enum

End Namespace
