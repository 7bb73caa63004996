Imports Lorvinix.ShareModuleV200
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201

Public Partial Class TankMonitorMain

    ''' <summary>
    ''' Created in init and disposed in Dispose(True).
    ''' </summary>
    Public WithEvents mEvent As MyEvent

    ''' <summary>
    ''' The host's framework (MyHub.mBase), as the module's panels reach it through the module.
    ''' </summary>
    Public ReadOnly Property mBase As GlobalBase
        Get
            Return MyHub.mBase
        End Get
    End Property

End Class
