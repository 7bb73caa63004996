' Passes shared state through from other hub modules: the global base and tank monitor are read
' from them, the main form is mirrored into DalnoLix.MyHub, and disposeMe tears all of it down.
Imports DalnoLix.Lorvinix.ClassModule
Imports DalnoLix.TankMonitorFacade
Imports DalnoLix.TankMonitor
Public Module MyHub
    Public ReadOnly Property mBase() As GlobalBase
        Get
            Return DalnoLix.MyHub.mBase
        End Get
    End Property

    Private _mainForm As FMMain
    Friend Property mMainForm() As FMMain
        Get
            Return _mainForm
        End Get
        Set(value As FMMain)
            _mainForm = value
            ' Keeps DalnoLix.MyHub.globalMainForm in step with this property, so both hubs refer
            ' to the same form.
            DalnoLix.MyHub.globalMainForm = value
        End Set
    End Property

    Public Property mAddInManager As AddInManager

    Friend ReadOnly Property mTankMonitor As TankMonitorMain
        Get
            Return DalnoLix.TankMonitor.MyHub.mModuleMain
        End Get
    End Property

    ''' <summary>
    ''' Disposes the facade hub first and the core DalnoLix hub last, then clears the local
    ''' references.
    ''' </summary>
    Public Sub disposeMe()
        DalnoLix.TankMonitorFacade.MyHub.disposeMe()
        DalnoLix.TankMonitor.MyHub.disposeMe()
        DalnoLix.TankMonitor.LNG.MyHub.disposeMe()
        DalnoLix.MyHub.disposeMe()
        mAddInManager = Nothing
        _mainForm = Nothing
    End Sub
End Module
