Imports Lorvinix.ShareModule
Public Interface IPauseable

    ''' <summary>
    ''' isPause can be set directly, besides pauseMe and resumeMe, which report results.
    ''' </summary>
    Property isPause As Boolean
    ''' <summary>
    ''' 暂停
    ''' </summary>
    ''' <returns></returns>
    Function pauseMe() As SuccessFailResult
    ''' <summary>
    ''' 恢复
    ''' </summary>
    ''' <returns></returns>
    Function resumeMe() As SuccessFailResult

End Interface
