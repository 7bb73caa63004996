''' <summary>
''' Callback that reports a mission's final message, its result value and its status.
''' </summary>
Public Delegate Sub MissionCompleteCaller(ByVal pMessage As String, ByVal pValue As Object, ByVal pResultStatus As EMMessageStatus)
