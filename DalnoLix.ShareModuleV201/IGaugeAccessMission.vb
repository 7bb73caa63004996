' Declares a disposable gauge-access job with init, run and halt. run takes a progress callback
' and a completion callback, and the completion callback receives a message, a value and an
' EMMessageStatus.
Imports Lorvinix.ShareModuleV200

Public Delegate Sub MissionProgressCaller(pMessage As String, pBackground As Boolean)
Public Delegate Sub MissionCompleteCaller(pMessage As String, pValue As Object, ByVal pResultStatus As EMMessageStatus)

''' <summary>
''' 仪表访问接口
''' </summary>
''' <remarks></remarks>
Public Interface IGaugeAccessMission
    Inherits IDisposable

    Function init() As SuccessFailResult
    Function run(pProgressCaller As MissionProgressCaller, pCompleteCaller As MissionCompleteCaller) As SuccessFailResult
    Sub halt()

End Interface
