' Serial-port adapter that builds a SerialPort from mCommConfig, opens it, and hands every
' received chunk to receiveData. run creates and sets up the port under the writer lock, wires the
' data and error handlers (or starts a polling thread on Mono), then calls openCom. sendData,
' openCom, closeCom and clearBuffer take the writer lock, while the receive path takes the reader
' lock inside mCommReceiveLock. Once beginRestartTimer enables the restart timer, its tick
' disables it and calls restart. openCom stops the timer and resets _RestartCount after a
' successful open. Dispose and disposeForRestart both drop the timer and close the port.
Option Explicit On
Option Strict On

#Region "namespace"
#End Region

Public MustInherit Class ComAdapterBase
    Inherits IOAdapterBase
#Region "变量声明"
    ''' <summary>
    ''' run replaces this port and closeCom sets it to Nothing, both under the writer lock, so code
    ''' holding either lock sees a stable port.
    ''' </summary>
    Protected xComCtrl As IO.Ports.SerialPort       '与串口通
    '控件之间联系的属性变量
    Protected mCommReceiveLock As New Object
    ''' <summary>
    ''' Writer lock for building, opening, writing, flushing and closing the port; reader lock only
    ''' for reading received bytes.
    ''' </summary>
    Protected mRWLockIOAdapter As New System.Threading.ReaderWriterLock                         'DataReceived中使用
#End Region
#Region "事件及方法"
    ''' <summary>
    ''' WithEvents lets the Handles clause bind xRestartTimer_Elapsed to whatever timer is assigned
    ''' here; setting it to Nothing unbinds it.
    ''' </summary>
    Protected WithEvents xRestartTimer As Timers.Timer
    Public m_waitCount As Integer
#End Region
#Region "属性"
    Public ReadOnly Property cycleInterval() As Integer
        Get
            Return 500
        End Get
    End Property
    Public Overrides ReadOnly Property portName() As String
        Get
            Return mCommConfig.commPort
        End Get
    End Property
    Public Overrides ReadOnly Property mIsBackup() As Boolean
        Get
            Return False
        End Get
    End Property
#End Region
#Region "私有方法"
    ''' <summary>
    ''' Waits up to 10 s for the writer lock; any failure is rewrapped with the method name, and the
    ''' lock is released either way.
    ''' </summary>
    Private Sub clearBuffer()
        Me.mRWLockIOAdapter.AcquireWriterLock(10000)
        Try
            Me.xComCtrl.DiscardInBuffer()
            Me.xComCtrl.DiscardOutBuffer()
        Catch ex As Exception
            Throw New Exception("ComAdapterBase.clearBuffer", ex)
        Finally
            Me.mRWLockIOAdapter.ReleaseWriterLock()
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' A halted adapter drops the data silently; a missing or closed port raises
    ''' IOAdapterException; an IOException from Write is shown in a message box and not rethrown.
    ''' </summary>
    Public Overrides Sub sendData(ByVal theData() As Byte)
        If _Halt Then
            Exit Sub
        End If
        If Me.xComCtrl Is Nothing Then
            Throw New IOAdapterException("串口未初始化,无法发送数据")
        End If
        If Not Me.xComCtrl.IsOpen Then
            Throw New IOAdapterException("串口未打开,无法发送数据")
        End If
        Dim success As Boolean = False
        Try
            Me.mRWLockIOAdapter.AcquireWriterLock(1000)
            Try
                ' Checked again under the lock because closeCom may have disposed and cleared the
                ' port while this call waited.
                If xComCtrl IsNot Nothing AndAlso Me.xComCtrl.IsOpen Then
                    Dim isBackupStr As String = ""
                    If Me.mIsBackup Then
                        isBackupStr = "备用"
                    ElseIf Me.mIsVirtual Then
                        isBackupStr = "虚拟"
                    End If
                    Me.xComCtrl.Write(theData, 0, theData.Length)
                    success = True
                End If
            Finally
                Me.mRWLockIOAdapter.ReleaseWriterLock()
            End Try
        Catch ex As IO.IOException
            MsgBox(ex.Message)
        End Try
    End Sub

