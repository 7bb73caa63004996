Public Enum EMHistorySaveType
    ''' <summary>
    ''' Shifts give bits 1, 2, 4, 8 and 16, so levels combine with Or; a new level needs 1
    ''' &lt;&lt; 5.
    ''' </summary>
    saveAll = 1 << 0

    ''' <summary>
    ''' 需要将历史记录进行分层储存,因为历史记录数据太大,如果没有必要的初始化的信息,查询的时候会加载大量的数据
    ''' 1分钟/次的任务 
    ''' </summary>
    ''' <remarks>完整的记录</remarks>
    saveRunTank = 1 << 1

    ''' <summary>
    ''' 运行状态发生了改变
    ''' </summary>
    ''' <remarks>运行油罐的状态的大的改变 </remarks>
    saveRunStatusChanged = 1 << 2

    ''' <summary>
    ''' 1/小时的任务
    ''' </summary>
    saveByHour = 1 << 3
    saveByApp = 1 << 4
    ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    [mHostView] = saveByApp
    [LongHistory] = saveByHour
    [ShortHistory_RangOutTankOff] = saveRunTank
    [ShortHistory_TankStatusChanged] = saveRunStatusChanged
    [ApplicationCommand] = saveByApp
End Enum
