' Sends datagrams to one remote endpoint and receives replies through a chain of asynchronous
' operations. UdpClient.Connect only fixes the default remote address, so run succeeds unless the
' address or socket fails. Each completed send announces the data, then starts a receive if none
' is pending. Each completed receive hands its bytes to the base receiveData and starts the next
' receive, so after the first send a receive stays outstanding. sendData reopens the client when
' disConnected is True and gives up after 100 attempts without a completed send.
Imports System.Net
Imports System.Net.Sockets

Public Class UDPCommunicationAdapter
    Inherits IOAdapterBase

    Private WithEvents _GlobalEvent As GlobalEvent
    Private WithEvents _MyEvent As MyEvent

    ''' <summary>
    ''' Only openPort writes this flag: True when Connect succeeds, False when it fails.
    ''' </summary>
    Private _connectionSuccessful As Boolean = False
    Private _socketException As Exception
    Private _udpClient As UdpClient
    Private _portConfig As DalnoLix.Entity.Config_EthernetPort
    ''' <summary>
    ''' Consecutive reconnect attempts from sendData; each completed send resets it to 0.
    ''' </summary>
    Private _connectionTryCount As Integer = 0
    ''' <summary>
    ''' Marks the one receive in flight; readData starts no new receive while it is set.
    ''' </summary>
    Private _asyncReceiveObject As IAsyncResult
    ''' <summary>
    ''' Counts BeginReceive failures in readData and is never reset.
    ''' </summary>
    Private _writeError As Integer = 0

    ''' <summary>
    ''' Rejects any configuration that is not Ethernet media with an Ethernet port context, so
    ''' _portConfig is set whenever construction succeeds.
    ''' </summary>
    Sub New(ByVal pCommConfig As DalnoLix.Entity.Config_Communication, ByVal pReceiveDataCaller As DGReceiveData)
        MyBase.New(pReceiveDataCaller)
        mCommConfig = pCommConfig

        If mCommConfig.fMediaType = DalnoLix.Entity.EMMediaType.Ethernet AndAlso TypeOf mCommConfig.mContextPort Is DalnoLix.Entity.Config_EthernetPort Then
            Me._portConfig = DirectCast(mCommConfig.mContextPort, DalnoLix.Entity.Config_EthernetPort)
        Else
            Throw New ArgumentException("通讯参数配置错误,无法启动UDP通讯.")
        End If
    End Sub

