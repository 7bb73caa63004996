''' <summary>
''' Sends one manual command string to an Enraf gauge through a shared protocol object and reports
''' the result through caller-supplied progress and completion delegates. run stores the delegates
''' and checks that a gauge and a protocol are set. It then reports progress, attaches its handlers
''' to the protocol's received and not-received events, and builds the request through an
''' EnrafProtocolRequesAdapter. Success is reported later, from the received event, when the reply's
''' request equals the stored one; errors and failed replies are reported as failures. halt and
''' Dispose set _Halt so that later events are ignored, and init clears it so the object can be run
''' again.
''' </summary>
Public Class EnrafMeasureManual
    Implements IExtraSoldier
    Private _Protocol As ProtocolEnraf
    Private _Gauge As GaugeEnraf

    Private _RequestAdapter As EnrafProtocolRequesAdapter
    Private _RequestData As PacketEnrafRequest
    Private _Step As Integer
    Private _SoldierComplete As MissionCompleteCaller
    Private _SoldierProgress As MissionProgressCaller
    ''' <summary>
    ''' Command text passed unchanged to the adapter's request call and echoed in the success
    ''' message; it must be set before run.
    ''' </summary>
    Public mCommand As String = String.Empty
    Private _WaitCount As Integer = 0

    Public Property mProtocol() As ProtocolEnraf
        Get
            Return _Protocol
        End Get
        Set(ByVal value As ProtocolEnraf)
            _Protocol = value
        End Set
    End Property

    Public Property mGauge() As GaugeEnraf
        Get
            Return _Gauge
        End Get
        Set(ByVal value As GaugeEnraf)
            _Gauge = value
        End Set
    End Property
    ''' <summary>
    ''' Runs on the protocol's received event for any reply, including replies meant for other users
    ''' of the same protocol, so it filters by request below.
    ''' </summary>
    Private Sub _Protocol_messageReceived(ByVal sender As Object, ByVal e As ProtocolDataEventArgs)
        ' Clears the gauge's pending-command marker before any other check, so this happens even
        ' when halted or on error.
        mGauge.mWaitCommandQueue = Nothing
        If _Halt Then Exit Sub
        If Not e.mException Is Nothing Then
            ' The response string falls back to empty when the failed reply carries no command
            ' data.
            _SoldierComplete(e.mException.Message, If(e.mCommandData Is Nothing, "", e.mCommandData.mResponseString), EnumMessageStatus.fail)
            Exit Sub
        End If
        ' A reply arriving before run stored a request, or after Dispose cleared it, is routed to
        ' the failure path instead of being matched.
        If _RequestData Is Nothing Then
            eMessageNotReceived(sender, New ProtocolErrorDataEventArgs(e.mCommandData.mRequest, "异常数据"))
            Exit Sub
        End If

        ' A reply whose request differs from the stored one produces no completion call at all, so
        ' the caller keeps waiting.
        If (_RequestData.isEqual(e.mCommandData.mRequest)) Then
            _SoldierComplete("执行手工命令" & mCommand & " -->返回:" & e.mCommandData.mResponseString, e.mCommandData.mResponseString, EnumMessageStatus.success)
        End If
    End Sub

    Private Sub eMessageNotReceived(ByVal sender As ProtocolBase, ByVal e As ProtocolErrorDataEventArgs)
        If _Halt Then Exit Sub
        _SoldierComplete(e.mException.Message, "", EnumMessageStatus.fail)
    End Sub
#Region "IDisposable Support"
    Private disposedValue As Boolean = False        ' To detect redundant calls
    Private _Halt As Boolean = False
    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Sets _Halt before detaching handlers, so an event already in flight exits early instead
        ' of calling delegates that are about to be cleared.
        If Not Me.disposedValue Then
            _Halt = True
            If disposing Then
                If Not _Protocol Is Nothing Then
                    RemoveHandler _Protocol.eMessageReceived, AddressOf Me._Protocol_messageReceived
                    RemoveHandler _Protocol.eMessageNotReceived, AddressOf Me.eMessageNotReceived
                End If
                _Step = 0
                _RequestAdapter = Nothing
                _RequestData = Nothing
                If Not _Gauge Is Nothing Then
                    _Gauge = Nothing
                End If
                If Not _Protocol Is Nothing Then
                    _Protocol = Nothing
                End If
                _SoldierProgress = Nothing
                _SoldierComplete = Nothing
            End If

        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' 此代码由 Visual Basic 添加，以正确实现可处置模式。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 不要更改此代码。请将清理代码放入上面的 Dispose( disposing As Boolean) 中。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

#End Region

    Public Function init() As Boolean Implements IExtraSoldier.init
        _Halt = False
        Return True
    End Function

    Public mBackground As Boolean

    ''' <summary>
    ''' Returns True only when a request was built; the success or failure of the exchange arrives
    ''' later through pCompleteCaller.
    ''' </summary>
    Public Function run(ByVal pProgressCaller As MissionProgressCaller, ByVal pCompleteCaller As MissionCompleteCaller) As Boolean Implements IExtraSoldier.run
        _SoldierProgress = pProgressCaller
        _SoldierComplete = pCompleteCaller

        If _Gauge Is Nothing OrElse _Protocol Is Nothing Then
            _SoldierComplete("未传递要操作的仪表和串口协议对像，无法启动此操作。", Nothing, EnumMessageStatus.hasError)
            Return False
        End If
        Dim str As String = "执行手工命令,串口" & _Protocol.mIOAdapter.portName & ",仪表" & _Gauge.mAddress
        _SoldierProgress(str, mBackground)
        _RequestAdapter = New EnrafProtocolRequesAdapter(_Protocol, _Protocol)
        ' Removing before adding keeps exactly one subscription per handler when run is called
        ' more than once on the same protocol.
        RemoveHandler _Protocol.eMessageReceived, AddressOf Me._Protocol_messageReceived
        RemoveHandler _Protocol.eMessageNotReceived, AddressOf Me.eMessageNotReceived
        AddHandler _Protocol.eMessageReceived, AddressOf Me._Protocol_messageReceived
        AddHandler _Protocol.eMessageNotReceived, AddressOf Me.eMessageNotReceived

        Try
            _RequestData = _RequestAdapter.request(_Gauge, mCommand, True)
            If _RequestData Is Nothing Then
                ' BeginInvoke calls the completion delegate asynchronously, so the caller sees the
                ' False return before the failure report.
                _SoldierComplete.BeginInvoke("执行手工命令出错,未生成正常发送命令", Nothing, EnumMessageStatus.fail, Nothing, Nothing)
                Return False
            End If
        Catch ex As Exception
            _SoldierComplete.BeginInvoke("执行手工命令出错," & ex.Message, Nothing, EnumMessageStatus.fail, Nothing, Nothing)
            Return False
        End Try
        _Step = 1
        Return True
    End Function

    Public Sub halt() Implements IExtraSoldier.halt
        _Halt = True
    End Sub
End Class
