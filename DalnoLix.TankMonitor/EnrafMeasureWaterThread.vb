' Runs a water-level measurement on one Enraf gauge, and below it supplies an equality comparer
' for parse-attribute entries. run validates the gauge and protocol, opens an access record,
' starts a 10-second timer, hooks eValueReceived and sends I3. An aim_PC_3 reply starting with '&'
' moves to step 2, where B is requested, and a water reply ends the mission at step 3. In step 2
' the timer re-sends B on each tick; it stops early when the tank reports it cannot measure, and
' gives up after 180 idle ticks or 6 errors. mLockEnrafMeasureWaterThread serializes the reply
' handler, the timer and Dispose.
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201
Imports Lorvinix.ShareModuleV200

Public Class EnrafMeasureWaterThread
    Implements IDisposable

    Private _Protocol As ProtocolEnraf
    Private _Gauge As GaugeEnraf

    Private _RequestAdapter As EnrafProtocolRequesAdapter
    ''' <summary>
    ''' 0 before run, 1 after I3 is sent, 2 once aim_PC_3 arrives, 3 after the water reading; halt
    ''' uses steps 1 and 2 to decide whether to send I1.
    ''' </summary>
    Private _Step As Integer = 0

    Private WithEvents _Timer As System.Timers.Timer
    ''' <summary>
    ''' Idle ticks since the last accepted aim_PC_3 or water reply; above 180 the mission ends.
    ''' </summary>
    Private _WaitCount As Integer = 0
    Private _ErrorCount As Integer = 0
    ''' <summary>
    ''' Created by every successful run, background or foreground, and closed with the water level
    ''' in measureComplete.
    ''' </summary>
    Private _gaugeAccessRecord As GaugeAccessRecord
    Private _WaterAlertClassGID As Guid = New Guid("{231257B1-0B21-46fd-92A5-4A26B9E86205}")
    ''' <summary>
    ''' Shared by Dispose, the reply handler and the tick handler so none of them sees fields half
    ''' changed by another.
    ''' </summary>
    Private mLockEnrafMeasureWaterThread As New Object
#Region "IMission"


    ''' <summary>
    ''' 是否后台任务  True:是 False:否
    ''' </summary>
    ''' <remarks></remarks>
    Public mBackground As Boolean

#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean = False        ' 检测冗余的调用
    Private _SoldierComplete As DalnoLix.ShareModule.MissionCompleteCaller
    Private _ProgressCaller As DalnoLix.ShareModule.MissionProgressCaller
    ''' <summary>
    ''' Set by measureComplete, halt and Dispose and cleared only by init; both event handlers
    ''' return at once while it is set.
    ''' </summary>
    Private _Halt As Boolean = False
    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Taken so teardown cannot interleave with a reply or tick that is partway through using
        ' the fields cleared below.
        SyncLock mLockEnrafMeasureWaterThread
            If Me.disposedValue = False Then
                _Halt = True
                If disposing Then
                    If _Timer IsNot Nothing Then
                        _Timer.Stop()
                    End If

                    If _Gauge IsNot Nothing Then
                        RemoveHandler _Gauge.eValueReceived, AddressOf _Gauge_valueReceived
                    End If

                    If _gaugeAccessRecord IsNot Nothing Then
                        _gaugeAccessRecord.Dispose()
                    End If

                End If

                If _Timer IsNot Nothing Then
                    _Timer.Dispose()
                End If

                _Timer = Nothing
                _gaugeAccessRecord = Nothing
                _Gauge = Nothing
                _Protocol = Nothing
                _RequestAdapter = Nothing
                _ProgressCaller = Nothing
                _SoldierComplete = Nothing
            End If
            Me.disposedValue = True
        End SyncLock
    End Sub

    ' 添加此代码以正确实现可处置模式。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 请勿更改此代码。将清理代码放入以上 Dispose(disposing As Boolean) 中。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#Region "IMeasureWithProtocol"
    ''' <summary>
    ''' Clears the halt flag for another run and always reports success.
    ''' </summary>
    Public Function init() As SuccessFailResult
        _Halt = False
        Return Lorvinix.ShareModule.SuccessFailResult.mSuccessResult
    End Function


    Public Property mProtocol As ProtocolEnraf
        '主要设定波特率通讯口号设定
        Get
            Return _Protocol
        End Get
        Set(value As ProtocolEnraf)
            _Protocol = value
        End Set
    End Property

    Public Property mGauge As GaugeEnraf
        Get
            Return _Gauge
        End Get
        '主要设定仪表地址
        Set(value As GaugeEnraf)
            _Gauge = value
        End Set
    End Property


    Private Sub _Gauge_valueReceived(sender As Object, e As GaugeValueReceivedEventArgs)
        ' Checked before the lock so replies arriving after completion do not queue on it.
        If _Halt Then
            Return
        End If

        SyncLock mLockEnrafMeasureWaterThread
            ' A reply whose text starts with '&' is taken as the gauge accepting I3, so B is
            ' requested and the start is reported; any other first character ends the mission with
            ' an error message. _Step becomes 2 in both cases.
            If e.mGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType.aim_PC_3 Then
                Dim mStr As String = e.mValue.ToString
                _Step = 2
                If mStr.Chars(0) = "&"c Then
                    _WaitCount = 0
                    _RequestAdapter.requestB(_Gauge)
                    Dim mMessage As String = _Gauge.mContextTank.mTankName & "测水已开始，等待测水完成..."
                    MyHub.mBase.mMessageCenter.addMessage(mMessage, EMMessageStatus.mInfo)
                    _ProgressCaller.Invoke(mMessage, mBackground)
                Else
                    Dim mMessage As String = _Gauge.mContextTank.mTankName & "测水时,ZI3命令出错！"
                    MyHub.mBase.mMessageCenter.addMessage(mMessage, EMMessageStatus.mError)
                    measureComplete(mMessage, Nothing, EMMessageStatus.mTip)
                End If
            ElseIf e.mGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType.water Then
                ' The water reply ends the mission successfully at step 3, which also keeps halt
                ' from sending I1 again.
                _WaitCount = 0
                _Step = 3
                Dim mMessage As String = _Gauge.mContextTank.mTankName & "水尺测量完成."
                MyHub.mBase.mMessageCenter.addMessage(mMessage, EMMessageStatus.mInfo)
                measureComplete(mMessage, Nothing, EMMessageStatus.mInfo)
            End If
        End SyncLock
    End Sub

    ''' <summary>
    ''' Sets _Halt first so any waiting tick or reply returns, stops the timer, sends I1 when an
    ''' adapter and gauge exist, and closes the record with the water level appended. It then raises
    ''' the completion callback asynchronously. When run calls it before the timer, adapter or
    ''' record exist, those steps are skipped.
    ''' </summary>
    Private Sub measureComplete(pMessage As String, pValue As Object, pResultStatus As EMMessageStatus)
        _Halt = True
        If _Timer IsNot Nothing Then
            _Timer.Stop()
        End If
        If _RequestAdapter IsNot Nothing AndAlso _Gauge IsNot Nothing Then
            _RequestAdapter.requestMeasureI1(_Gauge)
        End If

        If _gaugeAccessRecord IsNot Nothing Then
            _gaugeAccessRecord.endRecord(pMessage & _Gauge.mData.fWaterLevel, True, "")
        End If

        _SoldierComplete.BeginInvoke(pMessage, pValue, pResultStatus, Nothing, Nothing)
    End Sub

    Private Sub _Timer_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles _Timer.Elapsed
        ' The outer check avoids the lock when already halted; the inner one repeats it because
        ' measureComplete may have run while this tick waited.
        If _Halt Then
            Return
        End If

        SyncLock mLockEnrafMeasureWaterThread
            If _Halt Then
                Return
            End If
            _Timer.Stop()
            _WaitCount += 1
            Dim mDoAgain As Boolean = True
            Try
                ' A non-empty text from tankIsActive gives the reason the tank cannot be measured,
                ' and stops the mission immediately.
                Dim mCanNot As String = _Gauge.tankIsActive()
                If String.IsNullOrEmpty(mCanNot) = False Then
                    mCanNot &= "，测水无法继续,立即停止"
                    mDoAgain = False

                    measureComplete(mCanNot, "", EMMessageStatus.mError)
                    Return
                End If
                ' With 10-second ticks, the 181st tick without a reply, about 1810 seconds, ends
                ' the mission.
                If _WaitCount > 180 Then
                    mDoAgain = False
                    measureComplete("检测水尺超时", Nothing, EMMessageStatus.mError)


                    Return
                End If
                ' Only step 2 acts, re-sending B on each tick to poll for the water result; steps
                ' 0 and 1 just wait for a reply.
                Select Case _Step
                    Case 0
                    Case 1
                    Case 2
                        _RequestAdapter.requestB(_Gauge)
                End Select
            Catch ex As Exception
                ' Errors are logged and counted; up to five let the timer restart, and the sixth
                ' ends the mission with a tip.
                MyHub.mBase.mDebugLog.writerError("EnrafMeasureWaterThread._Timer_Elapsed", ex)
                _ErrorCount += 1
                If _ErrorCount > 5 Then
                    mDoAgain = False
                    measureComplete("测水任务出错次数超过5次，测水任务终止", Nothing, EMMessageStatus.mTip)

                End If

            Finally
                If mDoAgain Then
                    _Timer.Start()
                End If
            End Try
        End SyncLock
    End Sub

    ''' <summary>
    ''' Returns a failure result, also reported through measureComplete, when the gauge or protocol
    ''' is missing; otherwise it returns success as soon as I3 is sent.
    ''' </summary>
    Public Function run(pProgressCaller As DalnoLix.ShareModule.MissionProgressCaller, pCompleteCaller As DalnoLix.ShareModule.MissionCompleteCaller) As SuccessFailResult
        _SoldierComplete = pCompleteCaller
        _ProgressCaller = pProgressCaller
        If _Gauge Is Nothing OrElse _Protocol Is Nothing Then
            Dim mMessage As String = "未传递要操作的仪表和串口协议对像，无法启动测水操作。"
            Dim mFailResult = Lorvinix.ShareModule.SuccessFailResult.createFailResult(mMessage)

            measureComplete(mFailResult.mInfo, Nothing, EMMessageStatus.mError)


            Return mFailResult.getSelf
        End If

        _RequestAdapter = New EnrafProtocolRequesAdapter(_Gauge)

        _gaugeAccessRecord = New GaugeAccessRecord(_Gauge.mGID, _Gauge.mContextTank.mGID, EnumGaugeAccessType.waterMeasure, Not mBackground)
        _gaugeAccessRecord.beginRecord(String.Format("仪表{0}测水", _Gauge.mAddress))

        ' Step, timer and handler are all set up before I3 is sent, so the reply and the first
        ' tick find them ready.
        _Step = 1
        _Timer = New System.Timers.Timer(10000)
        _Timer.Start()
        AddHandler _Gauge.eValueReceived, AddressOf _Gauge_valueReceived
        _RequestAdapter.requestMeasureI3(_Gauge)
        Dim mTip As String = _Gauge.mContextTank.mTankName & "开始测量水位,串口" & _Protocol.mIOAdapter.portName & "," & "仪表" & _Gauge.mAddress
        Dim mResult = Lorvinix.ShareModule.SuccessFailResult.createSuccessResult(mTip)
        ' Background runs are written to the user log and foreground runs to the system log, both
        ' as type xj.
        If mBackground Then
            MyHub.mBase.mAppLog.addUserLog(EMLogType.xj, ExtendModuleEnum.tankMonitor, mResult.mInfo)
        Else
            MyHub.mBase.mAppLog.addSystemLog(EMLogType.xj, ExtendModuleEnum.tankMonitor, mResult.mInfo)
        End If
        _ProgressCaller.Invoke(mResult.mInfo, mBackground)

        Return mResult.getSelf
    End Function


    ''' <summary>
    ''' Sends I1 only while a measurement is in progress (steps 1 and 2); before run or after the
    ''' water reply it only sets the flag.
    ''' </summary>
    Public Sub halt()
        _Halt = True
        If _Step > 0 AndAlso _Step < 3 AndAlso _RequestAdapter IsNot Nothing AndAlso _Gauge IsNot Nothing Then
            _RequestAdapter.requestMeasureI1(_Gauge)
        End If
    End Sub
