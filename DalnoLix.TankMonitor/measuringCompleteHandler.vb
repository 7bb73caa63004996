''' <summary>
''' Callback reporting a finished measurement: message text, result value and its message status.
''' </summary>
Public Delegate Sub measuringCompleteHandler(pMessage As String, pValue As Object, pResultStatus As DalnoLix.Contracts.Base.EMMessageStatus)
