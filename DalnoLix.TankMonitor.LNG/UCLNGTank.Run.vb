' Runs the LNG tank control at runtime: it subscribes to the alert source, the tank and up to five
' duty-specific gauges, and turns their events into updates of bars, float markers, state labels
' and a four-row virtual grid. run() is the entry point: it binds events, sets the grid to four
' rows, loads configuration and calls the change handlers once directly so the screen shows
' current values before any event fires. The value and status handlers here re-post themselves
' with BeginInvoke when raised off the UI thread, and the alarm, third-gauge, flow and product
' handlers return early while mHalt is set or the control is disposed. breakEvent undoes the
' subscriptions and sets _gaugeEventsRemoved, which makes the next bindEvent re-subscribe even to
' the same gauge objects. Which gauge fills grid row 2 and the LTD controls depends on
' MyHub.mBase.mHaveLTD: the LTD gauge when it is set, the third gauge otherwise.
Imports DevComponents.Instrumentation

Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV104
Imports System.Drawing

Imports Lorvinix.DBProxy

Partial Public Class UCLNGTank
    Inherits System.Windows.Forms.UserControl
    Implements ITankContainer, IUCRun
#Region "成员"
    ''' <summary>
    ''' Set True by breakEvent and back to False at the end of bindEvent. While True, bindEvent
    ''' re-attaches a gauge's handlers even when the field already holds that same gauge object.
    ''' While False, a repeated bindEvent with unchanged gauges adds no second copy of the gauge
    ''' handlers, which would otherwise make each gauge event run its handler twice.
    ''' </summary>
    Private _gaugeEventsRemoved As Boolean = False

#End Region

