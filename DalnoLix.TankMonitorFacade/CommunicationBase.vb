Imports System.Threading
Imports Lorvinix.ShareModule

''' <summary>
''' Event arguments of a communication source: its name and, for a timeout, what was missed.
''' </summary>
Public Class CommEventArgs
    Inherits EventArgs

    Public ReadOnly Property mCommName As String
    Public ReadOnly Property mInfo As String
    Public ReadOnly Property mData As Byte()

    Public Sub New(pCommName As String, Optional pInfo As String = Nothing, Optional pData As Byte() = Nothing)
        mCommName = pCommName
        mInfo = pInfo
        mData = pData
    End Sub
End Class

''' <summary>
''' Base of every output channel (the exports and the Modbus protocols under them): the events the
''' output form and the export executor follow (closed, timeout, renewed, beats, client connect),
''' pause, and the automatic check that reports a timeout once no answer came for
''' mNoAnswerCountLimitedSecond seconds and a renewal at the next answer.
''' </summary>
Public MustInherit Class CommunicationBase
    Implements IDisposable

    ''' <summary>
    ''' The kinds of events a source says it raises (kept in _enableEvents).
    ''' </summary>
    <Flags>
    Public Enum EMEnableEvents
        RawData = 1
        Status = 2
        RawException = 4
        CommBeats = 8
        CommTimeout = 16
        StartupBeats = 32
        ShutDownBeats = 64
        AlarmEvent = 128
        TankPropertyEvent = 256
        RawRequest = 512
        RawResponse = 1024
        GaugePropertyEvent = 2048
        NoRelayClockDGTValue = 4096
        StatusEvent = Status
        TimeoutEvents = CommTimeout
        CommunicationBeatsEvents = CommBeats
    End Enum

    Protected _enableEvents As EMEnableEvents
    Protected ReadOnly _SourceGID As Guid
    Protected ReadOnly _SourceName As String

    Public Sub New(pGID As Guid, pName As String)
        _SourceGID = pGID
        _SourceName = pName
    End Sub

    Public ReadOnly Property mSourceName As String
        Get
            Return _SourceName
        End Get
    End Property

    Public ReadOnly Property mEnableEvents As EMEnableEvents
        Get
            Return _enableEvents
        End Get
    End Property

#Region "Events"
    Public Event eClosed As EventHandler(Of CommEventArgs)
    Public Event eCommTimeout As EventHandler(Of CommEventArgs)
    Public Event eCommRenewed As EventHandler(Of CommEventArgs)
    Public Event eCommBeats As EventHandler(Of CommEventArgs)
    Public Event eCommReceived As EventHandler(Of CommEventArgs)
    Public Event eClientConnection As EventHandler(Of CommEventArgs)
    Public Event eClientDisconnection As EventHandler(Of CommEventArgs)

    Private Function argsOf(e As EventArgs, Optional pInfo As String = Nothing) As CommEventArgs
        Dim lArgs As CommEventArgs = TryCast(e, CommEventArgs)
        If lArgs Is Nothing Then lArgs = New CommEventArgs(_SourceName, pInfo)
        Return lArgs
    End Function

    Protected Overridable Sub raiseEventCommTimeout(e As CommEventArgs)
        RaiseEvent eCommTimeout(Me, argsOf(e))
    End Sub

    Protected Sub raiseEventCommTimeout(pInfo As String)
        RaiseEvent eCommTimeout(Me, New CommEventArgs(_SourceName, pInfo))
    End Sub

    Protected Overridable Sub raiseEventCommRenewed(e As CommEventArgs)
        RaiseEvent eCommRenewed(Me, argsOf(e))
    End Sub

    Protected Overridable Sub raiseEventCommBeats(Optional e As CommEventArgs = Nothing)
        RaiseEvent eCommBeats(Me, argsOf(e))
    End Sub

    Protected Sub raiseEventConnectionClosed(Optional e As EventArgs = Nothing)
        RaiseEvent eClosed(Me, argsOf(e))
    End Sub

    Protected Sub raiseEventClientConnection(Optional e As CommEventArgs = Nothing)
        RaiseEvent eClientConnection(Me, argsOf(e))
    End Sub

    Protected Sub raiseEventClientDisconnection(Optional e As CommEventArgs = Nothing)
        RaiseEvent eClientDisconnection(Me, argsOf(e))
    End Sub

    Public Sub raiseEventCommReceived(pInfo As String)
        RaiseEvent eCommReceived(Me, New CommEventArgs(_SourceName, pInfo))
    End Sub

    Public Sub raiseEventCommReceived(pData As Byte())
        RaiseEvent eCommReceived(Me, New CommEventArgs(_SourceName, Nothing, pData))
    End Sub
#End Region

