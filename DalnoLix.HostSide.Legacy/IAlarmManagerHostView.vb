''' <summary>Define a interface let alarm control use, the notification here will finale processed by manager Alarm at other place</summary>
Public Interface IAlarmManagerHostView

    ''' <param name="pAlarmData">The AlarmData define in Alarm control binding Alarm table at the other databasel</param>
    ''' <remarks>Manager will process and send SMS or Email to the interested people</remarks>
    Sub NewAlert(ByVal pAlarmData As IAlarmDataHostView)

    ''' <remarks> The reason we maintain AlarmData structure in Alarm control and manager can get this message and the control actually draw alarm in screen</remarks>
    Sub RemoveAlert(ByVal pAlarmData As IAlarmDataHostView)

    ''' <remarks> The reason we maintain AlarmData structure in Alarm control and manager can get this message and the control actually update alarm information in screen</remarks>
    Sub UpdateAlert(ByVal pAlarmData As IAlarmDataHostView)

End Interface
