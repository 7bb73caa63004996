' Contract for user controls that bind DotNetBar Command objects and return one by name inside a
' SuccessFailResult.
Imports DevComponents.DotNetBar
Imports Lorvinix.ShareModuleV103

''' <summary>
''' 拥有按钮的用户控件
''' </summary>
''' <remarks></remarks>
Public Interface ICommandUserControl
    Function bindingCommand(ByVal pCommand As Command) As SuccessFailResult
    Function getCommand(ByVal pCommandName As String) As SuccessFailResult(Of Command)
End Interface