#Region "Communication check"
    ''' <summary>
    ''' The time of the last answer; the automatic check compares it with mNoAnswerCountLimitedSecond.
    ''' </summary>
    Public mReceiveTime As Date = Date.Now
    Public mNoAnswerCountLimitedSecond As Integer = 60

    Protected _AutoCheckCommunication As Boolean
    Protected _AutoCheckCommunicationObject As CommunicationBase
    Protected _disConnected As Boolean
    Private _CheckTimer As System.Threading.Timer

    Public Property mAutoCheckCommunication As Boolean
        Get
            Return _AutoCheckCommunication
        End Get
        Set(value As Boolean)
            _AutoCheckCommunication = value
        End Set
    End Property

    ''' <summary>
    ''' Checks once a second whether pObject answered within mNoAnswerCountLimitedSecond; the first
    ''' silent check raises one timeout, the next answer (commNormalInternal) one renewal.
    ''' </summary>
    Protected Sub enableAutoCheckCommunication(pObject As CommunicationBase)
        _AutoCheckCommunicationObject = pObject
        _AutoCheckCommunication = True
        pObject.mReceiveTime = Date.Now
        If _CheckTimer Is Nothing Then _CheckTimer = New System.Threading.Timer(AddressOf checkCommunication, Nothing, 1000, 1000)
    End Sub

    Private Sub checkCommunication(pState As Object)
        If _disposed OrElse Not _AutoCheckCommunication OrElse isPause Then Return
        Dim lObject As CommunicationBase = _AutoCheckCommunicationObject
        If lObject Is Nothing OrElse _disConnected Then Return
        If Date.Now.Subtract(lObject.mReceiveTime).TotalSeconds > mNoAnswerCountLimitedSecond Then
            _disConnected = True
            Try
                raiseEventCommTimeout(New CommEventArgs(_SourceName))
            Catch ex As Exception
                MyHub.mBase?.mDebugLog?.writeOftenError(Me, ex, "CommunicationBase.checkCommunication", "CommunicationBase.checkCommunication")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' An answer came: the receive time is stamped and a lost link is reported as renewed.
    ''' </summary>
    Protected Overridable Sub commNormalInternal()
        If _AutoCheckCommunicationObject IsNot Nothing Then _AutoCheckCommunicationObject.mReceiveTime = Date.Now
        mReceiveTime = Date.Now
        If _disConnected Then
            _disConnected = False
            raiseEventCommRenewed(Nothing)
        End If
    End Sub

    Protected Sub commBeatsHandlerBase(e As CommEventArgs)
        commNormalInternal()
        raiseEventCommBeats(e)
    End Sub

    Protected Sub timeoutHandlerBase(pInfo As String)
        _disConnected = True
        raiseEventCommTimeout(New CommEventArgs(_SourceName, pInfo))
    End Sub

    Protected Function initBaseInternal() As SuccessFailResult
        _disConnected = False
        mReceiveTime = Date.Now
        Return SuccessFailResult.mSuccess
    End Function
#End Region

#Region "Pause"
    Public Property isPause As Boolean

    Public Function pauseMe() As SuccessFailResult
        isPause = True
        Return SuccessFailResult.mSuccess
    End Function

    Public Function resumeMe() As SuccessFailResult
        isPause = False
        mReceiveTime = Date.Now
        Return SuccessFailResult.mSuccess
    End Function
#End Region

#Region "IDisposable"
    Private _disposed As Boolean

    ''' <summary>
    ''' Closes on a worker thread; the caller disposes afterwards (a second Dispose does nothing).
    ''' </summary>
    Public Function closeMeAsync() As Task
        Return Task.Run(Sub() Me.Dispose())
    End Function

    ''' <summary>
    ''' The check stops, the closed event is raised once, and then every handler is dropped.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If _disposed Then Return
        _disposed = True
        If _CheckTimer IsNot Nothing Then
            _CheckTimer.Dispose()
            _CheckTimer = Nothing
        End If
        If disposing Then
            Try
                raiseEventConnectionClosed()
            Catch ex As Exception
                MyHub.mBase?.mDebugLog?.writeOftenError(Me, ex, "CommunicationBase.Dispose", "CommunicationBase.Dispose")
            End Try
        End If
        _AutoCheckCommunicationObject = Nothing
        eClosedEvent = Nothing
        eCommTimeoutEvent = Nothing
        eCommRenewedEvent = Nothing
        eCommBeatsEvent = Nothing
        eCommReceivedEvent = Nothing
        eClientConnectionEvent = Nothing
        eClientDisconnectionEvent = Nothing
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class

''' <summary>
''' A protocol under an export: it owns the IO adapter it opens.
''' </summary>
Public MustInherit Class ExportProtocolBase
    Inherits CommunicationBase

    Public Property mIOAdapter As IOAdapterBase

    Public Sub New(pGID As Guid, pName As String)
        MyBase.New(pGID, pName)
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing AndAlso mIOAdapter IsNot Nothing Then mIOAdapter.Dispose()
        mIOAdapter = Nothing
        MyBase.Dispose(disposing)
    End Sub
End Class

''' <summary>
''' One export (Modbus output, database export, OPC server) under the output module.
''' </summary>
Public MustInherit Class ExportManagerBase
    Inherits CommunicationBase

    Public Sub New(pGID As Guid, pName As String)
        MyBase.New(pGID, pName)
    End Sub
End Class
