''' <summary>
''' Callback signatures used across the program. Two mission callbacks report progress (message text
''' with a background flag) and completion (message, result object and EnumMessageStatus). The rest
''' are sender/event-args handlers for global, timer, view and remoting events, plus a parameterless
''' run-mode handler.
''' </summary>
Public Delegate Sub MissionProgressCaller(ByVal pMessage As String, ByVal pBackground As Boolean)
Public Delegate Sub MissionCompleteCaller(ByVal pMessage As String, ByVal pValue As Object, ByVal pResultStatus As EnumMessageStatus)
Public Delegate Sub TMRemotingStatusChange(sender As Object, e As RemotingStatusChangeEventArgs)
Public Delegate Sub GlobalEventHandler(sender As Object, e As GlobalEventArgs)
Public Delegate Sub GlobalMessageShowEventHandler(sender As Object, e As GlobalMessageEventArgs)
Public Delegate Sub GlobalStatusChangeEventHandler(sender As Object, e As GlobalStatusChangedEventArgs)
Public Delegate Sub GlobalTimerEventHandler(sender As Object, e As TimerEventArgs)
Public Delegate Sub GlobalViewChangeEventHandler(sender As Object, e As GlobalViewChangeEventArgs)
Public Delegate Sub RunModeChangedEventHandler()
