' Runs a TCP server that only receives Modbus TCP data. run starts a listener thread. That thread
' polls for pending connections and hands each accepted client to readClient on a thread-pool
' thread. readClient registers the client with the protocol as a ClientAgent, passes each raw
' chunk of received bytes to it, and unregisters the client when the loop ends. The base-class
' flags mHalt and _Suspend, together with _readThreadOver set by Dispose, control when the
' listener and read loops idle or stop. Sending and the buffer sizes do nothing here.
Imports DalnoLix.Association
Imports DalnoLix.TankMonitor
Imports BRANELOR.SerialCommunication
Imports System.Threading
Imports System.Threading.Thread
Imports System.Net
Imports System.Net.Sockets

Public Class TcpCommunicationAdapter
    Inherits IOAdapterBase

    ''' <summary>
    ''' Set from mBase.mGlobalEvent in init and cleared in Dispose.
    ''' </summary>
    Private WithEvents _GlobalEvent As GlobalEvent

    Private _tcpListener As TcpListener
    Private _modbusProtocol As ModbusProtocolTcp '目前只接收Modbus协议
    Private _tcpipConfig As Config_EthernetPort
    Private _connectionSuccessful As Boolean = False
    Private _socketException As Exception
    Private _TimeoutEvent As ManualResetEvent = New ManualResetEvent(False)

    ''' <summary>
    ''' Holds only the most recently accepted client. Earlier clients keep running in their own read
    ''' loops.
    ''' </summary>
    Private _tcpClient As TcpClient

    ''' <summary>
    ''' Set by Dispose. Every readClient loop checks it and stops once it is true.
    ''' </summary>
    Private _readThreadOver As Boolean = False

    Public Sub New(ByVal pProtocol As ModbusProtocolTcp, ByVal pCommConfig As Config_Communication, ByVal pReceiveDataCaller As DGReceiveData)
        MyBase.New(pReceiveDataCaller)
        _modbusProtocol = pProtocol
        mCommConfig = pCommConfig
    End Sub

    Public Overrides Function init() As Boolean
        _GlobalEvent = mBase.mGlobalEvent
        Return MyBase.init()
    End Function

    ''' <summary>
    ''' Reflects only the latest client, so it is True before any client has connected.
    ''' </summary>
    Public Overrides ReadOnly Property disConnected() As Boolean
        Get
            If _tcpClient IsNot Nothing AndAlso _tcpClient.Connected Then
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
    ''' Returns True at once. Binding or startup failures happen later on the listener thread and
    ''' are not reported here.
    ''' </summary>
    Public Overrides Function run() As Boolean
        Dim mStartListeningThread As New Thread(AddressOf startListening)
        mStartListeningThread.Start()
        Return True
    End Function

    Private Sub startListening()
        Dim mAddress As IPAddress
        ' With automatic IP the server listens on all interfaces. An IP that cannot be parsed also
        ' falls back to all interfaces.
        If _modbusProtocol.mExtendProperty.mModbusTcpServerAutoIP Then
            mAddress = IPAddress.Any
        Else
            Try
                mAddress = IPAddress.Parse(_modbusProtocol.mExtendProperty.mModbusTcpServerIP)
            Catch ex As Exception
                mAddress = IPAddress.Any
            End Try
        End If

        _tcpListener = New TcpListener(New IPEndPoint(mAddress, _modbusProtocol.mExtendProperty.mModbusTcpServerPort))
        _tcpListener.Start()


        Do While Not mHalt
            ' Checking Pending first means AcceptTcpClient is only called when a connection is
            ' waiting, so the loop does not block and can notice mHalt. While suspended, new
            ' connections stay in the listener backlog.
            If _Suspend OrElse _tcpListener.Pending = False Then
                Sleep(500)
                Continue Do
            End If

            Dim tTcpClient As TcpClient = _tcpListener.AcceptTcpClient()
            _tcpClient = tTcpClient

            Dim mReadClientHandler As New ReadClientHandler(AddressOf readClient)
            ' Runs readClient on a thread-pool thread, so the listener can accept the next client
            ' straight away.
            mReadClientHandler.BeginInvoke(tTcpClient, Nothing, Nothing)
        Loop
    End Sub

    Private Delegate Sub ReadClientHandler(ByVal pClient As TcpClient)

    Private Sub readClient(ByVal pClient As TcpClient)
        If pClient Is Nothing Then
            Return
        End If
        If pClient.Connected = False Then
            Return
        End If

        Dim mStream As NetworkStream = Nothing

        ' The client is registered before the loop starts. The Finally block unregisters it on
        ' every exit, including the early Returns and any exceptions.
        Dim mClientAgent As ClientAgent = _modbusProtocol.registerClient(pClient)
        Dim mTotalBytes As Integer

        Try
            Do While Not _readThreadOver
                If pClient Is Nothing OrElse pClient.Connected = False Then
                    Return
                End If

                If _Suspend Then
                    Sleep(500)
                    Continue Do
                End If

                If mStream Is Nothing Then
                    mStream = pClient.GetStream()
                End If

                ' Reads exactly the number of bytes reported as available. For example, 12 pending
                ' bytes produce a 12-byte array. The chunk is passed unchanged, so the ClientAgent
                ' has to handle Modbus framing across chunks.
                If mStream.CanRead AndAlso mStream.DataAvailable Then
                    mTotalBytes = pClient.Available
                    Dim mBytes(mTotalBytes - 1) As Byte
                    mStream.Read(mBytes, 0, mTotalBytes)
                    mClientAgent.getInputMessage(mBytes)
                Else
                    'pClient可用字节数为0
                    Sleep(100)
                    Continue Do
                End If

            Loop

        Finally
            If mClientAgent IsNot Nothing Then
                _modbusProtocol.unregisterClient(mClientAgent)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Does nothing; this adapter sends nothing through this method.
    ''' </summary>
    Public Overrides Sub sendData(ByVal theData() As Byte)

    End Sub

    ''' <summary>
    ''' Both buffer sizes always report 0 and ignore assignment.
    ''' </summary>
    Public Overrides Property writeBufferSize() As Integer
        Get
            Return 0
        End Get
        Set(ByVal value As Integer)
        End Set
    End Property

    Public Overrides Property readBufferSize() As Integer
        Get
            Return 0
        End Get
        Set(ByVal value As Integer)
        End Set
    End Property

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Set before the disposing check, so read loops are told to stop on both dispose paths.
        _readThreadOver = True
        If disposing Then
            ' Waits for about one idle poll period of readClient before the listener is stopped.
            Sleep(100)
            If _tcpListener IsNot Nothing Then
                _tcpListener.Stop()
                _tcpClient = Nothing
            End If
        End If
        _GlobalEvent = Nothing
        MyBase.Dispose(disposing)
    End Sub
End Class
