' A debugging panel that sends free-form manual commands to one gauge and keeps a list of each
' command and its reply. setGauge attaches the gauge and subscribes to its mission events.
' doManualCommand stops the polling timer, adds a pending row to the list and starts the
' measurement. When the gauge reports manualCommandMeasureEnd, the pending row gets the reply and
' the timer restarts. While the panel is visible and idle, the timer pauses auto patrol and polls
' the 3A status into the x3A label; clearGauge undoes the subscriptions and resumes patrol.
Imports System.Windows.Forms

''' <summary>
''' _currentItem is the list row still waiting for a reply; it is Nothing when no command is
''' pending, so a late reply changes nothing.
''' </summary>
Public Class UCEnrafManualCommand
    Implements IFormPart

    Public Property mGauge() As GaugeEnraf
    Dim _currentItem As ListViewItem
    ''' <summary>
    ''' pGauge must be a GaugeEnraf at run time, because it is assigned to a GaugeEnraf property.
    ''' clearGauge runs first so that a previous gauge's handlers are removed and never subscribed
    ''' twice.
    ''' </summary>
    Public Sub setGauge(ByVal pGauge As GaugeBase)
        clearGauge()
        mGauge = pGauge


        AddHandler mGauge.eMissionExecute, AddressOf Gauge_eMissionExecute
        ' Before the control's Load event, loadData is skipped, so the timer does not start here.
        If Me.mLoaded Then
            loadData()
        End If
        checkControl(Me, True)
    End Sub
    ''' <summary>
    ''' The value handler is removed only when an adapter exists, because xTimer_Tick adds both
    ''' together. Resetting mStopAutoPatrol hands the gauge back to automatic patrol.
    ''' </summary>
    Private Sub clearGauge()
        If Not mGauge Is Nothing Then
            If Not _RequestAdapter Is Nothing Then
                RemoveHandler mGauge.eValueReceived, AddressOf mGauge_valueReceived
                _RequestAdapter = Nothing
            End If
            mGauge.mStopAutoPatrol = False ''恢复实时工况
            RemoveHandler mGauge.eMissionExecute, AddressOf Gauge_eMissionExecute
        End If
        If Not xTimer Is Nothing Then
            xTimer.Stop()
        End If
        _currentItem = Nothing
    End Sub
    Private ReadOnly Property mParentForm() As FrmMain
        Get
            Return CType(Me.ParentForm, FrmMain)
        End Get
    End Property
    Private Delegate Sub _gauge_eMissionExecuteCaller(ByVal sender As Object, ByVal e As GaugeMissionEventArgs)
    ''' <summary>
    ''' BeginInvoke queues the call on the UI thread and returns at once; checkControl ignores calls
    ''' made off that thread.
    ''' </summary>
    Private Sub Gauge_eMissionExecute(ByVal sender As Object, ByVal e As GaugeMissionEventArgs)
        If Me.InvokeRequired Then
            Me.BeginInvoke(New _gauge_eMissionExecuteCaller(AddressOf Gauge_eMissionExecute), sender, e)
            Exit Sub
        End If
        If e.mGaugeMission = EnumGaugeMission.manualCommandMeasureEnd Then
            manualMeasuringComplete(e.mInfo, e.muserData, e.minfoStatus)
        End If

        ' Re-enables the input after a mission ends, so the next command can be sent.
        checkControl(sender, True)
    End Sub

    Private Sub xButtonManualCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xButtonManualCommand.Click
        doManualCommand()
    End Sub
    ''' <summary>
    ''' Whitespace-only input counts as empty, because mInputCommand trims. mIsCommDirectly means
    ''' the gauge is already busy with another task, so the command is refused and only the current
    ''' task's description is shown.
    ''' </summary>
    Private Sub doManualCommand()
        If xHandCommandInput1.mInputCommand.Length = 0 Then
            MsgBox("请输入正确的手工命令。", , "")
            Exit Sub
        End If
        If mGauge.mIsCommDirectly Then
            Dim pInfo As String = mGauge.getMeasureInfo()
            pInfo = "正在执行" & pInfo & ",请停止任务或稍后再进行此操作"
            MsgBox(pInfo, , "")
            Exit Sub
        End If
        xHandCommandInput1.Enabled = False
        xButtonManualCommand.Enabled = False
        Try
            ' The timer is stopped so that 3A polling does not interleave with the manual command;
            ' it restarts in manualMeasuringComplete or in the Catch block.
            xTimer.Stop()
            addSend(xHandCommandInput1.mInputCommand)
            mGauge.startManualMeasuring(xHandCommandInput1.mInputCommand, False)
        Catch ex As Exception
            MsgBox("执行手工命令出现错误：" & ex.Message, , "")
            ' On failure the pending row shows the exception text in red and is closed, so it does
            ' not catch a later reply.
            If Not _currentItem Is Nothing Then
                _currentItem.SubItems(1).Text = ex.Message
                _currentItem.BackColor = Color.White
                _currentItem.ForeColor = Color.Red
                _currentItem = Nothing
            End If
            xTimer.Start()
            checkControl(Me, True)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' The row shows green on black while pending; the second column starts as "sent" and
    ''' addReceive overwrites it.
    ''' </summary>
    Private Sub addSend(ByVal pMessage As String)
        _currentItem = xListMessage.Items.Add(pMessage)
        _currentItem.SubItems.Add("已发送")
        xListMessage.TopItem = _currentItem
        _currentItem.BackColor = Color.Black
        _currentItem.ForeColor = Color.LightGreen
    End Sub
    Private Sub addReceive(ByVal pMessage As String, ByVal pStatus As EnumMessageStatus)
        ' With no pending row, such as after a failed send, the reply is dropped.
        If _currentItem Is Nothing Then Exit Sub
        _currentItem.SubItems(1).Text = pMessage
        ' Success and common statuses are shown in black; every other status is shown in red.
        If pStatus = EnumMessageStatus.success OrElse pStatus = EnumMessageStatus.common Then
            _currentItem.BackColor = Color.White
            _currentItem.ForeColor = Color.Black
        Else
            _currentItem.BackColor = Color.White
            _currentItem.ForeColor = Color.Red
        End If
        _currentItem = Nothing
    End Sub
    Private Delegate Sub manualMeasuringCompleteCaller(ByVal pMessage As String, ByVal pValue As Object, ByVal pResultStatus As EnumMessageStatus)
    Private Sub manualMeasuringComplete(ByVal pMessage As String, ByVal pValue As Object, ByVal pResultStatus As EnumMessageStatus)
        If Me.InvokeRequired Then
            Me.BeginInvoke(New manualMeasuringCompleteCaller(AddressOf manualMeasuringComplete), pMessage, pValue, pResultStatus)
            Exit Sub
        End If
        Dim pStaformmain As FrmMain = mParentForm
        ' On success the value's first character and last two characters are dropped. For example,
        ' a 7-character value gives Substring(1, 4), characters 1 to 4. A success value shorter
        ' than 3 characters would throw.
        If pResultStatus = EnumMessageStatus.success Then
            Dim pString As String = pValue.ToString()
            addReceive(pString.Substring(1, pString.Length - 3), pResultStatus)
        Else
            addReceive(pMessage, pResultStatus)
        End If

        xTimer.Start()
    End Sub
    Event eChanged(ByVal sender As Object, ByVal e As System.EventArgs) Implements IFormPart.eChanged
    ''' <summary>
    ''' The button is disabled first, so it stays disabled when there is no gauge or when pIsChange
    ''' is False. saveData passes False, and the timer then skips polling until the next change. It
    ''' is enabled only when the gauge is not busy and the input is not empty.
    ''' </summary>
    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean) Implements IFormPart.checkControl
        If Me.InvokeRequired Then
            Exit Sub
        End If

        Me.xButtonManualCommand.Enabled = False
        If Not mGauge Is Nothing Then

            If Not pIsChange Then Exit Sub

            If mGauge.mIsCommDirectly Then
                xButtonManualCommand.Enabled = False

                xHandCommandInput1.Enabled = False
            Else
                xHandCommandInput1.Enabled = True
                If String.IsNullOrEmpty(xHandCommandInput1.mInputCommand) Then
                    xButtonManualCommand.Enabled = False
                Else
                    xButtonManualCommand.Enabled = True
                End If
            End If
        End If
    End Sub
    Public Function checkReady(ByVal pThrowException As Boolean) As Boolean Implements IFormPart.checkReady
        Try


            Return True
        Catch ex As Exception
            If pThrowException Then
                Throw ex
            Else
                Return False
            End If
        End Try
    End Function
    Public Sub loadData() Implements IFormPart.loadData


        If mGauge Is Nothing Then Exit Sub
        If mGauge.mContextProtocol Is Nothing Then Exit Sub


        ' The protocol's cycleInterval is used as the Windows Forms timer interval, in
        ' milliseconds.
        xTimer.Interval = mGauge.mContextProtocol.cycleInterval
        xTimer.Start()

    End Sub
    Private _Loaded As Boolean
    Public Property mLoaded() As Boolean Implements IFormPart.mLoaded
        Get
            Return _Loaded
        End Get
        Set(ByVal value As Boolean)
            _Loaded = value
        End Set
    End Property
    Public Sub saveData(ByVal pSaveToStorage As Boolean) Implements IFormPart.saveData
        Me.checkControl(Me, False)
    End Sub

    Private Sub xHandCommandInput1_eChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xHandCommandInput1.eChanged
        checkControl(sender, True)
    End Sub

    ''' <summary>
    ''' Enter sends the command straight away, even when the button is disabled; doManualCommand
    ''' repeats the empty-input and busy checks.
    ''' </summary>
    Private Sub xTextCommand_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xHandCommandInput1.ekeyUp
        If e.KeyCode = Keys.Enter Then
            doManualCommand()
        Else
            checkControl(sender, True)
        End If
    End Sub

#Region "其他"
    Private Sub UCEnrafManualCommand_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        clearGauge()
    End Sub

    Private Sub UCEnrafManualCommand_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.DesignMode Then Exit Sub
        mLoaded = True
    End Sub


    Private Sub xButton3A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        manualMeasuringComplete("", "" & Chr(2) & "021BB--000521" & Chr(3) & "6", EnumMessageStatus.success)
    End Sub

    ''' <summary>
    ''' The first tick while visible creates the request adapter and subscribes to value events
    ''' once. A 3A request is sent only when the button is enabled, which means the input is not
    ''' empty and the gauge is not busy. While hidden, auto patrol is resumed.
    ''' </summary>
    Private Sub xTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTimer.Tick
        If Me.Visible Then
            If mGauge Is Nothing Then Exit Sub
            If mGauge.mContextProtocol Is Nothing Then Exit Sub
            '停止自动巡视
            mGauge.mStopAutoPatrol = True

            If _RequestAdapter Is Nothing Then
                _RequestAdapter = New EnrafProtocolRequesAdapter(mGauge, mGauge.mContextProtocol)
                AddHandler mGauge.eValueReceived, AddressOf mGauge_valueReceived
            End If
            If Me.xButtonManualCommand.Enabled AndAlso mGauge.mIsCommDirectly = False Then
                _RequestAdapter.requestZ3A(mGauge, False)
            End If
        Else
            mGauge.mStopAutoPatrol = False
        End If
    End Sub
    Private Delegate Sub DG_Gauge_valueReceived(ByVal sender As Object, ByVal e As GaugeValueReceivedEventArgs)
    Private Sub mGauge_valueReceived(ByVal sender As Object, ByVal e As GaugeValueReceivedEventArgs)
        ' Marshals through the x3A label; only values of type _3A update it.
        If Me.x3A.InvokeRequired Then
            Me.x3A.BeginInvoke(New DG_Gauge_valueReceived(AddressOf mGauge_valueReceived), sender, e)
            Exit Sub
        End If
        If e.mGaugeValueType = EnumGaugeValueType._3A Then
            Me.x3A.Text = e.mValue.ToString()
        End If
    End Sub
    Dim _RequestAdapter As EnrafProtocolRequesAdapter
#End Region

End Class
