' Wraps one serial port so the rest of the program can send byte frames to it and receive its
' replies. The port is built from the active port configuration, which is normally the primary
' port and becomes the backup after setBackupComm and then useBackupComm. A ReaderWriterLockSlim
' guards the SerialPort object: creating or closing it takes the write lock, while opening,
' writing and reading take the read lock. Callers construct the adapter, optionally switch to a
' backup, then call start to build and open the port. Incoming bytes arrive through DataReceived,
' or on Mono through a polling thread, and go to receiveData. Dispose halts the adapter and closes
' the port.
Imports Lorvinix.ShareModel

''' <summary>
''' 2010-9-8 修改portConfig只读属性为setComConfig
''' </summary>
''' <remarks></remarks>
Public MustInherit Class ComAdapterBase
    Inherits IOAdapterBase

    ''' <summary>
    '''  2010-4-9 提升为Protected , 并继承或覆盖了一些只读属性
    ''' </summary>
    ''' <remarks></remarks>
    Protected xComCtrl As System.IO.Ports.SerialPort

    ''' <summary>
    ''' Exclusive (write) access is taken only while xComCtrl is built or closed, so sends, reads
    ''' and opens, which share the lock, never touch a half-built or closing port. Dispose sets this
    ''' to Nothing, and start then returns mDoNothing.
    ''' </summary>
    Protected mRWLockIOAdapter As New System.Threading.ReaderWriterLockSlim

    ''' <summary>
    ''' Milliseconds from the last send to the start of receive handling, recomputed on each
    ''' DataReceived on the master side.
    ''' </summary>
    Protected _ReceiveDelay As Integer
    ''' <summary>
    ''' Stamped just before each write, and once in the constructor, so receive handling can measure
    ''' how long ago the request went out.
    ''' </summary>
    Protected _SendTime As Date
    ''' <summary>
    '''  当一个大罐则，idle状态时等待次数
    ''' </summary>
    ''' <remarks></remarks>
    Public m_waitCount As Int32

    ''' <summary>
    ''' 实时使用的配置
    ''' </summary>
    ''' <remarks></remarks>
    Protected _serialPort As Object

    ''' <summary>
    ''' 最少间隔几豪秒再发，可以通过配置文件中的masterComPortBufferMSecond设置，对仪表服务器有效 2010-04-03
    ''' </summary>
    ''' <remarks></remarks>
    Protected _masterComPortBufferMSecond As Integer = 50

    Public ReadOnly Property cycleInterval() As Integer
        Get
            ' _serialPort is typed Object, so this and the other member reads on it are late-bound
            ' and a missing member fails only at run time.
            Return Me._serialPort.fPatrolInterval
        End Get
    End Property


    Public Overrides ReadOnly Property portName() As String
        Get
            ' Before any configuration is set there is no name to report; afterwards the name
            ' comes from the active port, which may be the backup.
            If mCommConfig Is Nothing Then
                Return String.Empty
            End If
            Return Me._serialPort.fSerialPort
        End Get
    End Property

    Public Overrides ReadOnly Property mIsBackup As Boolean
        Get
            ' The active port differs from the configured primary port only after useBackupComm
            ' has swapped in mBackupPort.
            If Me._serialPort.mGID = Me.mCommConfig.mContextPort.mGID Then
                Return False
            End If
            Return True
        End Get
    End Property

    ''' <summary>
    ''' 发送失败大部分发生在串口设该断后，串口没建立时发送，这种情况一定是抛出异常
    ''' </summary>
    ''' <param name="theData"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function sendData(ByVal theData() As Byte, Optional ByVal pUserData As String = Nothing) As SuccessFailResult
        ' Halted or disposed adapters report mDoNothing rather than a failure, so callers can tell
        ' a skipped send from a failed one.
        If (Me.mHalt) Or Me.disposedValue Then Return SuccessFailResult.mDoNothing

        If Me.xComCtrl Is Nothing Then Return SuccessFailResult.createFail("串口未初始化,无法发送数据")

        If Not Me.xComCtrl.IsOpen Then Return SuccessFailResult.createFail("串口未打开,无法发送数据")
        Dim _actionSendData As Boolean = False
        Try
            '对于多进程一个串口，可能会出现几个进程对RWLockSever进程争用，导致无法发送,对争用进行优化   2008-3-19
            If Me.mRWLockIOAdapter.TryEnterReadLock(1000) Then
                Try
                    ' Checked again inside the lock because the port may have been closed between
                    ' the unguarded checks above and gaining the lock.
                    If (Not Me.xComCtrl Is Nothing) AndAlso Me.xComCtrl.IsOpen Then
                        ' The caller's tag is replaced by a backup or virtual label, and this
                        ' label travels with the send event.
                        If Me.mIsBackup Then
                            pUserData = "备用"
                        ElseIf Me.mIsVirtual Then
                            pUserData = "虚拟"
                        End If
                        If (Me.mHalt) Or Me.disposedValue Then Return SuccessFailResult.mDoNothing
                        ' Set before the write so a reply that arrives at once is still measured
                        ' from this moment.
                        Me._SendTime = Date.Now
                        Me.xComCtrl.Write(theData, 0, theData.Length)
                        _actionSendData = True
                    End If
                Finally
                    Me.mRWLockIOAdapter.ExitReadLock()
                End Try
                ' The send event is raised after the lock is released, so its handlers never run
                ' while the port lock is held.
                If _actionSendData Then '不短时间输出多个虚拟
                    MyHub.mBase.mGlobalEvent.raiseCommMessageEvent(EMCommMessageClass.send, theData, Me.mCommConfig, pUserData)
                End If
            End If
        Catch ex As System.IO.IOException
            ' Only IOException from the write is turned into a failure result; other exceptions
            ' reach the caller.
            MyHub.mBase.mDebugLog.writeOftenError("ComAdapterBase.sendData", ex, Nothing, "ComAdapterBase.sendData")
            Return SuccessFailResult.createFail("发送数据出错:" & ex.Message)
        End Try
        If _actionSendData = False Then
            ' Reached when the lock was not gained in time or the port was found closed inside the
            ' lock; the frame is logged as hex.
            MyHub.mBase.mDebugLog.writerTrace("Send:" & WSBinaryAccess.binary2HexString(theData) & "(不成功)", "ComAdapterBase.SendData")
        End If
        Return SuccessFailResult.mSuccess
    End Function

    ''' <summary>
    '''     由于ComCtrl重置比较难，现在采用前台新增备用串口的方式，界面需要提示一下重启串口以后生效  2010-6-12
    ''' </summary>
    ''' <param name="pComConfig"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal pComConfig As Object, _
                   ByVal pReceiveDataCaller As DGReceiveData, ByVal pIsSlave As Boolean)
        MyBase.New(pReceiveDataCaller, pIsSlave)
        ' The configuration is set under the write lock because setComConfig may close an existing
        ' port.
        Me.mRWLockIOAdapter.EnterWriteLock()
        Try
            Me.setComConfig(pComConfig)
        Finally
            Me.mRWLockIOAdapter.ExitWriteLock()
        End Try

        Dim theSetting As String
        ' The minimum gap between a send and reading its reply comes from the common module
        ' settings and defaults to 50 ms.
        theSetting = MyHub.mBase.mAppSetting.getModuleSettingValue(ExtendModuleEnum.common, "masterComPortBufferMSecond", "50")
        ' TryParse sets its output to 0 when parsing fails, so the value is restored here: a
        ' setting of "abc" gives 0 and then 50.
        If Integer.TryParse(theSetting, Me._masterComPortBufferMSecond) = False Then
            Me._masterComPortBufferMSecond = 50
        End If


        ' Gives the first receive delay a reference point before any send has happened.
        Me._SendTime = Date.Now
    End Sub

    ''' <summary>
    ''' 每一种端口不一样，子类根据需要是否要重写此段代码
    ''' </summary>
    ''' <param name="pComm"></param>
    ''' <remarks></remarks>
    Protected Overridable Sub setComConfig(ByVal pComm As Object)
        ' Any open port is closed first, so the new settings take effect at the next start.
        Me.closeCom()
        Me.mCommConfig = pComm
        ' The configuration's context port becomes the active port, which makes mIsBackup false
        ' until a backup is used.
        Me._serialPort = pComm.mContextPort
    End Sub

    ''' <summary>
    ''' 每一种端口不一样，子类根据需要是否要重写此段代码
    ''' </summary>
    '''  <param name="pPortList">所有备用串口,支持动态配置 2010-05-05</param>
    ''' <remarks></remarks>
    Public Overridable Sub setBackupComm(ByVal pPortList As List(Of Config_SerialPort))
        For Each thePort As Config_SerialPort In pPortList
            ' The first port in the list that is flagged as assistant and points at the active
            ' port's GID wins. If none matches, any earlier mBackupPort is kept rather than
            ' cleared.
            If thePort.fIsAssistant = True AndAlso _
                    thePort.fAssistGID = Me._serialPort.mGID Then
                Me.mCommConfig.mBackupPort = thePort
                Exit For
            End If
        Next
    End Sub

    Public Function useBackupComm() As HandleResult(Of String)
        If Me.mCommConfig.mBackupPort Is Nothing Then
            Return New HandleResult(Of String)(EMHandleResult.handleFail)
        End If

        ' Only the configuration is switched; an existing SerialPort keeps its old settings until
        ' start builds a new one.
        Me._serialPort = Me.mCommConfig.mBackupPort
        Return New HandleResult(Of String)(EMHandleResult.handleOK)
    End Function
    ''' <summary>
    ''' 如果是意外断电的话，如果不检查mCom对象，一般情况会直接关闭系统，有时甚至关机  (2007.12.01)
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function start() As SuccessFailResult
        If Me.mHalt Then Return SuccessFailResult.mDoNothing
        If Me.mRWLockIOAdapter Is Nothing Then Return SuccessFailResult.mDoNothing

        Try
            ' If the write lock is not gained within 5 s, xComCtrl is left as it was. With no
            ' earlier port this leads to the failure below; with an earlier port, that port is
            ' opened instead.
            If Me.mRWLockIOAdapter.TryEnterWriteLock(5000) Then
                Try
                    Me.xComCtrl = New System.IO.Ports.SerialPort()
                    With Me.xComCtrl
                        .PortName = Me._serialPort.fSerialPort
                        .BaudRate = Me._serialPort.baudRate
                        ' The stored parity is turned into its number and parsed back as a Parity
                        ' member, so 2 becomes Parity.Even.
                        .Parity = CInt(System.Enum.Parse(GetType(System.IO.Ports.Parity), CInt(Me._serialPort.mParity)))
                        .DataBits = Me._serialPort.dataBits
                        .StopBits = Me._serialPort.mStopBits
                        ' DataReceived fires as soon as one byte arrives, so a reply may reach
                        ' receiveData in several pieces. Mono's SerialPort raises no DataReceived
                        ' and refuses this setting: there a reader thread (monoReader) waits for
                        ' the bytes instead and hands them to the same handler.
                        If Not sIsMono Then .ReceivedBytesThreshold = 1
                    End With
                    If sIsMono Then
                        ' A background thread does not keep the process alive. It receives this
                        ' exact port so it can stop once the port is replaced or closed.
                        Dim lReader As New System.Threading.Thread(AddressOf monoReader) With {.IsBackground = True}
                        lReader.Start(Me.xComCtrl)
                    Else
                        AddHandler _
                            xComCtrl.DataReceived, _
                            AddressOf Me.myComCtrl_DataReceived
                    End If

                    ' Error reporting is hooked on every platform, unlike DataReceived.
                    AddHandler xComCtrl.ErrorReceived, AddressOf myComCtrl_ErrorReceived
                Finally
                    Me.mRWLockIOAdapter.ExitWriteLock()
                End Try
            End If
        Catch ex2 As Exception
            ' Any failure while building the port is logged and rethrown, wrapped, to the caller
            ' of start.
            MyHub.mBase.mDebugLog.writerError(Me, ex2, "ComAdapterBase.Run", Nothing)
            Throw New Exception("ComAdapterBase.run", ex2)
        End Try
        ' The port is still Nothing only when the write lock above was not gained and no earlier
        ' port existed.
        If (Me.xComCtrl Is Nothing) Then
            Dim theMessage As String = "串口没有正确初始化,不能开始通讯"
            MyHub.mBase.mGlobalEvent.raiseGlobalMessageEvent(EnumGlobalMessageShowType.taskPop, theMessage, EnumMessageStatus.fail)
            Return SuccessFailResult.createFail(theMessage)
        Else
            ' If this lock is not gained within 3 s, the port is not opened.
            If Me.mRWLockIOAdapter.TryEnterReadLock(3000) Then
                Try
                    Return Me.openCom
                Finally
                    Me.mRWLockIOAdapter.ExitReadLock()
                End Try
            End If
            Return SuccessFailResult.createFail(String.Format("串口:{0}无法打开", Me.portName))
        End If
    End Function

    Protected Overridable Function openCom() As SuccessFailResult
        ' Guards the direct call from a subclass as well as the call from start.
        If Me.mHalt OrElse Me.xComCtrl Is Nothing OrElse Me.mRWLockIOAdapter Is Nothing Then Return SuccessFailResult.mDoNothing
        Try
            If Me.mHalt OrElse Me.xComCtrl Is Nothing OrElse Me.mRWLockIOAdapter Is Nothing Then Return SuccessFailResult.mDoNothing
            ' Only IOException is handled below; other exceptions from Open, such as
            ' UnauthorizedAccessException for a port already in use, reach the caller.
            Me.xComCtrl.Open()

            ' Bytes left in the buffers before opening are discarded so they are not taken as a
            ' reply.
            Me.xComCtrl.DiscardInBuffer()
            Me.xComCtrl.DiscardOutBuffer()
            ' The restart counter is cleared only when the port really opened.
            Me._RestartCount = 0
            Return SuccessFailResult.mSuccess
            '2007-07-16 网络转串口   申求使用同样的名称，无法建立新串口
        Catch ex As System.IO.IOException
            Dim theMessage As String = String.Format("串口:{0}无法打开，原因:{1}", Me.portName, ex.Message)
            MyHub.mBase.mDebugLog.writerError("ComAdapterBase.openCom", ex)
            MyHub.mBase.mGlobalEvent.raiseGlobalMessageEvent(EnumGlobalMessageShowType.taskPop, theMessage, EnumMessageStatus.hasError)
            Return SuccessFailResult.createFail(theMessage)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Mono is detected once per process by the presence of its Mono.Runtime type.
    ''' </summary>
    Private Shared ReadOnly sIsMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing

    ''' <summary>
    ''' On Mono: polls the port this start opened until the adapter halts or the port is replaced or
    ''' closed, and passes the bytes on as DataReceived would.
    ''' </summary>
    Private Sub monoReader(ByVal pPort As Object)
        Dim lPort As System.IO.Ports.SerialPort = CType(pPort, System.IO.Ports.SerialPort)
        ' The loop ends when the adapter halts or is disposed, or when closeCom or a later start
        ' replaces xComCtrl with another object.
        Do While Not Me.mHalt AndAlso Not Me.disposedValue AndAlso Me.xComCtrl Is lPort
            Try
                If lPort.IsOpen AndAlso lPort.BytesToRead > 0 Then
                    ' The handler does not read its event arguments, so passing Nothing is enough.
                    myComCtrl_DataReceived(lPort, Nothing)
                Else
                    ' Polls every 10 ms while no bytes are waiting.
                    System.Threading.Thread.Sleep(10)
                End If
            Catch ex As Exception
                ' Errors such as the port closing between checks are waited out for 100 ms. The
                ' loop condition then decides whether to stop.
                System.Threading.Thread.Sleep(100)
            End Try
        Loop
    End Sub

    Protected Sub myComCtrl_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)
        If (Me.mHalt) Then Return
        If Me.disposedValue Then Return
        If Me.mSuspend Then Return
        Try
            ' Only the master side waits. For example, with a 50 ms buffer and a reply 20 ms after
            ' the send, the handler sleeps 30 ms so more of the reply is in the buffer before
            ' reading.
            If Not Me.mIsSlave Then '从服务器可以随时接收
                _ReceiveDelay = Convert.ToInt32(Date.Now.Subtract(Me._SendTime).TotalMilliseconds)
                If _ReceiveDelay < Me._masterComPortBufferMSecond Then
                    System.Threading.Thread.Sleep(Me._masterComPortBufferMSecond - _ReceiveDelay)
                End If
            End If
            ' If the lock is not gained within 1 s, the bytes stay in the port buffer for the next
            ' event or poll.
            If Me.mRWLockIOAdapter.TryEnterReadLock(1000) Then
                Try
                    ' Any incoming data counts as an answer and resets the no-answer count.
                    Me.mNoAnswerCount = 0
                    If (Me.mHalt) Or Me.disposedValue Then Return
                    Dim theLength As Int32 = Me.xComCtrl.BytesToRead
                    ' With BytesToRead equal to 0, theData(-1) declares an empty array and
                    ' receiveData gets zero bytes.
                    Dim theData(theLength - 1) As Byte
                    xComCtrl.Read(theData, 0, theLength)
                    receiveData(theData)
                Finally
                    Me.mRWLockIOAdapter.ExitReadLock()
                End Try
            End If
        Catch ex As Exception
            ' Exceptions are logged and not rethrown, so receive handling ends quietly for this
            ' event.
            MyHub.mBase.mDebugLog.writeOftenError(sender, ex, Nothing, "ComAdapterBase.DataReceived")
        End Try
    End Sub

    Private Sub myComCtrl_ErrorReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialErrorReceivedEventArgs)
        If (Me.mHalt) Then Return
        If Me.mSuspend Then Return

        If Me.disposedValue Then Return

        ' For an unlisted event type the default IOException without a specific message is logged.
        Dim theIOError As New System.IO.IOException
        Select Case e.EventType
            Case IO.Ports.SerialError.Frame
                theIOError = New System.IO.IOException("硬件监测到一个组帧错误")
            Case IO.Ports.SerialError.Overrun
                theIOError = New System.IO.IOException("字符缓冲区溢出")
            Case IO.Ports.SerialError.RXOver
                theIOError = New System.IO.IOException("输入缓冲区溢出")
            Case IO.Ports.SerialError.RXParity
                theIOError = New System.IO.IOException("校验错误")
            Case IO.Ports.SerialError.TXFull
                theIOError = New System.IO.IOException("输出缓冲区已满")
        End Select

        MyHub.mBase.mDebugLog.writeOftenError(Me.xComCtrl.PortName, theIOError, Nothing, "ComAdapterBase.myComCtrl_ErrorReceived")

        ' A pop-up message is raised only when _showIOError is set; the log entry is always
        ' written.
        If Me._showIOError Then
            MyHub.mBase.mGlobalEvent.raiseGlobalMessageEvent(EnumGlobalMessageShowType.taskPop, theIOError.Message, EnumMessageStatus.hasError)
        End If
    End Sub

    ''' <summary>
    ''' Set by the first Dispose and checked by send, receive and the Mono reader to stop new work.
    ''' </summary>
    Private disposedValue As Boolean = False        ' 侦测多余的调用

    ' IDisposable    
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then

            ' Halting first stops new sends, reads and polling. The write lock then waits for any
            ' in-flight read-lock holders before the port is closed.
            Me.mHalt = True
            If Not Me.mRWLockIOAdapter Is Nothing Then
                Me.mRWLockIOAdapter.EnterWriteLock()
                Try
                    Me.closeCom()
                Finally
                    Me.mRWLockIOAdapter.ExitWriteLock()
                End Try
            End If

            ' Dropping the lock makes later start calls return mDoNothing.
            Me.mRWLockIOAdapter = Nothing
        End If
        ' Repeated calls skip the cleanup above but still pass on to the base Dispose.
        Me.disposedValue = True
        MyBase.Dispose(disposing)
    End Sub

#Region " IDisposable Support "
    Public ReadOnly Property comPort() As System.IO.Ports.SerialPort
        Get
            ' Nothing before start and after closeCom.
            Return Me.xComCtrl
        End Get
    End Property

    Public Overrides ReadOnly Property disConnected() As Boolean
        Get
            ' Reports disconnected both when no port was built and when it was built but not open.
            If Me.xComCtrl Is Nothing OrElse (Not Me.xComCtrl.IsOpen) Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    Public Overrides Property readBufferSize() As Int32
        Get
            ' Forwards to the live port, so start must have built it first; SerialPort refuses new
            ' buffer sizes while the port is open.
            Return Me.xComCtrl.ReadBufferSize
        End Get
        Set(ByVal Value As Int32)
            Me.xComCtrl.ReadBufferSize = Value
        End Set
    End Property
    Public Overrides Property writeBufferSize() As Int32
        Get
            ' Same rules as readBufferSize.
            Return Me.xComCtrl.WriteBufferSize
        End Get
        Set(ByVal Value As Int32)
            Me.xComCtrl.WriteBufferSize = Value
        End Set
    End Property
    ''' <summary>
    ''' Comport要重置的时候，先要关闭，然后再Run之后自动重置
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub closeCom()
        ' Only an open port is torn down. A port that was built but never opened is left in place.
        If Not Me.xComCtrl Is Nothing AndAlso Me.xComCtrl.IsOpen Then
            Try
                '去掉事件句柄，似乎可以让Vista中空成员异常问题的概率小一点
                RemoveHandler xComCtrl.DataReceived, AddressOf myComCtrl_DataReceived
                RemoveHandler xComCtrl.ErrorReceived, AddressOf myComCtrl_ErrorReceived
                ' Pending output is dropped rather than flushed, so a close never waits for a slow
                ' device.
                Me.xComCtrl.DiscardOutBuffer()
                Me.xComCtrl.DiscardInBuffer()

                Me.xComCtrl.Close()
                ' Clearing the field ends the Mono reader loop and makes disConnected true.
                Me.xComCtrl = Nothing
            Catch ex As Exception

                ' Close errors are logged and swallowed; if Close throws, xComCtrl keeps the old
                ' object.
                MyHub.mBase.mDebugLog.writerError(Me, ex, "closeCom", Nothing)
            End Try
        End If
    End Sub
#End Region
End Class