#Region "事件处理"
    ''' <summary>
    ''' Refreshes the alarm-gauge displays after a receive or a level-status change. The guards come
    ''' before the thread check, so a halted, disposed or designer instance posts nothing. Off the
    ''' UI thread it re-queues itself with BeginInvoke and returns at once, and the update runs
    ''' later on the UI thread with the same sender and args.
    ''' </summary>
    Private Sub alarmGaugeChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.mHalt Then Exit Sub
        If Me.IsDisposed Then Exit Sub
        If Me.DesignMode Then Exit Sub
        If Me.InvokeRequired Then
            Dim d As New EventHandler(AddressOf alarmGaugeChanged)
            Me.BeginInvoke(d, New Object() {sender, e})
        Else
            With Me._AlarmGauge
                ' When fLevel is null the bar and the label keep their previous values rather than
                ' being zeroed.
                If .mData.fLevel.HasValue Then

                    Me.mAlarmLevelBar.Value = .mData.fLevel.Value
                    xAlarmLevel.mValue = .mData.fLevel
                End If
            End With

            ' Row 3 of the virtual grid maps to _AlarmGauge (see getGaugeDataByRowIndex), so
            ' invalidating it makes CellValueNeeded re-read that gauge's texts.
            Me.xGaugeListView.InvalidateRow(3)
        End If
    End Sub

    ''' <summary>
    ''' Third-gauge counterpart of alarmGaugeChanged, driving the shared LTD controls. It also
    ''' requires a created window handle, because BeginInvoke cannot post without one. When run()
    ''' calls it before the handle exists, this first paint is skipped.
    ''' </summary>
    Private Sub thirdGaugeChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.mHalt Then Exit Sub
        If Me.IsDisposed Then Exit Sub
        If Me.DesignMode Then Exit Sub
        If Me._ThirdGauge Is Nothing Then Exit Sub
        If Not Me.IsHandleCreated Then Exit Sub
        If Me.InvokeRequired Then
            Dim d As New EventHandler(AddressOf thirdGaugeChanged)
            Me.BeginInvoke(d, New Object() {sender, e})
        Else
            With Me._ThirdGauge
                ' A null level draws the bar at 0.
                Me.mLTDLevelBar.Value = .mData.fLevel.GetValueOrDefault(0)

                ' The same label shows temperature when the tank is configured with an LTD, and
                ' level otherwise.
                If MyHub.mBase.mHaveLTD Then
                    xLTDTemperatureOrSeroLevel.mValue = .mData.fTemperature
                Else
                    xLTDTemperatureOrSeroLevel.mValue = .mData.fLevel
                End If
                xLTDCurrentDensity.mValue = .mData.fMeasureDensity


                Dim b As Boolean = .mData.mFloatMoving
                ' No float, or no float level, hides all float controls. Otherwise their
                ' visibility follows mFloatMoving, so a float that is not moving is hidden as
                ' well.
                If Not .mHaveFloat OrElse Not .mData.fDobberLevel.HasValue Then
                    Me.hideLTDFloat()
                Else
                    Me.mLTDFloat.Visible = b
                    Me.mLTDFloatLine.Visible = b
                    Me.mLTDFloatDirection.Visible = b
                    xLTDFloat.Visible = b

                    If b Then
                        xLTDFloat.mValue = .mData.fDobberLevel

                        Me.mLTDFloat.Value = .mData.fDobberLevel.Value
                        Me.mLTDFloatLine.Value = .mData.fDobberLevel.Value

                        Me.mLTDFloatDirection.Value = .mData.fDobberLevel.Value

                        ' The arrow's direction comes from mFloatMoveUp and its size from
                        ' mFloatMoveSpeed 1 to 3. For example, moving up at speed 2 shows the
                        ' Right2 arrow. Any other speed value leaves the previous image in place.
                        If .mData.mFloatMoveUp Then
                            '最后 2项具务的向下或是向上
                            Select Case .mData.mFloatMoveSpeed
                                Case 1
                                    Me.mLTDFloatDirection.Image = My.Resources.r_FloatArrow_Right1_24
                                Case 2
                                    Me.mLTDFloatDirection.Image = My.Resources.r_FloatArrow_Right2_24
                                Case 3
                                    Me.mLTDFloatDirection.Image = My.Resources.r_FloatArrow_Right3_24
                            End Select
                        Else
                            Select Case .mData.mFloatMoveSpeed
                                Case 1
                                    Me.mLTDFloatDirection.Image = My.Resources.r_FloatArrow_Left1_24
                                Case 2
                                    Me.mLTDFloatDirection.Image = My.Resources.r_FloatArrow_Left2_24
                                Case 3
                                    Me.mLTDFloatDirection.Image = My.Resources.r_FloatArrow_Left3_24
                            End Select
                        End If
                    End If
                End If
            End With

            ' Row 2 is invalidated even in LTD mode, where that row shows _LTDGauge rather than
            ' this gauge.
            Me.xGaugeListView.InvalidateRow(2)
        End If
    End Sub

    ''' <summary>
    ''' Supplies grid cells in virtual mode: the grid asks for each visible cell and the row index
    ''' is mapped to a gauge. An unmapped row, or a gauge field that is still Nothing, leaves
    ''' e.Value unset, so the cell stays empty.
    ''' </summary>
    Private Sub xGaugeListView_CellValueNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) _
                Handles xGaugeListView.CellValueNeeded
        Dim xGauge As GaugeBase = Nothing
        xGauge = getGaugeDataByRowIndex(e.RowIndex)

        If xGauge Is Nothing Then Exit Sub
        Select Case e.ColumnIndex
            Case 0 'NO:
                ' The row number shown is 1-based, so the alarm gauge in row 3 displays 4.
                e.Value = e.RowIndex + 1
            Case 1 'NAME
                e.Value = xGauge.mConfig.fGaugeName

            Case 2 'state:
                e.Value = xGauge.mData.mStateText
            Case 3 'Level:
                e.Value = xGauge.getLevelText
            Case 4 'Temperature/ UTI Level
                ' In LTD mode the alarm gauge gets the global null-value text in the temperature
                ' column. For example, row 3 then shows that text while rows 0 to 2 show
                ' temperatures.
                If MyHub.mBase.mHaveLTD Then
                    If xGauge.mConfig.fGaugeDuty = DalnoLix.Entity.EMGaugeDuty.ALARM Then
                        e.Value = MyHub.mBase.mGlobalProperty.mNullValueInfo
                    Else
                        e.Value = xGauge.getTemperatureText()
                    End If
                Else
                    e.Value = xGauge.getTemperatureText()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Maps the four grid rows to gauge fields; only row 2 switches with mHaveLTD. Indexes outside
    ''' 0 to 3 return Nothing.
    ''' </summary>
    Private Function getGaugeDataByRowIndex(ByVal pIndex As Integer) As GaugeBase
        Select Case pIndex
            Case 0
                Return Me._MainGauge
            Case 1
                Return Me._SecondGauge
            Case 2
                If MyHub.mBase.mHaveLTD Then
                    Return Me._LTDGauge
                Else
                    Return Me._ThirdGauge
                End If

            Case 3
                Return Me._AlarmGauge
            Case Else
                Return Nothing
        End Select
    End Function
