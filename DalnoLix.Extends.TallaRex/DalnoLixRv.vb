Namespace DalnoLixRv

    ''' <summary>
    ''' The plug-in's names of the framework's module keys (DalnoLix.ExtendModuleEnum, the keys of
    ''' mBase.mySystemExtend): the tank monitor, and the other tank monitor module the program starts
    ''' in its place, the LNG tank monitor (a TankMonitorMain as well).
    ''' </summary>
    Public Enum ExtendModuleEnum
        TankMonitor = Global.DalnoLix.ExtendModuleEnum.tankMonitor
        SoftTankMonitor = Global.DalnoLix.ExtendModuleEnum.tankMonitorLNG
    End Enum

    ''' <summary>
    ''' The plug-in's names of the restart steps the framework raises on eRestart
    ''' (DalnoLix.Entity.EMRestart): suspend before a restart, the restart, resume after it.
    ''' </summary>
    Public Enum EMRestart
        suspend = Global.DalnoLix.Entity.EMRestart.Suspend
        restart = Global.DalnoLix.Entity.EMRestart.restart
        [resume] = Global.DalnoLix.Entity.EMRestart.Comeback
    End Enum

End Namespace
