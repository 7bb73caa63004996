''' <summary>
''' Module kinds; common equals 3, which is the manager and sendMonitor bits combined.
''' </summary>
Public Enum ExtendModuleEnum
    common = 3
    manager = 1
    sendMonitor = 2
    tankMonitor = 4
    tankMonitorLNG = 32
    tankMonitorFacade = 8
    webModule = 16
    addIns = 64
End Enum