#Region "IOAdapterBase"
    Public Overrides Function init() As Boolean
        Me._GlobalEvent = MyHub.mBase.mGlobalEvent
        Me._MyEvent = MyHub.mModuleMain.mEvent
        Return MyBase.init()
    End Function

    ''' <summary>
    ''' True unless a client with a live socket exists and the last openPort succeeded.
    ''' </summary>
    Public Overrides ReadOnly Property disConnected() As Boolean
        Get
            If _udpClient IsNot Nothing AndAlso _udpClient.Client IsNot Nothing AndAlso _connectionSuccessful Then
                Return False
            End If
            Return True
        End Get
    End Property

    Public Overrides Sub disposeForRestart()

    End Sub

    Public Overrides ReadOnly Property mIsBackup() As Boolean
        Get
            Return False
        End Get
    End Property


    ''' <summary>
    ''' openPort throws on failure, so this returns True or throws.
    ''' </summary>
    Public Overrides Function run() As Boolean
        openPort()
        Return _connectionSuccessful
    End Function

    ''' <summary>
    ''' Closes any previous client first, ignoring errors, so each call starts from a fresh socket.
    ''' A failure is logged and rethrown wrapped, leaving _connectionSuccessful False.
    ''' </summary>
    Private Sub openPort()
        If _udpClient IsNot Nothing Then
            Try
                _udpClient.Close()
            Catch ex As Exception
                'throw away
            End Try
        End If
        _udpClient = New UdpClient()
        Try
            _udpClient.Connect(_portConfig.fRemoteIP, _portConfig.fRemotePort)
            _connectionSuccessful = True
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "openPort")
            _connectionSuccessful = False
            Throw New Exception("无法建立通讯连接", ex)
        End Try

    End Sub

    ''' <summary>
    ''' Dropped silently while halted or suspended. When disConnected is True, it reopens the port
    ''' and counts the attempt; the 101st attempt without a completed send in between throws
    ''' instead. openPort errors pass through unchanged. BeginSend returns at once, and
    ''' sendDataComplete finishes the send.
    ''' </summary>
    Public Overrides Sub sendData(ByVal theData() As Byte)
        If mHalt Then
            Return
        End If

        If _Suspend Then Return

        If disConnected Then
            _connectionTryCount = _connectionTryCount + 1
            If _connectionTryCount <= 100 Then
                openPort()
            Else
                Throw New IOAdapterException("通讯未连接或中断,无法发送数据")
            End If
        End If

        Try
            _udpClient.BeginSend(theData, theData.Length, AddressOf sendDataComplete, theData)
        Catch ex As Exception
            Throw New IOAdapterException("无法发送数据." & ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns early once Dispose has cleared _udpClient. The comm message event fires before
    ''' EndSend, so the frame is reported even if EndSend then throws, and such errors are only
    ''' logged. A good EndSend resets the reconnect count and starts a receive.
    ''' </summary>
    Public Sub sendDataComplete(ByVal pAsyncObejct As IAsyncResult)
        If pAsyncObejct.IsCompleted Then
            If _udpClient Is Nothing Then Return
            Dim tRequestData() As Byte = DirectCast(pAsyncObejct.AsyncState, Byte())
            Dim tDeviceName As String = ""
            If mIsBackup Then
                tDeviceName = "备用口"
            ElseIf mIsVirtual Then
                tDeviceName = "虚拟口"
            End If
            MyHub.mBase.mGlobalEvent.raiseCommMessageEvent(True, tRequestData, mCommConfig, tDeviceName)
            Try
                _udpClient.EndSend(pAsyncObejct)
                _connectionTryCount = 0
                readData()
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerError(Me, ex, "sendDataComplete")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Starts at most one receive. It returns while halted, suspended or disconnected, or when a
    ''' receive is already pending. Only the first nine BeginReceive failures are logged.
    ''' </summary>
    Private Sub readData()
        If mHalt Then
            Return
        End If

        If _Suspend Then Return
        If disConnected Then
            Return
        End If
        If _asyncReceiveObject IsNot Nothing Then Return

        Try
            _asyncReceiveObject = _udpClient.BeginReceive(AddressOf readDataComplete, Nothing)
        Catch ex As Exception
            _writeError = _writeError + 1
            If _writeError < 10 Then
                MyHub.mBase.mDebugLog.writerError(Me, ex, "readData")
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Empty datagrams are dropped. The pending marker is cleared before readData, so the chain can
    ''' start the next receive. If EndReceive throws, the error is logged, and Finally clears the
    ''' marker only if it still holds this result. A newer pending receive is left alone, and the
    ''' next completed send can restart receiving.
    ''' </summary>
    Public Sub readDataComplete(ByVal pAsyncObject As IAsyncResult)
        If pAsyncObject.IsCompleted = False Then
            Return
        End If
        If _udpClient Is Nothing Then Return

        Dim tRemoteEP As IPEndPoint
        ' EndReceive fills in the sender's address, which is not used afterwards.
        tRemoteEP = New IPEndPoint(IPAddress.Any, 0)
        Try
            Dim tData As Byte() = _udpClient.EndReceive(pAsyncObject, tRemoteEP)
            If tData IsNot Nothing AndAlso tData.Length > 0 Then
                receiveData(tData)
            End If
            _asyncReceiveObject = Nothing
            readData()
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "readDataComplete")
        Finally
            If _asyncReceiveObject Is pAsyncObject Then _asyncReceiveObject = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Always reports 65535 bytes; setting it has no effect. readBufferSize below behaves the same
    ''' way.
    ''' </summary>
    Public Overrides Property writeBufferSize() As Integer
        Get
            Return 65535
        End Get
        Set(ByVal Value As Integer)
            'do nothing
        End Set
    End Property

    Public Overrides Property readBufferSize() As Integer
        Get
            Return 65535
        End Get
        Set(ByVal Value As Integer)
            'do nothing
        End Set
    End Property
#End Region


#Region " IDisposable Support "
    ''' <summary>
    ''' Closes the client whether or not disposing is True. Setting the field to Nothing makes late
    ''' send and receive callbacks return early and lets a repeated call skip the close.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If _udpClient IsNot Nothing Then
            _udpClient.Close()
            _udpClient = Nothing
        End If

        If disposing Then
            '释放管理资源
            Me._GlobalEvent = Nothing
            Me._MyEvent = Nothing
            _asyncReceiveObject = Nothing
        End If

        MyBase.Dispose(disposing)
    End Sub
#End Region

    ''' <summary>
    ''' Configuration begin suspends the adapter and configuration end resumes it. sendData and
    ''' readData both return early while _Suspend is set.
    ''' </summary>
    Private Sub _MyEvent_eTMEvent(ByVal sender As Object, ByVal e As TMEventArgs) Handles _MyEvent.eTMEvent
        If e.mEvent = EnumCommon.EnumTMEvents.tankMonitorConfigBegin Then
            suspend()
        ElseIf e.mEvent = EnumCommon.EnumTMEvents.tankMonitorConfigEnd Then
            comeback()
        End If
    End Sub

End Class
