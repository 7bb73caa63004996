''' <summary>
''' Receives alarm records to add, remove or update as IAlarmDataHostView.
''' </summary>
Public Interface IAlarmManagerHostView
    Sub NewAlert(pAlarmData As IAlarmDataHostView)
    Sub RemoveAlert(pAlarmData As IAlarmDataHostView)
    Sub UpdateAlert(pAlarmData As IAlarmDataHostView)

End Interface