#End Region

#Region "IUCRun"
    ''' <summary>
    ''' Subscribes this control to the alert source, the tank and the tank's gauges, storing each
    ''' gauge in the field for its duty. Alert and tank handlers are added on every call with no
    ''' duplicate check. getGaugeList is read from _Tank outside the null test, and run() calls this
    ''' only after checking _Tank.
    ''' </summary>
    Public Sub bindEvent() Implements IUCRun.bindEvent
        Me._myEvent = MyHub.mModuleMain.mEvent

        If Not MyHub.mModuleMain.mAlert Is Nothing Then
            AddHandler MyHub.mModuleMain.mAlert.eConfigChanged, AddressOf alertBaseConfigChanged
            AddHandler MyHub.mModuleMain.mAlert.eNewAlert, AddressOf showAlertStatus
            AddHandler MyHub.mModuleMain.mAlert.eRemoveAlert, AddressOf showAlertStatus
        End If

        If Not Me._Tank Is Nothing Then
            AddHandler Me._Tank.eReceiveData, AddressOf _Tank_eDataChange 'Tank 用到的数据只有流动状态
            AddHandler Me._Tank.eConfigChanged, AddressOf _Tank_eConfigChanged
            AddHandler Me._Tank.eFlowChanged, AddressOf _Tank_FlowChanged
            AddHandler Me._Tank.eRunStateChanged, AddressOf _Tank_RunStateChanged
            ' Both run-state events share one handler, which only re-evaluates the flow display.
            AddHandler Me._Tank.eRunStateConfigChanged, AddressOf _Tank_RunStateChanged
            AddHandler Me._Tank.eProductChanged, AddressOf _Tank_ProductChanged
        End If

        Dim xList As List(Of GaugeBase) = Me._Tank.getGaugeList
        For Each xItem In xList
            ' Gauges whose duty matches none of the five cases are neither stored nor subscribed
            ' here. If two gauges report the same duty, the later one in the list ends up in the
            ' field.
            Select Case xItem.mConfig.fGaugeDuty
                Case DalnoLix.Entity.EMGaugeDuty.MAIN
                    ' Re-subscribes when the slot is empty, holds a different gauge, or breakEvent
                    ' has run since the last bind. A different gauge replaces the field without
                    ' the old gauge's handlers being removed here.
                    If Me._MainGauge Is Nothing OrElse Not Me._MainGauge.Equals(xItem) OrElse Me._gaugeEventsRemoved Then
                        Me._MainGauge = xItem

                        AddHandler Me._MainGauge.eReceiveEnd, AddressOf mainGaugeChanged
                        AddHandler Me._MainGauge.eMissionExecute, AddressOf gauge_eMissionExecute
                        AddHandler Me._MainGauge.eStatusChanged, AddressOf mainGauge_eStatusChanged
                        AddHandler Me._MainGauge.mData.fLevelStatusX.eValueChanged, AddressOf mainGaugeChanged
                    End If
                Case DalnoLix.Entity.EMGaugeDuty.SECOND
                    If Me._SecondGauge Is Nothing OrElse Not Me._SecondGauge.Equals(xItem) OrElse Me._gaugeEventsRemoved Then
                        Me._SecondGauge = xItem

                        AddHandler Me._SecondGauge.eReceiveEnd, AddressOf secondGaugeChanged
                        AddHandler Me._SecondGauge.eMissionExecute, AddressOf gauge_eMissionExecute
                        AddHandler Me._SecondGauge.eStatusChanged, AddressOf _SecondGauge_eStatusChanged
                        AddHandler Me._SecondGauge.mData.fLevelStatusX.eValueChanged, AddressOf secondGaugeChanged
                    End If
                Case DalnoLix.Entity.EMGaugeDuty.ltd
                    If Me._LTDGauge Is Nothing OrElse Not Me._LTDGauge.Equals(xItem) OrElse Me._gaugeEventsRemoved Then
                        Me._LTDGauge = xItem
                        ' The LTD gauge is refreshed from its data object's eEndEdit rather than
                        ' from eReceiveEnd, and it has no level-status subscription.
                        AddHandler Me._LTDGauge.mData.eEndEdit, AddressOf ltdGaugeChanged
                        AddHandler Me._LTDGauge.eStatusChanged, AddressOf _LTDGauge_eStatusChanged
                        AddHandler Me._LTDGauge.eMissionExecute, AddressOf gauge_eMissionExecute
                    End If
                Case DalnoLix.Entity.EMGaugeDuty.ALARM
                    If Me._AlarmGauge Is Nothing OrElse Not Me._AlarmGauge.Equals(xItem) OrElse Me._gaugeEventsRemoved Then
                        Me._AlarmGauge = xItem

                        AddHandler Me._AlarmGauge.eReceiveEnd, AddressOf alarmGaugeChanged
                        AddHandler Me._AlarmGauge.eMissionExecute, AddressOf gauge_eMissionExecute
                        AddHandler Me._AlarmGauge.eStatusChanged, AddressOf _AlarmGauge_eStatusChanged
                        AddHandler Me._AlarmGauge.mData.fLevelStatusX.eValueChanged, AddressOf alarmGaugeChanged
                    End If
                Case DalnoLix.Entity.EMGaugeDuty.THIRD
                    If Me._ThirdGauge Is Nothing OrElse Not Me._ThirdGauge.Equals(xItem) OrElse Me._gaugeEventsRemoved Then
                        Me._ThirdGauge = xItem

                        AddHandler Me._ThirdGauge.eReceiveEnd, AddressOf thirdGaugeChanged
                        AddHandler Me._ThirdGauge.eMissionExecute, AddressOf gauge_eMissionExecute
                        ' The third gauge reuses the alarm status wrapper. Each status wrapper
                        ' calls showGaugeStatus, which refreshes all state labels, so the choice
                        ' of wrapper does not change the result.
                        AddHandler Me._ThirdGauge.eStatusChanged, AddressOf _AlarmGauge_eStatusChanged
                        AddHandler Me._ThirdGauge.mData.fLevelStatusX.eValueChanged, AddressOf thirdGaugeChanged
                    End If
            End Select
        Next
        ' Cleared only after the loop, so every duty case in this pass saw the True value.
        Me._gaugeEventsRemoved = False
    End Sub
    ''' <summary>
    ''' Shows the first gauge in list order whose mShowTaskInfo is set, as "正在执行" followed by its
    ''' measure info. If none is set, the label is hidden and emptied. With no tank, the label is
    ''' left as it was.
    ''' </summary>
    Private Sub showGaugeAccessMessage()
        If Not Me._Tank Is Nothing Then
            For Each xItem In Me._Tank.getGaugeList()
                If xItem.mShowTaskInfo Then
                    Me.mGaugeAccessMessage.Visible = True
                    Me.mGaugeAccessMessage.Text = "正在执行" & xItem.getMeasureInfo
                    Exit Sub
                End If
            Next

            Me.mGaugeAccessMessage.Visible = False
            Me.mGaugeAccessMessage.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Reverses bindEvent for whichever gauges the fields currently hold. The fields themselves are
    ''' kept, so a later bindEvent compares against them.
    ''' </summary>
    Public Sub breakEvent() Implements IUCRun.breakEvent
        Me._myEvent = Nothing
        If Not MyHub.mModuleMain.mAlert Is Nothing Then
            RemoveHandler MyHub.mModuleMain.mAlert.eConfigChanged, AddressOf alertBaseConfigChanged
            RemoveHandler MyHub.mModuleMain.mAlert.eNewAlert, AddressOf showAlertStatus
            RemoveHandler MyHub.mModuleMain.mAlert.eRemoveAlert, AddressOf showAlertStatus
        End If

        ' mData is checked because the level-status event is reached through it.
        If Not Me._MainGauge Is Nothing AndAlso Not Me._MainGauge.mData Is Nothing Then
            RemoveHandler Me._MainGauge.eStatusChanged, AddressOf mainGauge_eStatusChanged
            RemoveHandler Me._MainGauge.eReceiveEnd, AddressOf mainGaugeChanged
            RemoveHandler Me._MainGauge.eMissionExecute, AddressOf gauge_eMissionExecute

            RemoveHandler Me._MainGauge.mData.fLevelStatusX.eValueChanged, AddressOf mainGaugeChanged
        End If

        If Not Me._SecondGauge Is Nothing AndAlso Not Me._SecondGauge.mData Is Nothing Then
            RemoveHandler Me._SecondGauge.eStatusChanged, AddressOf _SecondGauge_eStatusChanged
            RemoveHandler Me._SecondGauge.eReceiveEnd, AddressOf secondGaugeChanged
            RemoveHandler Me._SecondGauge.eMissionExecute, AddressOf gauge_eMissionExecute

            RemoveHandler Me._SecondGauge.mData.fLevelStatusX.eValueChanged, AddressOf secondGaugeChanged
        End If

        ' The LTD, alarm and third gauges are unsubscribed whatever the current mHaveLTD mode.
        If Not Me._LTDGauge Is Nothing AndAlso Not Me._LTDGauge.mData Is Nothing Then
            RemoveHandler Me._LTDGauge.mData.eEndEdit, AddressOf ltdGaugeChanged
            RemoveHandler Me._LTDGauge.eStatusChanged, AddressOf _LTDGauge_eStatusChanged
            RemoveHandler Me._LTDGauge.eMissionExecute, AddressOf gauge_eMissionExecute
        End If

        If Not Me._AlarmGauge Is Nothing AndAlso Not Me._AlarmGauge.mData Is Nothing Then
            RemoveHandler Me._AlarmGauge.eStatusChanged, AddressOf _AlarmGauge_eStatusChanged
            RemoveHandler Me._AlarmGauge.eReceiveEnd, AddressOf alarmGaugeChanged
            RemoveHandler Me._AlarmGauge.eMissionExecute, AddressOf gauge_eMissionExecute
            RemoveHandler Me._AlarmGauge.mData.fLevelStatusX.eValueChanged, AddressOf alarmGaugeChanged
        End If

        If Not Me._ThirdGauge Is Nothing AndAlso Not Me._ThirdGauge.mData Is Nothing Then
            RemoveHandler Me._ThirdGauge.eStatusChanged, AddressOf _AlarmGauge_eStatusChanged
            RemoveHandler Me._ThirdGauge.eReceiveEnd, AddressOf thirdGaugeChanged
            RemoveHandler Me._ThirdGauge.eMissionExecute, AddressOf gauge_eMissionExecute
            RemoveHandler Me._ThirdGauge.mData.fLevelStatusX.eValueChanged, AddressOf thirdGaugeChanged
        End If

        If Not Me._Tank Is Nothing Then
            RemoveHandler Me._Tank.eReceiveData, AddressOf _Tank_eDataChange 'Tank 用到的数据只有流动状态
            RemoveHandler Me._Tank.eConfigChanged, AddressOf _Tank_eConfigChanged
            RemoveHandler Me._Tank.eFlowChanged, AddressOf _Tank_FlowChanged
            RemoveHandler Me._Tank.eRunStateChanged, AddressOf _Tank_RunStateChanged
            RemoveHandler Me._Tank.eRunStateConfigChanged, AddressOf _Tank_RunStateChanged
            RemoveHandler Me._Tank.eProductChanged, AddressOf _Tank_ProductChanged

            ' When gaugeCount is above zero, gauge_eMissionExecute is removed from each gauge in
            ' the tank's current list, which also reaches gauges not held in any duty field.
            If Me._Tank.gaugeCount > 0 Then
                Dim xGaugeList As List(Of GaugeBase) = Me._Tank.getGaugeList
                For Each xGauge As GaugeBase In xGaugeList
                    RemoveHandler xGauge.eMissionExecute, AddressOf gauge_eMissionExecute
                Next
            End If
        End If
        ' Forces the next bindEvent to re-attach handlers even for unchanged gauges.
        Me._gaugeEventsRemoved = True
    End Sub

    ''' <summary>
    ''' When True, run() skips appending unit text to the column headers.
    ''' </summary>
    Public Property mLoaded As Boolean Implements IUCRun.mLoaded
    Public Sub run() Implements IUCRun.run
        If Not Me.mLoaded Then
            With Me.xColumnLevel
                ' Appends with &=, so each run() while mLoaded is False adds the unit suffix
                ' again.
                .HeaderText &= MyHub.mModuleMain.mUnitManager.getUIUnitText(DalnoLix.Contracts.Base.EMUnitClass.Level, "")

            End With
            With Me.xColumnTem
                .HeaderText &= MyHub.mModuleMain.mUnitManager.getUIUnitText(DalnoLix.Contracts.Base.EMUnitClass.Temperature, "")

            End With
        End If

        If Not MyHub.mBase.mHaveLTD Then
            Me.xDeviationAlarm.Visible = False
        End If

        ' Captures the current BackColor as the default before any handler changes it.
        Me._defaultBackColor = Me.BackColor
        If Not Me._Tank Is Nothing Then
            Me.mGaugeAccessMessage.Visible = False
            ' bindEvent must run first, because it fills the gauge fields that the rest of this
            ' block tests and paints from.
            Me.bindEvent()
            ' Setting the row count makes the virtual grid start requesting values through
            ' CellValueNeeded.
            Me.xGaugeListView.RowCount = 4
            Me.loadConfig()
            ' The handlers are called directly once so the display reflects the current tank state
            ' without waiting for the next event. The sender passed is the control itself.
            Me._Tank_FlowChanged(Me, EventArgs.Empty)

            Me._Tank_ProductChanged(Me, EventArgs.Empty)

            If Not Me._MainGauge Is Nothing Then
                Me.mainGaugeChanged(Me, EventArgs.Empty)
                Me.setMainVisible(True)
                xMainFloat.bindStatusX(Me._MainGauge.mData.fDobberStatusX, False)
                Me.xMainState.bindStatusX(Me._MainGauge.mData.fGaugeStatusX, False)
                Me.xMainLevel.bindStatusX(Me._MainGauge.mData.fLevelStatusX, False)
                Me.xMainTem.bindStatusX(Me._MainGauge.mData.fTemperatureStatusX, False)
            Else
                Me.setMainVisible(False)
            End If

            If Not Me._SecondGauge Is Nothing Then
                Me.secondGaugeChanged(Me, EventArgs.Empty)
                Me.setSecondVisible(True)
                xSecondFloat.bindStatusX(Me._SecondGauge.mData.fDobberStatusX, False)
                Me.xSecondState.bindStatusX(Me._SecondGauge.mData.fGaugeStatusX, False)
                Me.xSecondLevel.bindStatusX(Me._SecondGauge.mData.fLevelStatusX, False)
                Me.xSecondTem.bindStatusX(Me._SecondGauge.mData.fTemperatureStatusX, False)
            Else
                Me.setSecondVisible(False)
            End If

            If MyHub.mBase.mHaveLTD Then
                If Not Me._LTDGauge Is Nothing Then
                    Me.ltdGaugeChanged(Me, EventArgs.Empty)
                    Me.setLTDVisible(True)
                    ' The LTD gauge's data is cast to GaugeLTDData to reach its status objects. A
                    ' different data type throws InvalidCastException here.
                    With CType(Me._LTDGauge.mData, GaugeLTDData)
                        xLTDFloat.bindStatusX(.fDobberStatusX, False)
                        Me.xLTDState.bindStatusX(.fGaugeStatusX, False)
                    End With

                Else
                    Me.setLTDVisible(False)
                End If

                If Not Me._AlarmGauge Is Nothing Then
                    Me.alarmGaugeChanged(Me, EventArgs.Empty)
                    Me.setAlarmVisible(True)

                    Me.xAlertState.bindStatusX(Me._AlarmGauge.mData.fGaugeStatusX, False)
                    Me.xAlarmLevel.bindStatusX(Me._AlarmGauge.mData.fLevelStatusX, False)
                Else
                    Me.setAlarmVisible(False)
                End If
            Else
                ' Without an LTD, the third gauge drives the LTD float and state controls, and the
                ' alarm section is hidden even if an alarm gauge exists.
                If Not Me._ThirdGauge Is Nothing Then
                    Me.setThirdVisible(True)
                    Me.thirdGaugeChanged(Me, EventArgs.Empty)

                    Me.xLTDFloat.bindStatusX(Me._ThirdGauge.mData.fDobberStatusX, False)
                    Me.xLTDState.bindStatusX(Me._ThirdGauge.mData.fGaugeStatusX, False)
                Else
                    Me.setThirdVisible(False)
                End If
                Me.setAlarmVisible(False)
            End If

            Me.showOtherValue()
        End If
    End Sub