#End Region

End Class

''' <summary>
''' 用来判断从集合中取仪表及任务操作类型的，必须用同类型的仪表及操作类型的进行比较，否则结果与实际不符。
''' </summary>
''' <remarks></remarks>
Public Class EnrafParseEntityCompare
    Implements IEqualityComparer(Of KeyValuePair(Of EnrafProtocolParseAttribute, EnrafProtocolParseBase))

    ''' <summary>
    ''' Two entries match when the instrument type, record type and Z command of their keys are
    ''' equal; the Value parser is ignored.
    ''' </summary>
    Public Overloads Function Equals(x As KeyValuePair(Of EnrafProtocolParseAttribute, EnrafProtocolParseBase), y As KeyValuePair(Of EnrafProtocolParseAttribute, EnrafProtocolParseBase)) As Boolean Implements IEqualityComparer(Of KeyValuePair(Of EnrafProtocolParseAttribute, EnrafProtocolParseBase)).Equals
        Dim mAttributeX As EnrafProtocolParseAttribute = x.Key
        Dim mAttributeY As EnrafProtocolParseAttribute = y.Key
        If mAttributeX.mTypeOfInstrument = mAttributeY.mTypeOfInstrument _
            AndAlso mAttributeX.mTypeOfRecord = mAttributeY.mTypeOfRecord _
            AndAlso mAttributeX.mZCommand = mAttributeY.mZCommand Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' XOR of the same three fields' hashes, so entries that are equal under Equals always share a
    ''' hash.
    ''' </summary>
    Public Overloads Function GetHashCode(obj As KeyValuePair(Of EnrafProtocolParseAttribute, EnrafProtocolParseBase)) As Integer Implements IEqualityComparer(Of KeyValuePair(Of EnrafProtocolParseAttribute, EnrafProtocolParseBase)).GetHashCode
        Dim mAttribute As EnrafProtocolParseAttribute = obj.Key
        Return mAttribute.mTypeOfInstrument.GetHashCode Xor mAttribute.mTypeOfRecord.GetHashCode Xor mAttribute.mZCommand.GetHashCode
    End Function
End Class
