' Module-wide holder for the LNG module's main object, its own main form and the host's global MDI
' form, shared by the module's forms such as FMTMLNGMain. The base object is read through from
' DalnoLix.MyHub instead of being kept here.
Imports DalnoLix.ShareModule
Imports DalnoLix.Base

Public Module MyHub

    Private _tankMonitorMain As TankMonitorLNGMain
    Private _globalMainForm As IMDIForm
    Private _mainForm As FMTMLNGMain

    ''' <summary>
    ''' Not stored here; always read through DalnoLix.MyHub.mBase.
    ''' </summary>
    Public ReadOnly Property mBase As GlobalBase
        Get
            Return DalnoLix.MyHub.mBase
        End Get
    End Property

    Public Property mModuleMain As TankMonitorLNGMain
        Get
            Return _tankMonitorMain
        End Get
        Set(value As TankMonitorLNGMain)
            _tankMonitorMain = value
        End Set
    End Property

    Public Property globalMainForm As IMDIForm
        Get
            Return _globalMainForm
        End Get
        Set(value As IMDIForm)
            _globalMainForm = value
        End Set
    End Property

    Public Property mModuleMainForm As FMTMLNGMain
        Get
            Return _mainForm
        End Get
        Set(value As FMTMLNGMain)
            _mainForm = value
        End Set
    End Property

    ''' <summary>
    ''' Clears all three held references. mBase is unaffected because it is never stored here.
    ''' </summary>
    Public Sub disposeHub()
        _tankMonitorMain = Nothing
        _globalMainForm = Nothing
        _mainForm = Nothing
    End Sub
End Module
