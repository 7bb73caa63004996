Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201

Public Partial Class TankMonitorMain

    ''' <summary>
    ''' Created in init and disposed in Dispose(True).
    ''' </summary>
    Public WithEvents mEvent As MyEvent

End Class
