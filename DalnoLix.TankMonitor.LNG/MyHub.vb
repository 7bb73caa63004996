' Holds module-wide references for the LNG module: the module main object, the host MDI form and
' the module's main form sit in private fields filled by TankMonitorLNGMain.bindGlobalModule.
' mBase is not stored but forwarded to the shared DalnoLix hub. disposeHub clears the three
' fields, so later reads return Nothing.
Imports DalnoLix

Public Module MyHub
    Private _tankMonitorMain As TankMonitorLNGMain
    Private _globalMainForm As Contracts.Main.IMDIForm
    Private _mainForm As FMTMLNGMain

    Public ReadOnly Property mBase As GlobalBase
        Get
            ' Read through on every access, so a base object replaced in the shared hub is seen at
            ' once.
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

    Public Property globalMainForm As Contracts.Main.IMDIForm
        Get
            Return _globalMainForm
        End Get
        Set(value As Contracts.Main.IMDIForm)
            _globalMainForm = value
        End Set
    End Property

    ''' <summary>
    ''' ONLY USE IN DESIGN. BY DESING QUESTION
    ''' </summary>
    Public Property mModuleMainForm As FMTMLNGMain
        Get
            Return _mainForm
        End Get
        Set(value As FMTMLNGMain)
            _mainForm = value
        End Set
    End Property

    Public Sub disposeHub()
        _tankMonitorMain = Nothing
        _globalMainForm = Nothing
        _mainForm = Nothing
    End Sub

End Module
