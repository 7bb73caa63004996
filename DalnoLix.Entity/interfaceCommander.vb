' Declares the contracts for pluggable commanders and helper workers. ICommander extends
' IPluginCommander, which extends IRestartCommander, which extends IBaseCommand and so
' IDisposable. An ICommander implementer must therefore supply every member along that chain, from
' init and run to initForm and getExtendKey. ISuspendable declares suspend and comeback with the
' same signatures as IRestartCommander, so one VB method can implement both through a single
' Implements clause.
Imports Lorvinix.ShareModuleV103
Imports DalnoLix.ShareModuleV104

Public Interface IBaseCommand
    Inherits IDisposable
    Function init() As HandleResult(Of String)
    Function getExtendName() As String
    Function canClose() As OKCancelResult
    Function needPassword() As Boolean
    Sub clearHistory(ByVal pTime As DateTime)
    Sub clearHistory()
    Function run() As HandleResult(Of String)
    ''' <summary>
    ''' mInitOK is read-only to callers, while mHalt can also be set from outside.
    ''' </summary>
    ReadOnly Property mInitOK As Boolean
    Property mHalt() As Boolean
End Interface

Public Interface IRestartCommander
    Inherits IBaseCommand
    Sub restart()
    Function suspend() As Boolean
    Function comeback() As Boolean
    ''' <summary>
    ''' 清理资源
    ''' </summary>
    ''' <remarks></remarks>
    Sub disposeForRestart()
End Interface

' A copy of DalnoLix.Contracts.Main.IHistoryClear, which is built; this one stays out of the build.
#If CopyOutOfBuild Then
Public Interface IHistoryClear
    Inherits IDisposable
    Sub clearHistory(ByVal pTime As DateTime)
    Sub clearHistory()
End Interface
#End If

Public Interface ICommander
    Inherits IPluginCommander
    Function getExtendKey() As ExtendModuleEnum
End Interface

Public Interface IPluginCommander
    Inherits IRestartCommander
    Function initForm(pMDI As IMDIForm) As HandleResult(Of String)
End Interface

Public Interface ISuspendable
    Property mSuspend As Boolean
    Function suspend() As Boolean
    Function comeback() As Boolean
End Interface

Public Interface IExtraSoldier
    Inherits IDisposable
    Function init() As Boolean
    Function run(ByVal pProgressCaller As MissionProgressCaller, ByVal pCompleteCaller As MissionCompleteCaller) As Boolean
    Sub halt()
End Interface