#End Region

#Region "值改变"

    ''' <summary>
    ''' Maps the tank's actual run status to the flow indicator: input shows inflow, output shows
    ''' outflow, and anything else hides it. Unlike the gauge handlers, it has no DesignMode or
    ''' handle check.
    ''' </summary>
    Private Sub _Tank_FlowChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.mHalt Then Exit Sub
        If Me.IsDisposed Then Exit Sub

        If Me.InvokeRequired Then
            Dim d As New EventHandler(AddressOf _Tank_FlowChanged)
            Me.BeginInvoke(d, New Object() {sender, e})
        Else
            Dim xFlow As DalnoLix.ShareModule.EnumTankWorkState = Me._Tank.getRunStatusTruly
            Select Case xFlow
                Case DalnoLix.ShareModule.EnumTankWorkState.input
                    Me.showIn()
                Case DalnoLix.ShareModule.EnumTankWorkState.output
                    Me.showOut()
                Case Else
                    Me.hideFlow()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Adapts the run-state event signature to the flow handler. The event args are discarded and
    ''' the status is re-read from the tank.
    ''' </summary>
    Private Sub _Tank_RunStateChanged(ByVal sender As Object, ByVal e As TankWorkStateChangedEventArgs)
        _Tank_FlowChanged(sender, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Marshals to the UI thread and redraws the base info when the product changes.
    ''' </summary>
    Private Sub _Tank_ProductChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.mHalt Then Exit Sub
        If Me.IsDisposed Then Exit Sub

        If Me.InvokeRequired Then
            Dim d As New EventHandler(AddressOf _Tank_ProductChanged)
            Me.BeginInvoke(d, New Object() {sender, e})
        Else
            Me.showBaseInfo()
        End If
    End Sub

    ''' <summary>
    ''' While True, the alarm, third-gauge, flow and product handlers return without touching the
    ''' UI. showGaugeStatus does not check it.
    ''' </summary>
    Public Property mHalt As Boolean Implements IUCRun.mHalt

