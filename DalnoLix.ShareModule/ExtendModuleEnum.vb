''' <summary>
''' 扩展模块标示
''' </summary>
Public Enum ExtendModuleEnum

    ''' <summary>
    ''' Equals manager Or sendMonitor, value 3, so it overlaps both.
    ''' </summary>
    common = 1 << 1 Or 1 << 0

    manager = 1 << 0

    sendMonitor = 1 << 1

    tankMonitor = 1 << 2

    tankMonitorLNG = 1 << 5

    tankMonitorFacade = 1 << 3

    webModule = 1 << 4

    addIns = 1 << 6
End Enum
