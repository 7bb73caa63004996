''' <summary>
''' system busy status
''' </summary>
''' <remarks></remarks>
Public Enum BusyStatusEnum
    systemExitBegin = &H3

    systemExitOK = &H4

    systemBusyBegin = &H5
    systemBusyEnd = &H6
    systemBusyProgress = &H7

    systemExitProgress = &H8

    systemEnterProgress = &HA

    ''' <summary>
    ''' A step of the program's start or close, for the splash; no busy form.
    ''' </summary>
    InfoSystem = &H1
    BusyLoadExtendModule = InfoSystem
    ' Progress steps of the output module (DalnoLix.TankMonitorFacade): closing its exports, deleting config rows.
    ProtocolCosting = systemBusyProgress
    eStatusReadData = systemBusyProgress
    mEMDelete = systemBusyProgress
    DB_START_OK = systemBusyProgress
    TankMonitor = systemBusyProgress
    ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    [开始批处理报警] = systemBusyBegin
    [批处理报警成功] = systemBusyEnd
    [保存报警成功] = systemBusyEnd
    [正在初始化] = systemBusyProgress
    [Running] = systemBusyProgress
    [Finished] = systemBusyEnd
    [myIniStart] = systemBusyBegin
    [myIniCompleted] = systemBusyEnd
    [StartLoad] = systemBusyBegin
    [EndLoad] = systemBusyEnd
    [bBusying] = systemBusyProgress
    [bOver] = systemBusyEnd
    [Doing] = systemBusyProgress
    [Info] = systemBusyProgress
    [Done] = systemBusyEnd
    [Disposing] = systemExitBegin
    [Progress] = systemBusyProgress
    [Start] = systemBusyBegin
    [End] = systemBusyEnd
    [BusyStart] = systemBusyBegin
    [BusyFinished] = systemBusyEnd
    [Busy] = systemBusyProgress
    [NotBusy] = systemBusyEnd
    [Finish] = systemBusyEnd
    [开始] = systemBusyBegin
    [结束] = systemBusyEnd
    [begin] = systemBusyBegin
    [end_ok] = systemBusyEnd
    [clearMemory] = systemBusyProgress
    [deleting] = systemBusyProgress
    [Opc_CallBefore] = systemBusyProgress
    [loadDataBase] = systemBusyProgress
    [mHalt] = systemExitProgress
    [mInit] = systemBusyProgress
    [DeleteData] = systemBusyProgress
    ' A step of the exit (the tank farm closing while its module is disposed), no busy form of its own.
    [Closing] = systemExitProgress
    [mRunning] = systemBusyProgress
    [mBegin] = systemBusyBegin
    [mEnd] = systemBusyEnd
    ' Steps of closing a module or a protocol (also in a module restart): no busy form of their own.
    [mClosing] = systemExitProgress
    [eClosing] = systemExitProgress
    [关闭通讯] = systemBusyProgress
    [Static] = systemBusyProgress
    [eExit] = systemExitBegin
End Enum
