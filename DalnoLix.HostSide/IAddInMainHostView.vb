' Declares what a host calls on an add-in's main object: init with a host object, start, commands,
' config export and lookup, a close check and disposal.
Imports Lorvinix.ShareModule

Public Interface IAddInMainHostView
    Function getMainFormPartDefine() As String
    Sub commandHandle(pCommandName As String, pCommandParameter As String)
    Function getAddInKey() As TwoParameter(Of Guid, String)
    Function getAlarmManager() As IAlarmManagerHostView
    Function exportConfig(pConfigJSON As String) As SuccessFailResult
    Function getConfigValueOrDefault(pConfigName As String, pDefaultValue As String) As String
    ''' <summary>
    ''' Hands the add-in the IHostObjectHostView it uses to reach host services.
    ''' </summary>
    Function addInInit(pHost As IHostObjectHostView) As SuccessFailResult
    Function addInStart() As SuccessFailResult

    Function canClose() As OKCancelResult

    Sub disposeMe()

End Interface
