' Connects to a remote TCP endpoint as a client, then runs a background thread that polls the
' socket. That thread hands each chunk of received bytes to the base receiveData. run starts an
' asynchronous connect and blocks on _TimeoutEvent until connectionCallBack signals or the
' configured delay passes. _connectionSuccessful is shared by run, the callback, the read loop and
' sendData. Failures caught by the read loop and sendData clear it, and disConnected reports it.
' Configuration events pause and resume traffic, and Dispose stops the read loop before closing
' the client.
Imports System.Threading
Imports System.Net.Sockets

''' <summary>
''' Tcp通讯,适配52C-I等直接提供以太网口的设备或者防火墙提供TCP端口的设备
''' </summary>
Public Class TcpCommunicationAdapter
    Inherits IOAdapterBase

    Private WithEvents _GlobalEvent As GlobalEvent
    Private WithEvents _MyEvent As MyEvent

    Private _tcpipConfig As DalnoLix.Entity.Config_EthernetPort

    Private _connectionSuccessful As Boolean = False
    Private _socketException As Exception
    ''' <summary>
    ''' Reset at the start of each run. connectionCallBack sets it whether the connect succeeds or
    ''' fails.
    ''' </summary>
    Private _TimeoutEvent As New ManualResetEvent(False) 'Thread signal. 

    Private _tcpClient As TcpClient
    Private _readThread As Thread
    ''' <summary>
    ''' Set only by Dispose; the read loop checks it before each pass.
    ''' </summary>
    Private _readThreadOver As Boolean = False

    ''' <summary>
    ''' Rejects any configuration that is not Ethernet media with an Ethernet port context, so
    ''' _tcpipConfig is never Nothing after construction.
    ''' </summary>
    Public Sub New(ByVal pCommConfig As DalnoLix.Entity.Config_Communication, ByVal pReceiveDataCaller As DGReceiveData)
        MyBase.New(pReceiveDataCaller)
        mCommConfig = pCommConfig

        If mCommConfig.fMediaType = DalnoLix.Entity.EMMediaType.Ethernet AndAlso TypeOf mCommConfig.mContextPort Is DalnoLix.Entity.Config_EthernetPort Then
            Me._tcpipConfig = DirectCast(mCommConfig.mContextPort, DalnoLix.Entity.Config_EthernetPort)
        Else
            Throw New ArgumentException("通讯参数配置错误,无法启动TCP通讯.")
        End If
    End Sub

    ''' <summary>
    ''' Hooks the global and module events before base init, so configuration events can suspend the
    ''' adapter.
    ''' </summary>
    Public Overrides Function init() As Boolean
        Me._GlobalEvent = MyHub.mBase.mGlobalEvent
        Me._MyEvent = MyHub.mModuleMain.mEvent
        Return MyBase.init()
    End Function

    Public Overrides ReadOnly Property disConnected() As Boolean
        Get
            Return Not _connectionSuccessful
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
    ''' 连接服务端,成功则新建线程后台读取TCP端口数据
    ''' </summary>
    Public Overrides Function run() As Boolean
        ' Reset first, so a signal left over from an earlier run cannot end this wait early.
        _TimeoutEvent.Reset()
        _socketException = Nothing

        _tcpClient = New TcpClient()
        ' Turns off Nagle's algorithm, so short request frames go out at once instead of waiting
        ' to be batched.
        _tcpClient.NoDelay = True
        _tcpClient.BeginConnect(_tcpipConfig.fRemoteIP, _tcpipConfig.fRemotePort, New AsyncCallback(AddressOf connectionCallBack), _tcpClient)

        ' Waits up to fDelayMS milliseconds. If the callback signaled but failed, the client is
        ' closed and the captured exception is thrown, or a NotConnected SocketException when none
        ' was caught. On timeout the client is closed and a TimeoutException is thrown. run
        ' therefore either returns True or throws.
        If _TimeoutEvent.WaitOne(_tcpipConfig.fDelayMS, False) Then
            If _connectionSuccessful Then
                beginReadThread()
                Return True
            End If
            _tcpClient.Close()
            If _socketException IsNot Nothing Then
                Throw _socketException
            End If
            Throw New SocketException(CInt(SocketError.NotConnected))
        Else
            _tcpClient.Close()
            Throw New TimeoutException("连接服务端超时")
        End If
    End Function

    ''' <summary>
    ''' Runs on another thread once the connect finishes. It clears the flag first and signals in
    ''' Finally, so run never waits out the full delay after a result has arrived.
    ''' </summary>
    Private Sub connectionCallBack(ByVal pAsyncResult As IAsyncResult)
        Try
            _connectionSuccessful = False
            Dim tTCPClient As TcpClient = DirectCast(pAsyncResult.AsyncState, TcpClient)
            If tTCPClient.Client IsNot Nothing Then
                tTCPClient.EndConnect(pAsyncResult)
                _connectionSuccessful = True
            End If
        Catch ex As Exception
            _connectionSuccessful = False
            _socketException = ex
        Finally
            _TimeoutEvent.Set()
        End Try
    End Sub

    Private Sub beginReadThread()
        _readThread = New Thread(AddressOf readThread)
        _readThread.Start()
    End Sub

    ''' <summary>
    ''' Polls instead of blocking. When data is waiting it reads the amount _tcpClient.Available
    ''' reports; otherwise it sleeps 100 ms. While _Suspend is set it sleeps 500 ms without reading.
    ''' The stream is fetched once and reused. The loop ends when Dispose sets _readThreadOver, when
    ''' the client is gone or no longer connected, or when a read throws. A throw also clears
    ''' _connectionSuccessful.
    ''' </summary>
    Private Sub readThread()
        Dim tNetworkStream As NetworkStream = Nothing

        Do Until _readThreadOver
            If _tcpClient Is Nothing Then Exit Do

            If _tcpClient.Connected = False Then
                Return
            End If

            If _Suspend Then
                Thread.Sleep(500)
                Continue Do
            End If

            If tNetworkStream Is Nothing Then
                tNetworkStream = _tcpClient.GetStream()
            End If

            Try
                If tNetworkStream.CanRead AndAlso tNetworkStream.DataAvailable Then
                    Dim tCount As Integer = _tcpClient.Available
                    Dim tBuffer(tCount - 1) As Byte
                    tNetworkStream.Read(tBuffer, 0, tCount)
                    receiveData(tBuffer)
                Else
                    Thread.Sleep(100)
                End If
            Catch ex As Exception
                _connectionSuccessful = False
                Exit Do
            End Try
        Loop
    End Sub

    ''' <summary>
    ''' Returns silently while suspended, so callers get no error for dropped frames. Each failed
    ''' check below clears _connectionSuccessful before throwing IOAdapterException, so disConnected
    ''' turns True.
    ''' </summary>
    Public Overrides Sub sendData(ByVal pData As Byte())
        If _Suspend Then Return

        If _connectionSuccessful = False Then
            Throw New IOAdapterException("Tcp通讯中断1,无法发送数据")
        End If

        If _tcpClient Is Nothing OrElse _tcpClient.Client Is Nothing Then
            _connectionSuccessful = False
            Throw New IOAdapterException("Tcp通讯中断2,无法发送数据")
        End If

        If _tcpClient.Connected = False Then
            _connectionSuccessful = False
            Throw New IOAdapterException("Tcp通讯中断3,无法发送数据")
        End If

        Dim tNetworkStream As NetworkStream
        Try
            tNetworkStream = _tcpClient.GetStream()
        Catch ex As Exception
            _connectionSuccessful = False
            Throw New IOAdapterException("无法继续通讯." & ex.Message, ex)
        End Try

        If tNetworkStream Is Nothing Then
            _connectionSuccessful = False
            Throw New IOAdapterException("Tcp通讯中断3,无法发送数据")
        End If

        If tNetworkStream.CanWrite = False Then
            _connectionSuccessful = False
            Throw New IOAdapterException("Tcp通讯异常,无法写入数据")
        End If


        If tNetworkStream.CanWrite Then
            tNetworkStream.Write(pData, 0, pData.Length)
            ' mIsBackup is always False in this class, so only mIsVirtual can produce a device
            ' label. The sent bytes are then announced through the global comm message event.
            Dim tDeviceName As String = ""
            If mIsBackup Then
                tDeviceName = "备用口"
            ElseIf mIsVirtual Then
                tDeviceName = "虚拟口"
            End If
            MyHub.mBase.mGlobalEvent.raiseCommMessageEvent(True, pData, mCommConfig, tDeviceName)
        End If
    End Sub


    ''' <summary>
    ''' Passes through to the socket once run has created a client. Before that, the getter returns
    ''' 0 and the setter is ignored. Each run creates a new client, so a size set earlier does not
    ''' carry over.
    ''' </summary>
    Public Overrides Property writeBufferSize() As Integer
        Get
            If _tcpClient Is Nothing Then
                Return 0
            End If
            Return _tcpClient.SendBufferSize
        End Get
        Set(ByVal Value As Integer)
            If _tcpClient Is Nothing Then Return
            _tcpClient.SendBufferSize = Value
        End Set
    End Property

    ''' <summary>
    ''' Same pass-through and no-client behavior as writeBufferSize, applied to the receive buffer.
    ''' </summary>
    Public Overrides Property readBufferSize() As Integer
        Get
            If _tcpClient Is Nothing Then
                Return 0
            End If
            Return _tcpClient.ReceiveBufferSize
        End Get
        Set(ByVal Value As Integer)
            If _tcpClient Is Nothing Then Return
            _tcpClient.ReceiveBufferSize = Value
        End Set
    End Property


