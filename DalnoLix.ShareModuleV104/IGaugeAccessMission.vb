' Contract for a disposable gauge-reading mission. It is set up with init, run with progress and
' completion callbacks, and stopped with halt.
Imports Lorvinix.ShareModuleV103

''' <summary>
''' 定义可以运行抄表任务的接口，主要是给wsmanager模块使用，用于获取当前仪表的工作状态
''' </summary>
''' <remarks></remarks>
Public Interface IGaugeAccessMission
    Inherits IDisposable
    ''' <summary>
    ''' 初始化，配置好各种参数
    ''' </summary>
    ''' <remarks></remarks>
    Function init() As SuccessFailResult

    Function run(ByVal pProgressCaller As MissionProgressCaller, ByVal pCompleteCaller As MissionCompleteCaller) As SuccessFailResult
    Sub halt()
End Interface
