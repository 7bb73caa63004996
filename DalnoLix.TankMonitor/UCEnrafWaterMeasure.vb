' A user control that shows water-level and float-displacement readings from a GaugeEnraf and lets
' the user start a water measurement. The gauge is assigned through mgauge, and once Load has run,
' assigning one refreshes the display. Gauge events may arrive on other threads, so each handler
' re-posts itself to the UI thread with BeginInvoke through its matching private delegate. A
' finished water measurement is passed to the host through eMissionComplete. On success, the new
' water level and time are shown. Disposal drops subscribers and the gauge and clears mLoaded, so
' later gauge events are ignored.
Imports DalnoLix.ShareModuleV201
Imports DalnoLix.Entity
Imports DalnoLix.Base

Public Class UCEnrafWaterMeasure


    Private _run As Boolean = False

    Public Event changed As EventHandler' 设置了监测数据
    Public Event eMissionComplete As measuringCompleteHandler  '水检测完成
    ''' <summary>
    ''' WithEvents ties the Handles clauses below to whichever gauge is currently assigned, so
    ''' replacing the gauge moves the handlers to the new object.
    ''' </summary>
    Private WithEvents _gauge As GaugeEnraf


    ''' <summary>
    ''' Gates the gauge handlers and the mgauge setter, so events that arrive before Load finishes
    ''' are dropped.
    ''' </summary>
    Private _Loaded As Boolean
    Public Property _
        mLoaded() As Boolean
        Get
            Return _Loaded
        End Get

        Set(ByVal value As Boolean)
            _Loaded = value
        End Set
    End Property


    Public Property mgauge() As GaugeEnraf

        Get

            Return _gauge
        End Get
        Set(ByVal value As GaugeEnraf)
            _gauge = value
            ' Before Load this skips the refresh, because Load calls loadData itself.
            If mLoaded Then loadData()
        End Set
    End Property

    Private Sub _gauge_estatusChanged(ByVal sender As Object, ByVal e As GaugeMissionEventArgs) Handles _gauge.eMissionExecute
        If Me.DesignMode = True Then Exit Sub
        If mLoaded <> True Then Exit Sub
        If Me.InvokeRequired Then
            ' Queues the same handler with the same arguments on the UI thread and returns at
            ' once, so the gauge's thread is not blocked.
            Me.BeginInvoke(New _gauge_estatusChangedCaller(AddressOf _gauge_estatusChanged), sender, e)
        Else
            ' Only water-level missions update the display; the level and pressure cases do
            ' nothing, yet checkControl still runs for every mission.
            Select Case e.mGaugeMission
                Case DalnoLix.ShareModule.EnumGaugeMission.测量水位
                    waterMeasuringComplete(e.mInfo, e.muserData, e.minfoStatus)
                Case DalnoLix.ShareModule.EnumGaugeMission.测量液位
                Case DalnoLix.ShareModule.EnumGaugeMission.测量压力
            End Select
            checkControl(sender, True)
        End If

    End Sub

    Private Sub _gauge_valueReceived(ByVal sender As Object, ByVal e As GaugeValueReceivedEventArgs) Handles _gauge.eValueReceived
        If Me.DesignMode = True Then Exit Sub
        If mLoaded <> True Then Exit Sub
        If xDobberLevel.InvokeRequired Then
            xDobberLevel.BeginInvoke(New _gauge_valueReceivedCaller(AddressOf _gauge_valueReceived), sender, e)
        Else
            ' Other value types are ignored. F0 rounds to a whole number, so 1234.6 shows as 1235.
            Select Case e.mGaugeValueType
                Case DalnoLix.ShareModule.EnumGaugeValueType.测量浮子位移数据
                    If _gauge.mData.fDobberLevel.HasValue Then
                        xDobberLevel.Text = _gauge.mData.fDobberLevel.Value.ToString("F0")
                    End If
            End Select
        End If
    End Sub

    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)
        ' Touches the button, so it does nothing when called off the UI thread.
        If Me.InvokeRequired Then Return
        ' This also re-enables the button after a click disabled it, as soon as a mission event
        ' arrives and mIsCommDirectly is false.
        If mgauge.mIsCommDirectly Then
            xBtnStartWaterMeasure.Enabled = False
        Else
            xBtnStartWaterMeasure.Enabled = True
        End If
    End Sub

    Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean

        Try

            Return True
        Catch ex As Exception
            If pThrowException Then Throw ex
            Return False
        End Try
    End Function


    Sub loadData()
        If _gauge.mData.fWaterLevel.HasValue Then xTextOldWaterValue.Text = _gauge.mData.fWaterLevel.Value.ToString("F0")
        If _gauge.mData.fDobberLevel.HasValue Then
            xDobberLevel.Text = _gauge.mData.fDobberLevel.Value.ToString("F0")
        End If
        checkControl(Me, False)
    End Sub


    Private Sub xBtnStartWaterMeasure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xBtnStartWaterMeasure.Click

        If _gauge Is Nothing Then Exit Sub
        If Not _gauge.mContextTank Is Nothing Then
            ' Any run state other than still blocks the start; a gauge without a context tank
            ' skips this check.
            If _gauge.mContextTank.getRunStatusTruly() <> DalnoLix.ShareModule.EnumTankWorkState.still Then
                MsgBox("当前罐正在作业活动，不能执行测水命令", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
                Exit Sub
            End If
        End If

        If MsgBox("是否开始测水", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Stops a second start until checkControl runs again on the next mission event.
        xBtnStartWaterMeasure.Enabled = False


        _gauge.startWaterMeasuring(False)

    End Sub

    Private Sub waterMeasuringComplete(ByVal pMessage As String, ByVal pValue As Object, ByVal pResultStatus As EMMessageStatus)
        If Me.DesignMode = True Then Exit Sub
        If mLoaded <> True Then Exit Sub
        If Me.InvokeRequired Then
            Me.BeginInvoke(New waterMeasuringCompleteCaller(AddressOf waterMeasuringComplete), pMessage, pValue, pResultStatus)
        Else
            ' Raised for every result status before the success check, so the host also sees
            ' failures.
            RaiseEvent eMissionComplete(pMessage, pValue, pResultStatus)

            ' Only a success status updates the current value and time; the old water value box
            ' keeps its loaded value.
            If pResultStatus = EMMessageStatus.检测数据成功 Then

                xTextBoxCurrentWaterValue.Text = _gauge.mData.fWaterLevel.Value
                xTextWaterTime.Text = DateTime.Now.ToLongTimeString
                If _gauge.mData.fDobberLevel.HasValue Then
                    xDobberLevel.Text = _gauge.mData.fDobberLevel.Value.ToString("F0")
                End If
            End If
        End If


    End Sub


    Sub saveData(ByVal pSaveToStorage As Boolean)

        checkControl(Me, False)

    End Sub

    Private Sub UCWaterMeasure_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.DesignMode = True Then Exit Sub
        loadData()
        ' Set after loadData, so the mgauge setter refreshes only from now on.
        mLoaded = True

    End Sub


    Private Sub UCEnrafWaterMeasure_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' These are VB's implicit backing fields for the two events; setting them to Nothing drops
        ' all subscribers.
        changedEvent = Nothing
        eMissionCompleteEvent = Nothing
        _gauge = Nothing
        mLoaded = False
    End Sub

    Private Delegate Sub _gauge_valueReceivedCaller(ByVal sender As Object, ByVal e As GaugeValueReceivedEventArgs)
    Private Delegate Sub _gauge_estatusChangedCaller(ByVal sender As Object, ByVal e As GaugeMissionEventArgs)
    Private Delegate Sub waterMeasuringCompleteCaller(ByVal pMessage As String, ByVal pValue As Object, ByVal pResultStatus As EMMessageStatus)
End Class
