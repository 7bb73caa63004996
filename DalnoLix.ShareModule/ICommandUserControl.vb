' Contract for looking up a DotNetBar Command by name and binding one, with each call reporting
' success or failure.
Imports Lorvinix.ShareModule

''' <summary>
''' 命令执行者接口
''' </summary>
Public Interface ICommandUserControl

    Function getCommand(ByVal pCommandName As String) As SuccessFailResult(Of DevComponents.DotNetBar.Command)

    Function bindingCommand(ByVal pCommand As DevComponents.DotNetBar.Command) As SuccessFailResult

End Interface
