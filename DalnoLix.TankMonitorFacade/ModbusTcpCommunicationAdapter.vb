' Runs a Modbus TCP server. start launches a thread that binds a TcpListener to the configured
' address and port, then polls for pending connections every 500 ms until halted. Each accepted
' client is handed to readClient on a thread-pool thread, which registers a ClientAgent, passes
' every chunk of received bytes to it, and unregisters and disposes it when the peer closes or
' reading stops. Replies are written by the ClientAgent itself, so sendData here does nothing.
' mClientsLock guards mClients while agents are added, removed and cleared.
Imports System
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports Lorvinix.ProtocolParse
Imports Lorvinix.ShareModule
Imports DalnoLix.Contracts.Base
Imports DalnoLix.Entity
Imports DalnoLix.ShareModule
Imports DalnoLix.TankMonitor

Public Class ModbusTcpCommunicationAdapter
  Inherits IOAdapterBase

  Private WithEvents _GlobalEvent As GlobalEvent
  Private _tcpListener As TcpListener
  Private _modbusProtocol As ModbusProtocolTcp
  Private _connectionSuccessful As Boolean = False
  Private _socketException As Exception
  Private _TimeoutEvent As New ManualResetEvent(False)
  Private mClients As List(Of ClientAgent)
  Private mClientsLock As Object = New Object()
  Public Sub New(pProtocol As ModbusProtocolTcp, pCommConfig As Entity.Config_Communication, pReceiveDataCaller As DGReceiveData)
    ' The config's slave-mode flag is passed through to the base adapter.
    MyBase.New(pCommConfig, pReceiveDataCaller, pCommConfig.mSlaveMode)
    _modbusProtocol = pProtocol
    mCommConfig = pCommConfig
  End Sub

  Public Overrides Function init() As SuccessFailResult
    ' Captures the global event hub before the base init runs.
    _GlobalEvent = mBase.mGlobalEvent

    Return MyBase.init
  End Function

  ''' <summary>
  ''' Reports connected only while the listener socket is bound, so it reads disconnected before
  ''' startListening has bound it and after Dispose clears the listener.
  ''' </summary>
  Public Overrides ReadOnly Property disConnected As Boolean
    Get
      If Not _tcpListener Is Nothing AndAlso _tcpListener.Server.IsBound Then
        Return False
      Else
        Return True
      End If
    End Get
  End Property

  Public Overrides ReadOnly Property mIsBackup As Boolean
    Get
      Return False
    End Get
  End Property

  ''' <summary>
  ''' Returns success as soon as the thread starts; a failure to bind shows up only in the debug log
  ''' written by startListening.
  ''' </summary>
  Public Overrides Function start() As SuccessFailResult
    Dim listenerThread As New Thread(AddressOf startListening)
    listenerThread.Start()

    Return SuccessFailResult.mSuccessResult
  End Function

  Private Sub startListening()
    Dim ipAdd As IPAddress
    ' Auto-IP, an empty IP string, or one that fails to parse all fall back to listening on every
    ' interface.
    If _modbusProtocol.mModbusTcpServerConfig.mModbusTcpServerAutoIP Then
      ipAdd = IPAddress.Any
    Else
      Try
        If String.IsNullOrEmpty(_modbusProtocol.mModbusTcpServerConfig.mModbusTcpServerIP) Then
          ipAdd = IPAddress.Any
        Else
          ipAdd = System.Net.IPAddress.Parse(_modbusProtocol.mModbusTcpServerConfig.mModbusTcpServerIP)
        End If
      Catch ex As Exception
        ipAdd = IPAddress.Any
      End Try
    End If

    Try
      Dim ipPoint As New IPEndPoint(ipAdd, _modbusProtocol.mModbusTcpServerConfig.mModbusTcpServerPort)
      _tcpListener = New TcpListener(ipPoint)
      _tcpListener.Start()
      ' The connection change is raised only after Start has bound the listener.
      mBase.mGlobalEvent.raiseCommConnectChanged(Me, mCommConfig.mGID, True, EMCommChannelType.TcpServer)

      While Not mHalt
        ' Checking Pending first keeps AcceptTcpClient from blocking, so the loop notices mHalt
        ' within about 500 ms; while paused, waiting connections stay queued.
        If isPause OrElse Not _tcpListener.Pending() Then
          Thread.Sleep(500)
        Else
          Dim tcpClient As TcpClient = _tcpListener.AcceptTcpClient
          Dim t As New ReadClientHandler(AddressOf readClient)
          ' BeginInvoke runs readClient on a thread-pool thread, so each client is read on its own
          ' and the accept loop carries on at once.
          t.BeginInvoke(tcpClient, Nothing, Nothing)
        End If
      End While
    Catch ex As Exception
      mBase.mDebugLog.writerError(Me, ex)
    End Try
  End Sub

  Private Delegate Sub ReadClientHandler(pClient As TcpClient)


  ''' <summary>
  ''' Creates the list on first use; _modbusProtocol is passed both as the protocol and as the
  ''' manager whose halt and pause flags the agent checks.
  ''' </summary>
  Public Function registerClient(pClient As TcpClient) As ClientAgent
    SyncLock mClientsLock
      If mClients Is Nothing Then
        mClients = New List(Of ClientAgent)
      End If

      Dim newClient As New ClientAgent(_modbusProtocol, pClient, _modbusProtocol)
      newClient.mTcpClient = pClient
      mClients.Add(newClient)
      Return newClient
    End SyncLock
  End Function

  Public Sub unregisterClient(pClientAgent As ClientAgent)
    ' The unlocked check is a cheap early return and is repeated inside the lock; the agent is
    ' disposed whenever the list exists, even if it was not in it.
    If pClientAgent Is Nothing OrElse mClients Is Nothing Then Return

    SyncLock mClientsLock
      If pClientAgent Is Nothing OrElse mClients Is Nothing Then Return

      If mClients.Contains(pClientAgent) Then
        mClients.Remove(pClientAgent)
      End If

      pClientAgent.Dispose()
    End SyncLock
  End Sub

  ''' <summary>
  ''' Set only by Dispose; every readClient loop ends on its next pass.
  ''' </summary>
  Private _readThreadOver As Boolean = False

  Private Sub readClient(pClient As TcpClient)
    If pClient Is Nothing OrElse Not pClient.Connected Then Return

    Dim networkStream As NetworkStream = Nothing
    Dim clientAgent As ClientAgent = registerClient(pClient)

    Try
      While Not _readThreadOver
        If pClient Is Nothing OrElse Not pClient.Connected Then Return

        If Me.isPause Then
          Thread.Sleep(500)
          Continue While
        End If

        If networkStream Is Nothing Then networkStream = pClient.GetStream()

        ' Reads exactly what is buffered now, so a chunk need not line up with one Modbus frame;
        ' the agent's parser returns a list of results per chunk.
        If networkStream.CanRead AndAlso networkStream.DataAvailable Then
          Dim readLength As Integer = pClient.Available
          Dim bytes(readLength - 1) As Byte
          networkStream.Read(bytes, offset:=0, size:=readLength)

          clientAgent.getInputMessage(bytes)
        ElseIf pClient.Client.Poll(0, SelectMode.SelectRead) AndAlso pClient.Available = 0 Then
          ' Readable with nothing buffered means the peer has closed the connection.
          Return
        Else
          ' Open but nothing to read: wait 100 ms before checking again.
          Thread.Sleep(100)
        End If
      End While
    Finally
      ' Runs on every exit, including the closed-connection returns and exceptions, so each agent
      ' leaves mClients when its reader ends.
      If clientAgent IsNot Nothing Then unregisterClient(clientAgent)
    End Try
  End Sub

  Public Overrides Function sendData(theData() As Byte, Optional pUserData As String = Nothing) As SuccessFailResult
    'Data will be send on ClientAgent.sendData...
    Return SuccessFailResult.mDoNothingResult
  End Function

  ''' <summary>
  ''' Buffer sizes do not apply here; each read is sized by pClient.Available.
  ''' </summary>
  Public Overrides Property writeBufferSize As Integer
    Get
      Return 0
    End Get
    Set(value As Integer)
      ' Do nothing...
    End Set
  End Property

  Public Overrides Property readBufferSize As Integer
    Get
      Return 0
    End Get
    Set(value As Integer)
      ' Do nothing...
    End Set
  End Property

  Protected Overrides Sub Dispose(disposing As Boolean)
    ' Set before taking the lock so running readClient loops stop on their next pass.
    _readThreadOver = True

    If disposing Then
      SyncLock mClientsLock
        If Not mClients Is Nothing AndAlso mClients.Count > 0 Then
          For Each clientAgent As ClientAgent In mClients
            clientAgent.Dispose()
          Next

          mClients.Clear()
        End If
      End SyncLock


      System.Threading.Thread.Sleep(100)

      ' After Stop, a still-running startListening loop gets an exception from the listener, which
      ' its catch logs, unless mHalt has already ended it.
      If Not _tcpListener Is Nothing Then
        _tcpListener.Stop()
      End If
    End If

    _GlobalEvent = Nothing
    _tcpListener = Nothing
    mClients = Nothing

    MyBase.Dispose(disposing)
  End Sub

End Class
