' Provides a user control that sends operator-typed commands to a GaugeEnraf gauge and logs each
' exchange in a list view. A send adds a row and disables input, and the gauge's mission event
' then fills in the reply and re-enables input through checkControl. While the control is visible
' and loaded, a timer pauses the gauge's own patrol and requests status values, which are shown in
' x3A. The Load handler runs loadData before setting mLoaded, and until mLoaded is set the timer
' and gauge handlers return early.
Imports DalnoLix.ShareModuleV201
Imports DalnoLix.Entity

''' <summary>手工命令控制</summary>
Public Class UCEnrafManualCommand


    '任务完成的事件
    Public Event eMissionComplete As measuringCompleteHandler
    ''' <summary>帮助信息，发到帮助窗口</summary>
    Public Event eHelpInfo As EventHandler(Of OneTEventArgs(Of String))
    ''' <summary>请求数据，以便Gauge自动停止相应轮回</summary>
    Public Event changed(ByVal obj As Object, ByVal e As EventArgs)


#Region "仪表对象"
    ''' <summary>
    ''' Declared WithEvents so eMissionExecute is wired automatically; eValueReceived is attached by
    ''' hand in the timer and removed in clearGauge.
    ''' </summary>
    Private WithEvents _gauge As GaugeEnraf
    ''' <summary>仪表对象</summary>
    Public Property mgauge() As GaugeEnraf
        Get
            Return _gauge
        End Get
        Set(ByVal value As GaugeEnraf)
            ' Old state is cleared before the new gauge is stored, so the timer and the value
            ' handler never keep pointing at the previous gauge.
            If Me.DesignMode = True Then Return
            '更换gauge对象要先清空原有数据
            clearGauge()
            _gauge = value

            ' Before Load, loadData is left to the Load handler; after Load, a new gauge must
            ' restart the timer itself.
            If mLoaded = True Then
                loadData()
            End If
        End Set
    End Property
    ''' <summary>清空数内的数据</summary>
    Private Sub clearGauge()
        If (_gauge IsNot Nothing) Then
            ' The adapter exists only once the timer has subscribed eValueReceived, so its
            ' presence decides whether the handler must be removed.
            If _RequestAdapter IsNot Nothing Then
                RemoveHandler _gauge.eValueReceived, AddressOf _Gauge_valueReceived
                _RequestAdapter = Nothing
            End If
            ' Hands automatic patrol back to the gauge, undoing what the timer set.
            _gauge.mStopAutoPatrol = False
        End If
    
        If xTimer IsNot Nothing Then
            xTimer.Stop()
        End If
        _currentItem = Nothing
    End Sub

    Private Delegate Sub _gauge_estatusChangedCaller(ByVal sender As Object, ByVal e As GaugeMissionEventArgs)
    Private Sub _gauge_estatusChanged(ByVal sender As Object, ByVal e As GaugeMissionEventArgs) Handles _gauge.eMissionExecute
        If Me.DesignMode = True Then Return
        If mLoaded = False Then Return
        ' Gauge events can arrive on another thread, so the call is re-posted to the UI thread
        ' with the same arguments.
        If Me.InvokeRequired = True Then
            Dim d As New _gauge_estatusChangedCaller(AddressOf _gauge_estatusChanged)
            Me.BeginInvoke(d, New Object() {sender, e})
            Return
        End If
        If e.mGaugeMission = DalnoLix.ShareModule.EnumGaugeMission.Request OrElse e.mGaugeMission = DalnoLix.ShareModule.EnumGaugeMission.ManualCommand Then
            '任务完成后，异步发出通过，让UC完成相应的数据工作
            manualMeasuringComplete(e.mInfo, e.muserData, e.minfoStatus)
        End If

        ' Runs for every mission type, which is how the controls disabled by doManualCommand come
        ' back on.
        checkControl(sender, True)
    End Sub
#End Region

    Private Sub xButtonManualCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xButtonManualCommand.Click
        doManualCommand(False)
    End Sub 
    ''' <summary>执行手工命令</summary>
    Private Sub doManualCommand(ByVal pPower As Boolean)
        ' An empty command is refused before anything is disabled, so the input stays usable.
        If xHandCommandInput1.mInputCommand.Length = 0 Then
            MsgBox("请输入正确的手工命令。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Return
        End If
        ' While the gauge is busy communicating, the message reports what it is doing and nothing
        ' is sent.
        If _gauge.mIsCommDirectly Then
            Dim str As String = _gauge.getMeasureInfo()
            str = "正在执行" & str & ",请停止任务或稍后再进行此操作"
            MsgBox(str, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Return
        End If

        ' Input stays disabled until checkControl runs from the mission event or the catch block
        ' below.
        xHandCommandInput1.Enabled = False
        xButtonManualCommand.Enabled = False
        Try
            ' The row is added before the send, so an exception can still be written into it by
            ' addReceive.
            addSend(xHandCommandInput1.mInputCommand)
            '执行手工命令
            _gauge.startManualMeasuring(xHandCommandInput1.mInputCommand, False, pPower)

        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "UCEnrafManualCommand.doManualCommand")
            MsgBox("执行手工命令出现错误：" & ex.Message, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            addReceive(ex.Message, EMMessageStatus.error)
            checkControl(Me, True)
        End Try

    End Sub
    Private _currentItem As System.Windows.Forms.ListViewItem
    Private Sub addSend(ByVal pMessage As String)
        ' Only one pending row is tracked, and a later send replaces it as the target for the next
        ' reply.
        _currentItem = xListMessage.Items.Add(pMessage)
        _currentItem.SubItems.Add("已发送")
        xListMessage.TopItem = _currentItem
        _currentItem.BackColor = Color.Black
        _currentItem.ForeColor = Color.LightGreen
    End Sub
    Private Sub addReceive(ByVal pMessage As String, ByVal pStatus As EMMessageStatus)
        ' A reply with no pending row is dropped, for example a second reply after the row was
        ' already filled.
        If _currentItem Is Nothing Then Return
        _currentItem.SubItems.Item(1).Text = pMessage
        If pStatus = EMMessageStatus.Normal OrElse pStatus = EMMessageStatus.SendSucceed Then
            _currentItem.BackColor = Color.White
            _currentItem.ForeColor = Color.Black
        Else
            _currentItem.BackColor = Color.White
            _currentItem.ForeColor = Color.Red
        End If
        ' Clearing the pending row ends this exchange, and a background thread refocuses the input
        ' after one second.
        _currentItem = Nothing

        Dim thd As New System.Threading.Thread(AddressOf delayClear)
        thd.Start(1000)
    End Sub
    Private Sub delayClear(ByVal pState As Object)
        Try
            Dim Interval As Integer = CInt(pState)
            ' A zero or negative delay skips the refocus entirely.
            If Interval <= 0 Then Return
            System.Threading.Thread.Sleep(Interval)
            clearCommandInput()
        Catch ex As Exception
            '清空数据没有任何异常需要抛出的，只Pass
        End Try
    End Sub
    Private Sub clearCommandInput()
        If Me.Visible = False OrElse Me.IsDisposed = True Then Return
        ' Refocusing must happen on the UI thread, so calls from the delay thread are posted with
        ' BeginInvoke.
        If Me.InvokeRequired = True And System.Threading.Thread.CurrentThread.IsAlive = True Then
            Dim d As New System.Action(AddressOf clearCommandInput)
            Me.BeginInvoke(d)
            Return
        End If
        xHandCommandInput1.setFocus()
    End Sub

    Private Delegate Sub DG_Gauge_valueReceived(ByVal sender As Object, ByVal e As GaugeValueReceivedEventArgs)
    
    Private Sub manualMeasuringComplete(ByVal pMessage As String, ByVal pValue As Object, ByVal pResultStatus As DalnoLix.Contracts.Base.EMMessageStatus)
        If Me.DesignMode = True Then Return
        If mLoaded = False Then Return
        ' Re-posts itself to the UI thread because list rows and events must be handled there.
        If Me.InvokeRequired = True Then
            Dim d As New measuringCompleteHandler(AddressOf manualMeasuringComplete)
            Me.BeginInvoke(d, New Object() {pMessage, pValue, pResultStatus})
            Return
        End If
        ' Listeners are told first, then the list row is updated.
        RaiseEvent eMissionComplete(pMessage, pValue, pResultStatus)
        If pResultStatus = EMMessageStatus.succeed Then
            Dim v As String = pValue.ToString
            ' On success the first character and the last two are cut off, so a 10-character value
            ' becomes its characters 1 through 7.
            addReceive(v.Substring(1, v.Length - 3), pResultStatus)
        Else
            addReceive(pMessage, pResultStatus) 
        End If
    End Sub
    ''' <summary>更新控件的状态</summary> 
    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)
        ' Called off the UI thread, the method does nothing, so the control states only change
        ' from UI-thread callers.
        If Me.InvokeRequired = True Then Return
        ' Input is allowed only while the gauge is not communicating directly.
        If (mgauge.mIsCommDirectly = True) Then
            xButtonManualCommand.Enabled = False
            xHandCommandInput1.Enabled = False
        Else
            xButtonManualCommand.Enabled = True
            xHandCommandInput1.Enabled = True
        End If

    End Sub 

    ''' <summary>检查相应数据是否有更动，是否可以更改</summary>
    Public Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean
        Try 
            Return True
        Catch ex As Exception
            If pThrowException = True Then Throw ex
            Return False
        End Try
    End Function


    Public Sub loadData()
        If _gauge IsNot Nothing AndAlso _gauge.mContextProtocol IsNot Nothing Then

            ' The timer follows the protocol's cycle interval; without a gauge or protocol it is
            ' not started.
            xTimer.Interval = _gauge.mContextProtocol.cycleInterval
            xTimer.Start()
            RaiseEvent eHelpInfo(Me, New OneTEventArgs(Of String)("手工命令通讯优先级较高，其他界面刷新变慢是正常现像"))
        End If
        checkControl(Me, False)
    End Sub

    Public Property mLoaded() As Boolean

    ''' <summary>保存数据</summary>
    ''' <param name="pSaveToStorage">是否更新Listv中的值，便于之后的直接保存</param>
    Public Sub saveData(ByVal pSaveToStorage As Boolean)
        '保存数据时不需要什么过程
        checkControl(Me, False)
    End Sub


    Private Sub xTextCommand_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xHandCommandInput1.ekeyUp
        If e.KeyCode <> Keys.Enter Then Return
        Me.doManualCommand(False)
        xHandCommandInput1.resetInput()
    End Sub

    ''' <summary>
    ''' Removes the gauge subscriptions and clears the three event backing fields, so subscribers
    ''' and the gauge are no longer held by this control.
    ''' </summary>
    Private Sub UCEnrafManualCommand_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        clearGauge()

        changedEvent = Nothing
        eMissionCompleteEvent = Nothing
        eHelpInfoEvent = Nothing

        _gauge = Nothing

        mLoaded = False
    End Sub

    Private Sub UCEnrafManualCommand_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If DesignMode = True Then Return

        ' loadData runs before mLoaded is set, so the setter's own reload does not run during
        ' Load.
        loadData()
        mLoaded = True
    End Sub
 

    Private Sub xButton3A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        manualMeasuringComplete("", ChrW(2) & "021BB--000521" & ChrW(3) & "6", EMMessageStatus.Normal)
    End Sub

    Private _RequestAdapter As EnrafProtocolRequesAdapter
    Private Sub xTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTimer.Tick
        If Me.DesignMode Then Return
        If mLoaded = False Then Return
        If Me.Visible = True Then
            If _gauge IsNot Nothing AndAlso _gauge.mContextProtocol IsNot Nothing Then

                '自动下载间隔
                mgauge.mStopAutoPatrol = True
                ' With xStop3A checked, patrol stays paused but no status requests are sent.
                If xStop3A.Checked = True Then Return
                ' The adapter and the eValueReceived subscription are made once, on the first tick
                ' that needs them.
                If _RequestAdapter Is Nothing Then
                    _RequestAdapter = New EnrafProtocolRequesAdapter(_gauge)
                    AddHandler _gauge.eValueReceived, AddressOf _Gauge_valueReceived
                End If

                ' A request is queued only when at most one command is waiting, so ticks do not
                ' pile requests into the gauge's queue.
                If _gauge.mWaitCommandQueue.Count <= 1 Then
                    _RequestAdapter.requestZ3A(_gauge)
                End If 

            End If
        Else
            ' When the control is hidden, the gauge resumes its automatic patrol.
            mgauge.mStopAutoPatrol = False
        End If

    End Sub

    Private Sub _Gauge_valueReceived(ByVal sender As Object, ByVal e As GaugeValueReceivedEventArgs) 
        If Me.DesignMode = True Then Return
        If mLoaded = False Then Return
        ' Checks x3A's thread because x3A is the only control this handler updates.
        If Me.x3A.InvokeRequired = True Then
            Dim d As New DG_Gauge_valueReceived(AddressOf _Gauge_valueReceived)
            x3A.BeginInvoke(d, New Object() {sender, e})
            Return
        End If

        ' Only measuring-status values are shown, and all other value types are ignored.
        If e.mGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType.MeasureStatue Then
            x3A.Text = e.mValue.ToString
        End If
    End Sub

    Private Sub xPowerDoCommand_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles xPowerDoCommand.Click
        ' Same path as the normal button, with the power flag passed to startManualMeasuring.
        doManualCommand(True)
    End Sub
End Class
