' Carries bytes over a TCP client connection for the IO adapter base. start connects
' asynchronously with a timeout, then a background thread polls the stream and hands each received
' block to receiveData. sendData writes outgoing frames and reports them through the global
' comm-message event. _connectionSuccessful is shared by the connect callback, sendData and
' disConnected, and _Suspend pauses both reading and sending. The reader and sendData both take
' the read side of mRWLockIOAdapter, so they can overlap, while Dispose takes the write side to
' wait for them before closing.
Imports DalnoLix.Entity
Imports Lorvinix.OpcClient
Imports DalnoLix.Base
Imports Lorvinix.DBProxy
Imports Newtonsoft.Json

Public Class TcpClientCommunicationAdapter
    Inherits IOAdapterBase

    Public Sub New(pCommConfig As DalnoLix.Entity.Config_Communication, pReceiveDataCaller As DGReceiveData)
        MyBase.New(pReceiveDataCaller, pCommConfig.mSlaveMode)
        mCommConfig = pCommConfig
        ' Supplies mRemoteIP, fRemotePort and fDelayMS used by start.
        _tcpipConfig = pCommConfig.getInnerExtendObject(Of ModbusTcpClientExtend)()
    End Sub

    Public Overrides Function init() As Lorvinix.ShareModule.SuccessFailResult
        ' Assigning these WithEvents fields attaches the restart handler below, so init must run
        ' before restart events can suspend or resume this adapter.
        _GlobalEvent = MyHub.mBase.mGlobalEvent
        _MyEvent = MyHub.mModuleMain.mEvent
        Return MyBase.init
    End Function

    Public Overrides ReadOnly Property disConnected As Boolean
        Get
            ' True before any successful connect and after sendData finds the link broken.
            Return Me._connectionSuccessful = False
        End Get
    End Property
    Protected mRWLockIOAdapter As New System.Threading.ReaderWriterLockSlim
    Public Overrides ReadOnly Property mIsBackup As Boolean
        Get
            Return False
        End Get
    End Property
    Private WithEvents _GlobalEvent As GlobalEvent
    Private WithEvents _MyEvent As MyEvent
    Private _tcpipConfig As ModbusTcpClientExtend

    Private _connectionSuccessful As Boolean = False
    Private _socketException As Exception
    ''' <summary>
    ''' Set by connectionCallBack in every outcome; start waits on it for up to fDelayMS.
    ''' </summary>
    Private _TimeoutEvent As New System.Threading.ManualResetEvent(False)
    Private _tcpClient As Net.Sockets.TcpClient

    Private _readThread As System.Threading.Thread
    Private _readThreadOver As Boolean = False

    Public Overrides Function start() As Lorvinix.ShareModule.SuccessFailResult
        ' Reset first so a signal left from an earlier start cannot end the wait early.
        _TimeoutEvent.Reset()
        _socketException = Nothing

        _tcpClient = New Net.Sockets.TcpClient
        _tcpClient.NoDelay = True
        _tcpClient.BeginConnect(_tcpipConfig.mRemoteIP, _tcpipConfig.fRemotePort, AddressOf connectionCallBack, _tcpClient)

        ' If the callback has run, its flags decide the result: a connection starts the reader, an
        ' exception returns its message, otherwise a generic failure.
        If Me._TimeoutEvent.WaitOne(_tcpipConfig.fDelayMS, False) Then
            If _connectionSuccessful Then
                '执行已连接后的操作
                '-----> 开始读数据监控
                beginReadThread()
                Return Lorvinix.ShareModule.SuccessFailResult.mSuccessResult
            ElseIf _socketException IsNot Nothing Then
                Return Lorvinix.ShareModule.SuccessFailResult.createFailResult(_socketException.Message)
            Else
                Return Lorvinix.ShareModule.SuccessFailResult.createFailResult("服务端无法连接")
            End If
        Else

            _tcpClient.Close()
            Return Lorvinix.ShareModule.SuccessFailResult.createFailResult("连接服务端超时")
        End If

    End Function

    Private Sub connectionCallBack(pAsyncResult As IAsyncResult)
        '客户端侦听连接
        Try
            ' Cleared first so only a completed EndConnect leaves the flag True.
            _connectionSuccessful = False
            Dim xClient As Net.Sockets.TcpClient = CType(pAsyncResult.AsyncState, Net.Sockets.TcpClient)
            If xClient.Client Is Nothing = False Then
                xClient.EndConnect(pAsyncResult)
                _connectionSuccessful = True
            End If
        Catch ex As Exception
            _connectionSuccessful = False
            _socketException = ex
        Finally
            ' Signalling in Finally wakes start whether the connect succeeded, threw or was
            ' skipped.
            _TimeoutEvent.Set()
        End Try
    End Sub
    Private Sub beginReadThread()
        _readThread = New System.Threading.Thread(AddressOf readThread)
        _readThread.Start()
    End Sub
    Private Sub readThread()
        Dim xStream As Net.Sockets.NetworkStream = Nothing
        Dim xCount As Integer
        Dim xData() As Byte
        Try
            ' Stops when Dispose sets _readThreadOver, when the client is gone or disconnected, or
            ' after any exception is logged.
            While _readThreadOver = False

                '- 连接中断时，得到连接被记录的信息
                If (_tcpClient Is Nothing) OrElse (_tcpClient.Connected = False) Then
                    Exit Sub
                End If

                ' While suspended nothing is read; incoming bytes wait in the socket until
                ' comeback.
                If Me._Suspend Then
                    Threading.Thread.Sleep(500)
                    Continue While
                End If

                If xStream Is Nothing Then xStream = _tcpClient.GetStream()

                If xStream.CanRead AndAlso xStream.DataAvailable Then
                    ' If the lock is not taken within 3000 ms, for example while Dispose holds the
                    ' write lock, this pass reads nothing and the loop retries.
                    If mRWLockIOAdapter.TryEnterReadLock(3000) Then
                        Try
                            ' Reads exactly the bytes reported available, so 12 bytes give xData(0
                            ' To 11). A frame may arrive split over several blocks.
                            xCount = _tcpClient.Available
                            ReDim xData(xCount - 1)
                            xStream.Read(xData, 0, xCount)
                            receiveData(xData)
                        Finally
                            mRWLockIOAdapter.ExitReadLock()
                        End Try
                    End If
                Else
                    Threading.Thread.Sleep(100)
                End If
            End While
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError("readThread error:" & ex.Message, "TcpCommunicationAdapter.readThread")
        End Try

    End Sub

    Public Overrides Function sendData(pData() As Byte, Optional pUserData As String = Nothing) As Lorvinix.ShareModule.SuccessFailResult

        ' A suspended adapter returns the do-nothing result, not a failure. Each disconnect case
        ' below clears _connectionSuccessful, so disConnected turns True.
        If Me._Suspend Then
            Return Lorvinix.ShareModule.SuccessFailResult.mDoNothingResult
        ElseIf _connectionSuccessful = False Then
            Return Lorvinix.ShareModule.SuccessFailResult.createFailResult("Tcp通讯中断1,无法发送数据")
        ElseIf _tcpClient Is Nothing OrElse _tcpClient.Client Is Nothing Then
            _connectionSuccessful = False
            Return Lorvinix.ShareModule.SuccessFailResult.createFailResult("Tcp通讯中断2,无法发送数据")
        ElseIf _tcpClient.Connected = False Then
            _connectionSuccessful = False
            Return Lorvinix.ShareModule.SuccessFailResult.createFailResult("Tcp通讯中断3,无法发送数据")
        Else
            Dim xStream As Net.Sockets.NetworkStream
            Try
                xStream = _tcpClient.GetStream()
            Catch ex As Exception
                _connectionSuccessful = False
                Return Lorvinix.ShareModule.SuccessFailResult.createFailResult("无法继续通讯." & ex.Message)
            End Try
            If xStream Is Nothing Then
                _connectionSuccessful = False
                Return Lorvinix.ShareModule.SuccessFailResult.createFailResult("Tcp通讯中断4,无法发送数据")
            ElseIf xStream.CanWrite = False Then
                '需要中断通讯
                _connectionSuccessful = False
                Return Lorvinix.ShareModule.SuccessFailResult.createFailResult("Tcp通讯异常,无法写入数据")
            Else
                If xStream.CanWrite Then
                    If mRWLockIOAdapter.TryEnterReadLock(3000) Then
                        Try
                            xStream.Write(pData, 0, pData.Length)
                        Finally
                            mRWLockIOAdapter.ExitReadLock()
                        End Try
                    End If

                    ' The caller's tag is replaced for a virtual port; mIsBackup is always False
                    ' here.
                    If mIsBackup Then
                        pUserData = "备用口"
                    ElseIf mIsVirtual Then
                        pUserData = "虚拟口"
                    End If

                    MyHub.mBase.mGlobalEvent.raiseCommMessageEvent(EMCommMessageClass.Send, pData, mCommConfig, pUserData)
                End If
                Return Lorvinix.ShareModule.SuccessFailResult.mSuccessResult
            End If

        End If
    End Function


    Public Overrides Property writeBufferSize As Integer
        Get
            ' Zero until start creates a client; a size set here applies only to the current
            ' client, since each start creates a new one.
            If _tcpClient Is Nothing Then
                Return 0
            Else
                Return _tcpClient.SendBufferSize
            End If
        End Get
        Set(value As Integer)
            If _tcpClient IsNot Nothing Then
                _tcpClient.SendBufferSize = value
            End If
        End Set
    End Property

    Public Overrides Property readBufferSize As Integer
        Get
            If _tcpClient Is Nothing Then
                Return 0
            Else
                Return _tcpClient.ReceiveBufferSize
            End If
        End Get
        Set(value As Integer)
            If _tcpClient IsNot Nothing Then
                _tcpClient.ReceiveBufferSize = value
            End If
        End Set
    End Property


#Region "释放资源"
    Private disposedValue As Boolean = False        ' 检测冗余的调用

    ' IDisposable
    Protected Overrides Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            ' Set before taking the lock so the read loop ends on its next pass.
            _readThreadOver = True
            If disposing Then
                ' Waits up to 3000 ms for a read or send in progress; if the lock times out, the
                ' join and close are skipped.
                If mRWLockIOAdapter.TryEnterWriteLock(3000) Then
                    Try
                        If _readThread IsNot Nothing Then
                            _readThread.Join(100)
                        End If

                        If _tcpClient IsNot Nothing Then _tcpClient.Close()
                    Finally
                        mRWLockIOAdapter.ExitWriteLock()
                    End Try
                End If
            End If
            _tcpClient = Nothing
            _GlobalEvent = Nothing
            _MyEvent = Nothing
            mRWLockIOAdapter = Nothing
        End If
        ' Later calls skip the cleanup but still reach the base Dispose.
        Me.disposedValue = True

        MyBase.Dispose(disposing)
    End Sub

#End Region

#Region "事件处理"
    Private Sub _GlobalEvent_eGlobalEvent(sender As Object, e As GlobalEventArgs) Handles _GlobalEvent.eRestart
        ' Maps the two restart events to the base suspend and comeback; while _Suspend is set, the
        ' read loop and sendData do nothing.
        If e.mEvent = EMRestart.StopLCSerialCommunication Then
            Me.suspend()
        ElseIf e.mEvent = EMRestart.RestoreLCSerialCommunication Then
            '串口恢复通讯后会有一个flush时间
            Me.comeback()
        End If
    End Sub


#End Region


End Class