#Region " IDisposable Support "
    Private disposedValue As Boolean = False        ' 检测冗余的调用

    ''' <summary>
    ''' _readThreadOver is set before anything else so the loop stops, and Join waits at most 100
    ''' ms. The client is then closed and set to Nothing, which the loop also checks. disposedValue
    ''' keeps a second call from repeating this.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If Not disposedValue Then
            _readThreadOver = True
            If disposing Then
                ' 在此添加用于释放资源的代码
                If _readThread IsNot Nothing Then
                    _readThread.Join(100)
                End If

                If _tcpClient IsNot Nothing Then
                    _tcpClient.Close()
                End If
            End If
            ' 在此设置大型字段为 null
            _tcpClient = Nothing
            _GlobalEvent = Nothing
            _MyEvent = Nothing
        End If
        disposedValue = True
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Configuration begin suspends the adapter and configuration end resumes it. sendData and the
    ''' read loop both test _Suspend.
    ''' </summary>
    Private Sub _MyEvent_eTMEvent(ByVal sender As Object, ByVal e As TMEventArgs) Handles _MyEvent.eTMEvent
        If e.mEvent = EnumCommon.EnumTMEvents.tankMonitorConfigBegin Then
            suspend()
        ElseIf e.mEvent = EnumCommon.EnumTMEvents.tankMonitorConfigEnd Then
            comeback()
        End If
    End Sub

#End Region

End Class