#Region "控件的初始化"

    ''' <summary>
    ''' 仪表对象控件的构造函数
    ''' </summary>
    Public Sub New(ByVal pComConfig As GaugeDebug.Config_CIU, ByVal pReceiveDataCaller As DGReceiveData)
        ' The base gets the receive callback first; setComConfig's closeCom does nothing here
        ' because no port exists yet.
        MyBase.New(pReceiveDataCaller)
        '类的第一个方法，用setComConfig可以封装数据库的更新代码，而不是放到若干客户端中。
        Me.setComConfig(pComConfig)
    End Sub

    ''' <summary>
    ''' 更新大控件在显示之前的初始化设置
    ''' </summary>
    Protected Overridable Sub setComConfig(ByVal pComm As Config_CIU)
        ' Closes any open port first, so no port built from the previous settings stays open after
        ' the config is swapped.
        Me.closeCom()
        '2011-3-10
        Me.mCommConfig = pComm
    End Sub
#End Region

#Region "打开，关闭仪表对象"

    ''' <summary>
    ''' 开始与采集器(电能表)通信  2011.12.28
    ''' </summary>
    ''' <remarks>
    ''' 本类包括通过RS232、RS484口连接的仪器
    ''' </remarks>
    Public Overrides Function run() As Boolean
        'run()和stop()最好对应起来,都做异常检查
        Try
            ' Each run builds a fresh port; replacing xComCtrl also ends a Mono reader bound to
            ' the previous port, since its loop requires xComCtrl Is lPort.
            Me.mRWLockIOAdapter.AcquireWriterLock(10000)
            Try
                Me.xComCtrl = New IO.Ports.SerialPort
                With Me.xComCtrl
                    .PortName = Me.mCommConfig.commPort
                    .BaudRate = Me.mCommConfig.baudRate
                    ' The stored parity is turned into its integer text and parsed back as a
                    ' Parity value, e.g. 2 gives "2", which gives Parity.Even.
                    .Parity = CType([Enum].Parse(GetType(IO.Ports.Parity), CStr(CInt(mCommConfig.parity))), IO.Ports.Parity)
                    .DataBits = mCommConfig.dataBits
                    ' SerialPort rejects StopBits.None, so None and any unknown value fall back to
                    ' One.
                    Select Case mCommConfig.stopBits
                        Case IO.Ports.StopBits.None
                            .StopBits = IO.Ports.StopBits.One
                        Case IO.Ports.StopBits.One
                            .StopBits = IO.Ports.StopBits.One
                        Case IO.Ports.StopBits.Two
                            .StopBits = IO.Ports.StopBits.Two
                        Case IO.Ports.StopBits.OnePointFive
                            .StopBits = IO.Ports.StopBits.OnePointFive
                        Case Else
                            .StopBits = IO.Ports.StopBits.One
                    End Select
                    ' DataReceived is normally raised once at least 5 bytes are waiting, so a
                    ' shorter reply can sit in the buffer until more bytes arrive. Mono's
                    ' SerialPort raises no DataReceived and refuses this setting: there a reader
                    ' thread (monoReader) waits for the bytes and hands them to the same handler.
                    If Not sIsMono Then .ReceivedBytesThreshold = 5
                End With
                If sIsMono Then
                    Dim lReader As New System.Threading.Thread(AddressOf monoReader)
                    lReader.IsBackground = True
                    lReader.Start(Me.xComCtrl)
                Else
                    ' DataReceived is raised on a thread-pool thread, which is why the handler
                    ' locks before touching the port.
                    AddHandler Me.xComCtrl.DataReceived, AddressOf myComCtrl_DataReceived
                End If
                AddHandler Me.xComCtrl.ErrorReceived, AddressOf myComCtrl_ErrorReceived
            Finally
                Me.mRWLockIOAdapter.ReleaseWriterLock()
            End Try
        Catch ex As Exception
            ' Any setup failure, such as an invalid port name or baud rate, is shown and run
            ' returns False without opening.
            MsgBox(ex.Message)
            Return False
        End Try

        Dim errorMsg As String
        If Me.xComCtrl Is Nothing Then
            errorMsg = "串口没有正确初始化,不能开始通讯"
            MsgBox(errorMsg)
            Return False
        End If

        ' openCom reports open failures only by message box, so run returns True even when the
        ' port did not open; disConnected shows the real state.
        openCom()
        Return True
    End Function

    ''' <summary>
    '''  打开串口
    ''' </summary>
    Protected Overridable Sub openCom()
        Try
            Me.mRWLockIOAdapter.AcquireWriterLock(10000)
            Try
                Me.xComCtrl.Open()
                Me.xComCtrl.DiscardInBuffer()   '2008-09-30 增加功能
                Me.xComCtrl.DiscardOutBuffer()
            Finally
                Me.mRWLockIOAdapter.ReleaseWriterLock()
            End Try

            ' Reached only when Open succeeded, because an exception jumps past the timer stop and
            ' the _RestartCount reset.
            If Me.xRestartTimer IsNot Nothing Then
                Me.xRestartTimer.Enabled = False
            End If
            Me._RestartCount = 0
        Catch ex As IO.IOException
            Dim errorMsg As String
            errorMsg = String.Format("串口:{0}无法打开，原因:{1}", Me.portName, ex.Message)
            MsgBox(errorMsg)
        Catch ex As UnauthorizedAccessException
            Dim errorMsg As String
            errorMsg = String.Format("串口:{0}无法打开，原因:{1}", Me.portName, ex.Message)
            MsgBox(errorMsg)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' True when the Mono.Runtime type exists; it is evaluated once per process and decides between
    ''' event-driven and polled receiving.
    ''' </summary>
    Private Shared ReadOnly sIsMono As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing

    ''' <summary>
    ''' On Mono: polls the port that run built until the adapter halts or is disposed, or the port is
    ''' closed or replaced, and passes the bytes on as DataReceived would.
    ''' </summary>
    Private Sub monoReader(ByVal pPort As Object)
        Dim lPort As IO.Ports.SerialPort = CType(pPort, IO.Ports.SerialPort)
        ' Stops when the adapter halts or is disposed, or when closeCom or a new run changes
        ' xComCtrl away from this port.
        Do While Not _Halt AndAlso Not Me.disposedValue AndAlso Me.xComCtrl Is lPort
            Try
                ' Polls every 10 ms while idle and reuses the normal receive handler, passing
                ' Nothing for the unused event args.
                If lPort.IsOpen AndAlso lPort.BytesToRead > 0 Then
                    myComCtrl_DataReceived(lPort, Nothing)
                Else
                    System.Threading.Thread.Sleep(10)
                End If
            Catch ex As Exception
                ' A failed read, e.g. on a port closing mid-poll, backs off 100 ms instead of
                ' ending the thread; only the loop condition ends it.
                System.Threading.Thread.Sleep(100)
            End Try
        Loop
    End Sub

    Protected Sub myComCtrl_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)
        If _Halt Then
            Exit Sub
        End If
        Try
            SyncLock Me.mCommReceiveLock
                ' Any arrival resets the no-answer counter, even when the port turns out closed
                ' and nothing is read.
                Me.mNoAnswerCount = 0
                Dim receivedData() As Byte = Nothing
                Me.mRWLockIOAdapter.AcquireReaderLock(1000)
                Try
                    If Me.xComCtrl IsNot Nothing AndAlso Me.xComCtrl.IsOpen Then
                        Dim receivedSize As Integer
                        receivedSize = Me.xComCtrl.BytesToRead

                        ' Sizes the array to exactly the bytes waiting now, e.g. 12 waiting gives
                        ' indexes 0 to 11; later bytes come in a later call.
                        ReDim receivedData(receivedSize - 1)
                        Me.xComCtrl.Read(receivedData, 0, receivedSize)
                    End If
                Finally
                    Me.mRWLockIOAdapter.ReleaseReaderLock()
                End Try
                ' receiveData runs after the reader lock is released but still inside the
                ' SyncLock, so callbacks run one at a time and do not hold up writers.
                If receivedData IsNot Nothing Then
                    Me.receiveData(receivedData)
                End If
            End SyncLock
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
        End Try
    End Sub

    Private Sub myComCtrl_ErrorReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialErrorReceivedEventArgs)
        If _Halt Then
            Exit Sub
        End If
        Dim iOError As New IO.IOException
        ' Maps each serial error kind to a message; other kinds keep the default IOException.
        Select Case e.EventType
            Case System.IO.Ports.SerialError.Frame
                iOError = New IO.IOException("硬件监测到一个组帧错误")
            Case System.IO.Ports.SerialError.Overrun
                iOError = New IO.IOException("字符缓冲区溢出")
            Case System.IO.Ports.SerialError.RXOver
                iOError = New IO.IOException("输入缓冲区溢出")
            Case System.IO.Ports.SerialError.RXParity
                iOError = New IO.IOException("校验错误")
            Case System.IO.Ports.SerialError.TXFull
                iOError = New IO.IOException("输出缓冲区已满")
        End Select
        If Me._showIOError Then
        End If
    End Sub

    ''' <summary>
    ''' Set after the first Dispose and also read by monoReader to end polling.
    ''' </summary>
    Private disposedValue As Boolean = False        ' 检测冗余的呼叫
    ''' <summary>
    ''' Only the timer cleanup depends on disposing; the port is closed on every first call.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' 释放其他状态(托管对象)。
                If Me.xRestartTimer IsNot Nothing Then
                    Me.xRestartTimer.Enabled = False
                    Me.xRestartTimer = Nothing
                End If
            End If
            Me.closeCom()
        End If
        Me.disposedValue = True
    End Sub

    ''' <summary>
    ''' Same teardown as Dispose but leaves disposedValue False, so the object can run again.
    ''' </summary>
    Public Overrides Sub disposeForRestart()
        If Me.xRestartTimer IsNot Nothing Then
            Me.xRestartTimer.Enabled = False
            Me.xRestartTimer = Nothing
        End If
        Me.closeCom()
    End Sub
#End Region

    Public ReadOnly Property comPort() As System.IO.Ports.SerialPort
        Get
            Return Me.xComCtrl
        End Get
    End Property
    Public Overrides ReadOnly Property disConnected() As Boolean
        Get
            ' Reports disconnected when run has not built a port, closeCom cleared it, or it never
            ' opened.
            If Me.xComCtrl Is Nothing OrElse Not Me.xComCtrl.IsOpen Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    ''' <summary>
    ''' Reads and writes the port directly without the lock, so it needs a port to exist, between
    ''' run and closeCom.
    ''' </summary>
    Public Overrides Property readBufferSize() As Integer
        Get
            Return Me.xComCtrl.ReadBufferSize
        End Get
        Set(ByVal value As Integer)
            Me.xComCtrl.ReadBufferSize = value
        End Set
    End Property
    Public Overrides Property writeBufferSize() As Integer
        Get
            Return Me.xComCtrl.WriteBufferSize
        End Get
        Set(ByVal value As Integer)
            Me.xComCtrl.WriteBufferSize = value
        End Set
    End Property

    Protected Sub closeCom()
        ' Only an open port is unhooked, flushed, disposed and cleared; a failure inside is shown
        ' and the field is left as it was.
        If Me.xComCtrl IsNot Nothing Then
            If Me.xComCtrl.IsOpen Then
                Try
                    Me.mRWLockIOAdapter.AcquireWriterLock(1000)
                    Try
                        ' Handlers come off before Dispose so no event reaches a disposed port.
                        RemoveHandler Me.xComCtrl.DataReceived, AddressOf myComCtrl_DataReceived
                        RemoveHandler Me.xComCtrl.ErrorReceived, AddressOf myComCtrl_ErrorReceived
                        Me.xComCtrl.DiscardOutBuffer()
                        Me.xComCtrl.DiscardInBuffer()
                        Me.xComCtrl.Dispose()
                        Me.xComCtrl = Nothing
                    Finally
                        Me.mRWLockIOAdapter.ReleaseWriterLock()
                    End Try
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reuses an existing timer; the 100 ms tick acts as a one-shot because the Elapsed handler
    ''' disables the timer before restarting.
    ''' </summary>
    Protected Sub beginRestartTimer()
        If Me.xRestartTimer Is Nothing Then
            Me.xRestartTimer = New Timers.Timer(100)
        End If
        Me.xRestartTimer.Enabled = True
    End Sub

    Private Sub xRestartTimer_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles xRestartTimer.Elapsed
        If _Halt Then
            Exit Sub
        End If
        If Me.xRestartTimer IsNot Nothing Then
            ' Disabled before restart so a slow restart is not entered again by the next tick.
            Me.xRestartTimer.Enabled = False
        End If
        Me.restart()
    End Sub

    Public Overrides Sub restart()
        ' Delegates unchanged to the base restart.
        MyBase.restart()
    End Sub

End Class
