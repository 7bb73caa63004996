' Declares how a control binds a Command and finds one by name, with each call reporting success
' or failure.
Imports Lorvinix.ShareModuleV200
Imports DevComponents.DotNetBar

''' <summary>
''' 在命令发起端重写
''' </summary>
''' <remarks></remarks>
Public Interface ICommandUserControl

    Function bindingCommand(ByVal pCommand As Command) As SuccessFailResult

    Function getCommand(ByVal pCommandName As String) As SuccessFailResult(Of Command)


End Interface
