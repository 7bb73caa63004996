' Provides restart and disposeForRestart, which prepares for a restart; both return
' SuccessFailResult.
Imports Lorvinix.ShareModule

Public Interface IRestartable
    Function restart() As SuccessFailResult
    ''' <summary>
    ''' 为重新启动准备
    ''' </summary>
    Function disposeForRestart() As SuccessFailResult


End Interface