#Region "给监护不同罐体使用的"
    ''' <summary>
    ''' The four typed wrappers adapt each gauge's status event to showGaugeStatus. Its
    ''' EventHandler-compatible signature lets it be re-posted with BeginInvoke.
    ''' </summary>
    Private Sub mainGauge_eStatusChanged(ByVal sender As GaugeBase, ByVal e As GaugeStatusChangedEventArgs)
        Me.showGaugeStatus(sender, e)
    End Sub

    Private Sub _SecondGauge_eStatusChanged(ByVal sender As GaugeBase, ByVal e As GaugeStatusChangedEventArgs)
        Me.showGaugeStatus(sender, e)
    End Sub

    Private Sub _LTDGauge_eStatusChanged(ByVal sender As GaugeBase, ByVal e As GaugeStatusChangedEventArgs)
        Me.showGaugeStatus(sender, e)
    End Sub

    Private Sub _AlarmGauge_eStatusChanged(ByVal sender As GaugeBase, ByVal e As GaugeStatusChangedEventArgs)
        Me.showGaugeStatus(sender, e)
    End Sub

    ''' <summary>
    ''' Re-reads the status of every held gauge whatever the sender, so one event refreshes all
    ''' state labels. In LTD mode the LTD and alarm labels are updated. Otherwise xLTDState shows
    ''' the third gauge and the alarm label is left alone. There is no disposed or halt check here.
    ''' </summary>
    Private Sub showGaugeStatus(ByVal sender As Object, ByVal e As EventArgs)
        If Me.InvokeRequired Then
            Dim d As New EventHandler(AddressOf showGaugeStatus)
            Me.BeginInvoke(d, New Object() {sender, e})
        Else
            If Not Me._MainGauge Is Nothing Then
                Me.xMainState.mInfo = Me._MainGauge.getGaugeStatus()
            End If

            If Not Me._SecondGauge Is Nothing Then
                Me.xSecondState.mInfo = Me._SecondGauge.getGaugeStatus()
            End If

            If MyHub.mBase.mHaveLTD Then
                If Not Me._LTDGauge Is Nothing Then
                    Me.xLTDState.mInfo = Me._LTDGauge.getGaugeStatus()
                End If

                If Not Me._AlarmGauge Is Nothing Then
                    Me.xAlertState.mInfo = Me._AlarmGauge.getGaugeStatus()
                End If
            Else
                If Not Me._ThirdGauge Is Nothing Then
                    Me.xLTDState.mInfo = Me._ThirdGauge.getGaugeStatus()
                End If
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Unlike the EventHandler instances created above for BeginInvoke, this delegate carries
    ''' GaugeMissionEventArgs.
    ''' </summary>
    Private Delegate Sub _gauge_estatusChangedCaller(ByVal sender As Object, ByVal e As GaugeMissionEventArgs)

    Private Delegate Sub showValueHandler()

#End Region

End Class
