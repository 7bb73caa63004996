' Holds the module's shared references in one place: the forwarded host framework, the running
' TankMonitorMain, the host MDI adapter and the module's main form.
' TankMonitorMain.bindGlobalModule fills them before init. suspend, comeback and canClose read the
' module back through mModuleMain, so these must be set before they run.
Imports Lorvinix.ShareModuleV200

Public Module MyHub

    ''' <summary>
    ''' Forwards to DalnoLix.MyHub.mBase.
    ''' </summary>
    Public ReadOnly Property mBase As GlobalBase
        Get
            Return DalnoLix.MyHub.mBase
        End Get
    End Property


#Region "Monitor控制"
    Private _tankMonitorMain As DalnoLix.TankMonitor.TankMonitorMain
    Public Property mModuleMain As DalnoLix.TankMonitor.TankMonitorMain
        Get
            Return _tankMonitorMain
        End Get
        Set(value As DalnoLix.TankMonitor.TankMonitorMain)
            _tankMonitorMain = value
        End Set
    End Property
#End Region

#Region "MainForm"
    Private _globalMainForm As DalnoLix.Contracts.Main.IMDIForm
    Public Property globalMainFormAdapter() As DalnoLix.Contracts.Main.IMDIForm
        Get
            Return _globalMainForm
        End Get
        Set(ByVal value As DalnoLix.Contracts.Main.IMDIForm)
            _globalMainForm = value
        End Set
    End Property

    Private _mainForm As FMTMMain
    Public Property mModuleMainForm() As FMTMMain
        Get
            Return _mainForm
        End Get
        Set(ByVal value As FMTMMain)
            _mainForm = value
        End Set
    End Property

    Public ReadOnly Property mServerMode() As Boolean
        Get
            Return mBase.mLocalIsServer
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Shows a message to the user, as the module's forms do (MsgBox).
    ''' </summary>
    Public Sub xtraMsg(ByVal pMessage As String)
        MsgBox(pMessage)
    End Sub

    ''' <summary>
    ''' Drops the three references only; the objects are not disposed here, and the forwarded mBase
    ''' is left as it is.
    ''' </summary>
    Public Sub disposeMe()
        _tankMonitorMain = Nothing
        _globalMainForm = Nothing
        _mainForm = Nothing
    End Sub

End Module
