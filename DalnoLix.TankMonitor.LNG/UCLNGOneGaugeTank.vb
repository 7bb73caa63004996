' Shows one LNG tank on a single gauge control. It draws a product level bar scaled to the tank
' height with a safe band, level alarm markers, flow direction and rate, a connection light, an
' alert icon and, for Enraf and LTD Modbus gauges, a moving float pointer. setObject stores the
' tank and its main gauge. run is called from Load, or from setObject once the control is loaded;
' it subscribes to events through bindEvent, applies the configuration with loadConfig and then
' draws everything once. Handlers that draw re-post themselves to the UI thread with BeginInvoke.
' disposeMe sets mHalt and calls breakEvent to detach every subscription.
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV104

Public Class UCLNGOneGaugeTank : Implements ITankContainer, IUCRun

#Region " 属性 "

    ''' <summary>
    ''' Shared event source taken from MyHub when the control loads; breakEvent sets it back to
    ''' Nothing.
    ''' </summary>
    Private WithEvents _myEvent As MyEvent
    ''' <summary>
    ''' Concrete LNG tank, written only through mTank. That setter converts a TankBase to TankLNG
    ''' implicitly, so any other tank type fails the conversion.
    ''' </summary>
    Private _Tank As TankLNG
    ''' <summary>
    ''' Main gauge whose data drives the level bar, the status text and the float. Its runtime type
    ''' decides which data event bindEvent subscribes to.
    ''' </summary>
    Private _CurrentGauge As GaugeBase

#End Region
    ''' <summary>
    ''' Swaps in a new tank and gauge. breakEvent runs first, while the fields still hold the old
    ''' objects, because it removes handlers from whatever the fields point to; the old tank and
    ''' gauge would keep calling into this control otherwise. A null tank or gauge only raises a
    ''' warning box and is still stored. If the control has already loaded, the new objects are
    ''' bound and drawn at once; if not, Load calls run later.
    ''' </summary>
    Public Sub setObject(pTank As TankBase, pGauge As GaugeBase)
        If _Tank IsNot Nothing OrElse _CurrentGauge IsNot Nothing Then
            breakEvent()
        End If

        mTank = pTank
        If mTank Is Nothing Then
            MsgBox("罐参数为空或配置错误", MsgBoxStyle.OkOnly, mBase.appTitle)
        End If

        _CurrentGauge = pGauge
        If _CurrentGauge Is Nothing Then
            MsgBox("主仪表参数为空，未配置主仪表或主仪表数据错误", MsgBoxStyle.OkOnly, mBase.appTitle)
        End If

        If (mLoaded = True) Then
            run()
        End If
    End Sub 'setObject
    ''' <summary>
    ''' Interface accessor for the tank. In design mode the setter leaves _Tank unchanged.
    ''' </summary>
    Private Property mTank() As TankBase Implements ITankContainer.mTank
        Get
            Return _Tank
        End Get
        Set(ByVal value As TankBase)
            If Not Me.DesignMode Then
                _Tank = value
            End If
        End Set
    End Property

#Region "接口:IRunControl"
    ''' <summary>
    ''' Subscribes to the tank, the global alert manager and the gauge. Each call adds another set
    ''' of handlers, so running it twice without breakEvent in between makes every event handled
    ''' twice. breakEvent must see the same objects to undo it.
    ''' </summary>
    Private Sub bindEvent() Implements IRunControl.bindEvent
        If Not _Tank Is Nothing Then
            AddHandler _Tank.eReceiveData, AddressOf _Tank_eDataChange
            AddHandler _Tank.eConfigChanged, AddressOf _Tank_eBaseChanged
            AddHandler _Tank.eFlowChanged, AddressOf _Tank_FlowChanged
            AddHandler _Tank.eRunStateChanged, AddressOf _Tank_RunStateChanged
            ' Both run-state events share one handler, which only refreshes the flow display.
            AddHandler _Tank.eRunStateConfigChanged, AddressOf _Tank_RunStateChanged
            AddHandler _Tank.eProductChanged, AddressOf _Tank_ProductChanged
        End If

        ' Alert configuration changes and alert add and remove events come from the global alert
        ' manager and are not filtered per tank; each one re-reads this tank's state.
        AddHandler MyHub.mModuleMain.mAlert.eConfigChanged, AddressOf alertBaseConfigChanged
        AddHandler MyHub.mModuleMain.mAlert.eNewAlert, AddressOf showAlertStatus
        AddHandler MyHub.mModuleMain.mAlert.eRemoveAlert, AddressOf showAlertStatus

        If Not _CurrentGauge Is Nothing Then
            ' Picks the data event by gauge type. Enraf data raises PropertyChanged into
            ' enrafGaugeEndEdit. The LTD Modbus gauge raises eEndEdit into ltdGaugeEndEdit. Both
            ' of these also redraw the float. Any other gauge only updates the level and status
            ' through commGaugeChanged.
            If TypeOf _CurrentGauge Is GaugeEnraf Then
                AddHandler CType(_CurrentGauge, GaugeEnraf).mData.PropertyChanged, AddressOf enrafGaugeEndEdit
            ElseIf TypeOf _CurrentGauge Is GaugeModbusRTULTD Then
                Dim tLtdGauge As GaugeModbusRTULTD = CType(_CurrentGauge, GaugeModbusRTULTD)
                AddHandler tLtdGauge.mData.eEndEdit, AddressOf ltdGaugeEndEdit
                AddHandler tLtdGauge.eMissionExecute, AddressOf gauge_eMissionExecute
            Else
                AddHandler _CurrentGauge.mData.PropertyChanged, AddressOf commGaugeChanged
            End If

            AddHandler _CurrentGauge.eMissionExecute, AddressOf gauge_eMissionExecute
        End If

    End Sub
    ''' <summary>
    ''' Mirror of bindEvent. Its type branches must match bindEvent's so each RemoveHandler finds
    ''' the delegate that was added. Removing a delegate that was never added does nothing, so
    ''' calling this on an unbound control has no effect.
    ''' </summary>
    Private Sub breakEvent() Implements IRunControl.breakEvent
        If Not _Tank Is Nothing Then
            RemoveHandler _Tank.eReceiveData, AddressOf _Tank_eDataChange
            RemoveHandler _Tank.eConfigChanged, AddressOf _Tank_eBaseChanged
            RemoveHandler _Tank.eFlowChanged, AddressOf _Tank_FlowChanged
            RemoveHandler _Tank.eRunStateChanged, AddressOf _Tank_RunStateChanged
            RemoveHandler _Tank.eRunStateConfigChanged, AddressOf _Tank_RunStateChanged
            RemoveHandler _Tank.eProductChanged, AddressOf _Tank_ProductChanged
        End If

        ' The alert manager is checked for Nothing here, so teardown still runs if it is gone.
        If Not MyHub.mModuleMain.mAlert Is Nothing Then
            RemoveHandler MyHub.mModuleMain.mAlert.eConfigChanged, AddressOf alertBaseConfigChanged
            RemoveHandler MyHub.mModuleMain.mAlert.eNewAlert, AddressOf showAlertStatus
            RemoveHandler MyHub.mModuleMain.mAlert.eRemoveAlert, AddressOf showAlertStatus
        End If

        ' mData must also exist, because the data handlers are attached to the gauge's data
        ' object.
        If Not _CurrentGauge Is Nothing AndAlso Not _CurrentGauge.mData Is Nothing Then
            If TypeOf _CurrentGauge Is GaugeEnraf Then
                RemoveHandler CType(_CurrentGauge, GaugeEnraf).mData.PropertyChanged, AddressOf enrafGaugeEndEdit
            ElseIf TypeOf _CurrentGauge Is GaugeModbusRTULTD Then
                Dim tLtdGauge As GaugeModbusRTULTD = CType(_CurrentGauge, GaugeModbusRTULTD)
                RemoveHandler tLtdGauge.mData.eEndEdit, AddressOf ltdGaugeEndEdit
                RemoveHandler tLtdGauge.eMissionExecute, AddressOf gauge_eMissionExecute
            Else
                RemoveHandler _CurrentGauge.mData.PropertyChanged, AddressOf commGaugeChanged
            End If

            RemoveHandler _CurrentGauge.eMissionExecute, AddressOf gauge_eMissionExecute
        End If

        _myEvent = Nothing
    End Sub
#End Region


    ''' <summary>
    ''' Applies the tank configuration to the gauge. The scale runs from 0 to the tank height, the
    ''' safe band from the minimum to the maximum safe height, and the flow indicator gets its
    ''' limits; then the level alarm labels are rebuilt. Needs _Tank set, which run guarantees.
    ''' Example: height 30 with safe heights 2 and 28 gives a 0 to 30 scale with a shaded band from
    ''' 2 to 28.
    ''' </summary>
    Private Sub loadConfig()
        If Me.DesignMode Then
            Exit Sub
        End If

        ' Hidden here; run may show the message again later if the gauge already has a task
        ' running.
        Me.mGaugeAccessMessage.Visible = False
        hideFlow()
        showBaseInfo()
        mHeightMaxValue = mTank.mTankHeight
        ' The scale always starts at zero, whatever the tank configuration says.
        mHeightMinValue = 0
        mHeightSafeMaxValue = mTank.mTankMaxSafeHeight
        mHeightSafeMinValue = mTank.mTankMinSafeHeight
        mFlowNumber.MaxValue = _Tank.mConfig.fMaxVolumeFlow
        mFlowNumber.MinValue = _Tank.mConfig.fMinVolumeFlow
        ' The designer label named LabelTemplate stays hidden and is only cloned for each alarm,
        ' so it must exist on the main scale.
        _LevelAlertTemplate = Me.mMainScale.CustomLabels("LabelTemplate")
        Me._LevelAlertTemplate.Visible = False
        ' Rebuilds the alarm labels through the same path used when the alert configuration
        ' changes.
        alertBaseConfigChanged(Me, EventArgs.Empty)
        showLevelAlertConfig()

    End Sub 'loadConfig
    ''' <summary>
    ''' Refreshes everything not driven by gauge data: flow, base info, the connection light and the
    ''' alert icon. Relaxed delegate conversion lets this parameterless method sit inside an
    ''' EventHandler, so the two arguments given to BeginInvoke are ignored.
    ''' </summary>
    Private Sub showOtherValue()
        If mHalt OrElse Me.IsDisposed Then
            Exit Sub
        End If

        If Me.InvokeRequired Then
            Dim d As New EventHandler(AddressOf showOtherValue)
            Me.BeginInvoke(d, Me, EventArgs.Empty)
            Exit Sub
        End If

        ' Checked again on the UI thread, because the control may be disposed, or not yet loaded,
        ' by the time the posted call runs.
        If _Tank Is Nothing OrElse mLoaded = False OrElse Me.IsDisposed = True Then
            Exit Sub
        End If

        Try
            _Tank_FlowChanged(Me, EventArgs.Empty)
            showBaseInfo()
            showTankConnectionStatus()
            showAlertStatus(Me, Nothing)
        Catch ex As Exception
            ' Exceptions from these refreshes are logged and swallowed, so they do not reach the
            ' UI message loop.
            mBase.mDebugLog.writerError("SmallTankView.showValue1", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets mHalt first, so calls already queued with BeginInvoke exit at their halt check. Then it
    ''' detaches events if the control is not yet marked disposed.
    ''' </summary>
    Public Sub disposeMe()
        mHalt = True

        If Me.IsDisposed = False Then
            breakEvent()
        End If
    End Sub

    ''' <summary>
    ''' Tank data handler. It returns early when halted, disposed, hidden or when the tank itself is
    ''' halted, so an invisible control does no drawing. A connection-state change repaints only the
    ''' connection light; any other change goes through showOtherValue.
    ''' </summary>
    Private Sub _Tank_eDataChange(ByVal sender As Object, ByVal e As TankChangedEventArgs)
        If mHalt OrElse Me.IsDisposed OrElse Me.Visible = False OrElse Me._Tank Is Nothing OrElse Me._Tank.mHalt Then
            Exit Sub
        End If

        If Me.InvokeRequired Then
            ' BeginInvoke posts the call with the same arguments and returns without waiting, so
            ' the thread raising the event is not held up by drawing.
            Dim d As New TankDataChangeEventHandler(AddressOf _Tank_eDataChange)
            Me.BeginInvoke(d, New Object() {sender, e})
            Exit Sub
        End If

        If e.mChangedType = EnumTankChanged.ConnectState Then
            showTankConnectionStatus()
            Exit Sub
        End If

        showOtherValue()


    End Sub
    ''' <summary>
    ''' Tank configuration changes only redraw the base info; the scale limits set in loadConfig are
    ''' not recomputed here.
    ''' </summary>
    Private Sub _Tank_eBaseChanged(ByVal sender As Object, ByVal e As TankBaseChangedEventArgs)
        If mHalt OrElse Me.IsDisposed OrElse Me.Visible = False Then
            Exit Sub
        End If

        If Me.InvokeRequired Then
            Dim d As New TankConfigChangeEventHandler(AddressOf _Tank_eBaseChanged)
            Me.BeginInvoke(d, New Object() {sender, e})
            Exit Sub
        End If

        showBaseInfo()
    End Sub 'eBaseChanged

    ''' <summary>
    ''' Reads only _Tank.mHasAlert and never the event arguments, so callers may pass Nothing, as
    ''' showOtherValue does. _Tank must not be null.
    ''' </summary>
    Private Sub showAlertStatus(ByVal sender As Object, ByVal e As AlertEventArgs)
        If mHalt OrElse Me.IsDisposed Then
            Exit Sub
        End If

        If _Tank.mHasAlert = True Then
            Me.mAlertImageItem.Visible = True
        Else
            Me.mAlertImageItem.Visible = False
        End If
    End Sub

#Region " 通信状态等 "
    ''' <summary>
    ''' Gray when the tank data reports a disconnection, light green otherwise. Both gradient
    ''' colours are set so the light shows one solid colour.
    ''' </summary>
    Private Sub showTankConnectionStatus()
        If _Tank.mData.fDisconnection = True Then
            Me.mTankConnectionItem.BackColor.Color1 = Color.Gray
            Me.mTankConnectionItem.BackColor.Color2 = Color.Gray
        Else
            Me.mTankConnectionItem.BackColor.Color1 = Color.LightGreen
            Me.mTankConnectionItem.BackColor.Color2 = Color.LightGreen
        End If
    End Sub

#End Region

#Region " 报警 "
    ''' <summary>
    ''' Alert configuration can change on another thread, so this marshals to the UI thread before
    ''' rebuilding the labels.
    ''' </summary>
    Private Sub alertBaseConfigChanged(ByVal sender As Object, ByVal e As EventArgs)
        If Me.InvokeRequired Then
            Dim d As New EventHandler(AddressOf alertBaseConfigChanged)
            Me.BeginInvoke(d, New Object() {sender, e})
            Exit Sub
        End If

        showLevelAlertConfig()
    End Sub


    ''' <summary>
    ''' Hidden designer label that is used only as a clone source for alarm markers.
    ''' </summary>
    Private _LevelAlertTemplate As DevComponents.Instrumentation.GaugeCustomLabel
    ''' <summary>
    ''' Tracks exactly the labels this control added, so a rebuild removes them without touching
    ''' other custom labels on the scale.
    ''' </summary>
    Private _LevelAlertList As List(Of DevComponents.Instrumentation.GaugeCustomLabel)
    ''' <summary>
    ''' Removes this control's previous alarm labels from the scale, then adds one label per level
    ''' alarm. The list is created on the first call. Example: with two alarms it adds labels at
    ''' index 0 and 1; if the configuration later drops to one alarm, both old labels are removed
    ''' and one new label is added, so no stale marker stays.
    ''' </summary>
    Private Sub showLevelAlertConfig()
        If Not Me._LevelAlertList Is Nothing AndAlso Me._LevelAlertList.Count > 0 Then
            For Each tT As DevComponents.Instrumentation.GaugeCustomLabel In _LevelAlertList
                mMainScale.CustomLabels.Remove(tT)
            Next

            _LevelAlertList.Clear()
        Else
            _LevelAlertList = New List(Of DevComponents.Instrumentation.GaugeCustomLabel)
        End If

        ' Asks the tank for alarms tied to its fLevel property. A null or empty result leaves the
        ' scale with no alarm labels.
        Dim tTempList As List(Of Base_Alarm) = _Tank.getBaseAlertByProperty("fLevel")

        If Not tTempList Is Nothing AndAlso tTempList.Count > 0 Then
            For tI As Integer = 0 To tTempList.Count - 1
                addLevelAlert(tTempList(tI), tI)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Clones the hidden template so each label takes its styling, places the clone at the alarm
    ''' value on the main scale and shows the alarm type text.
    ''' </summary>
    Private Sub addLevelAlert(ByVal pAlert As Base_Alarm, ByVal pAlertIndex As Integer)

        Dim tNew As DevComponents.Instrumentation.GaugeCustomLabel = CType(_LevelAlertTemplate.Clone, DevComponents.Instrumentation.GaugeCustomLabel)
        tNew.Value = pAlert.fAlertValue
        ' The name joins entity, value, type and list index. The index keeps the names distinct
        ' when two alarms share entity, value and type.
        tNew.Name = pAlert.fAlertEntity & pAlert.fAlertValue & CStr(pAlert.fAlertType) & pAlertIndex
        tNew.Visible = True
        tNew.Text = pAlert.mAlertTypeText
        mMainScale.CustomLabels.Add(tNew)
        ' Recorded here so the next rebuild can remove it.
        _LevelAlertList.Add(tNew)


    End Sub

#End Region
#Region " 仪表参数 "
    Private Sub showBaseInfo()
    End Sub 'showBaseInfo
    ''' <summary>
    ''' Drawing step shared by every gauge type. It moves the product bar to the gauge level, using
    ''' 0 when the level is unknown, and shows the gauge status string. It is declared with
    ''' EventArgs but wrapped in a PropertyChangedEventHandler for marshalling, which relaxed
    ''' delegate conversion allows.
    ''' </summary>
    Private Sub commGaugeChanged(ByVal sender As Object, ByVal e As EventArgs)
        If mHalt OrElse Me.IsDisposed Then
            Exit Sub
        End If

        If Me.InvokeRequired Then
            Dim d As New PropertyChangedEventHandler(AddressOf commGaugeChanged)
            Me.BeginInvoke(d, New Object() {sender, e})
            Exit Sub
        End If

        If _CurrentGauge Is Nothing = False Then
            With _CurrentGauge
                mMainLevelBar.Value = .mData.fLevel.GetValueOrDefault(0)
                mGaugeStatus.Text = .mData.fGaugeStatusX.getStatusString
            End With
        End If
    End Sub

    ''' <summary>
    ''' Delegate matching gauge_eMissionExecute's signature, so that method can be re-posted with
    ''' BeginInvoke.
    ''' </summary>
    Private Delegate Sub _gauge_estatusChangedCaller(ByVal sender As Object, ByVal e As GaugeMissionEventArgs)
    ''' <summary>
    ''' Shows the gauge's current mission text. It returns early in design mode, when disposed or
    ''' when hidden.
    ''' </summary>
    Private Sub gauge_eMissionExecute(ByVal sender As Object, ByVal e As GaugeMissionEventArgs)

        If Me.DesignMode OrElse Me.IsDisposed OrElse Me.Visible = False Then
            Exit Sub
        End If

        If Me.InvokeRequired Then
            Dim d As New _gauge_estatusChangedCaller(AddressOf gauge_eMissionExecute)
            Me.BeginInvoke(d, New Object() {sender, e})
            Exit Sub
        End If

        ' The text is set before visibility is decided, so even a hidden message holds the latest
        ' info.
        mGaugeAccessMessage.Text = e.mInfo

        ' Starting phases (manual, config, resume, start, measure) show the message, and the
        ' matching End phase hides it. Pause, Stop and any value not listed also hide it.
        Select Case e.mGaugeMission
            Case EnumGaugeMission.UserManual
                Me.mGaugeAccessMessage.Visible = True

            Case EnumGaugeMission.UserManualEnd
                Me.mGaugeAccessMessage.Visible = False

            Case EnumGaugeMission.Config
                Me.mGaugeAccessMessage.Visible = True

            Case EnumGaugeMission.ConfigEnd
                Me.mGaugeAccessMessage.Visible = False

            Case EnumGaugeMission.Resume
                Me.mGaugeAccessMessage.Visible = True

            Case EnumGaugeMission.ResumeEnd
                Me.mGaugeAccessMessage.Visible = False

            Case EnumGaugeMission.Start
                Me.mGaugeAccessMessage.Visible = True

            Case EnumGaugeMission.StartEnd
                Me.mGaugeAccessMessage.Visible = False

            Case EnumGaugeMission.Measure
                Me.mGaugeAccessMessage.Visible = True

            Case EnumGaugeMission.MeasureEnd
                Me.mGaugeAccessMessage.Visible = False
            Case EnumGaugeMission.Pause, EnumGaugeMission.Stop
                Me.mGaugeAccessMessage.Visible = False
            Case Else
                Me.mGaugeAccessMessage.Visible = False
        End Select


    End Sub

#Region "仪表"

    ''' <summary>
    ''' These accessors look items up by their designer name on every call, so renaming an item in
    ''' the designer requires changing the matching string here.
    ''' </summary>
    Private ReadOnly Property mTemScale() As DevComponents.Instrumentation.GaugeScale
        Get
            Return CType(Me.xGauge.LinearScales("ScaleTem"), DevComponents.Instrumentation.GaugeScale)
        End Get
    End Property
    Private ReadOnly Property mSafeScale() As DevComponents.Instrumentation.GaugeScale
        Get
            Return CType(Me.xGauge.LinearScales("ScaleCommon"), DevComponents.Instrumentation.GaugeScale)
        End Get
    End Property
    ''' <summary>
    ''' The safe band lives on the ScaleCommon scale, not on ScaleMain, so its limits are set apart
    ''' from the main scale range.
    ''' </summary>
    Private ReadOnly Property mLevelSafeRange() As DevComponents.Instrumentation.GaugeRange
        Get
            Return CType(Me.xGauge.LinearScales("ScaleCommon"), DevComponents.Instrumentation.GaugeScale).Ranges("RangeSafe")
        End Get
    End Property
    Private ReadOnly Property mWaterBar() As DevComponents.Instrumentation.GaugePointer
        Get
            Return CType(Me.xGauge.LinearScales("ScaleMain"), DevComponents.Instrumentation.GaugeScale).Pointers("BarWater")
        End Get
    End Property
    Public ReadOnly Property xFloatLevel() As DevComponents.Instrumentation.GaugeText
        Get
            Return CType(CType(Me.xGauge.GaugeItems("xLabFloatLevel"), DevComponents.Instrumentation.GaugeText), DevComponents.Instrumentation.GaugeText)
        End Get
    End Property
    ''' <summary>
    ''' Moves the float marker and float line to the float height and writes that height as text
    ''' through the unit manager. A null value leaves all three unchanged.
    ''' </summary>
    WriteOnly Property mFloatLevel() As Double?
        Set(ByVal value As Double?)
            If Me.DesignMode OrElse value.HasValue = False Then
                Exit Property
            End If

            xFloatLevel.Text = MyHub.mModuleMain.mUnitManager.formatLengthToUI(value, False)
            Me.mMainFloat.Value = value.Value
            Me.mMainFloatLine.Value = value.Value
        End Set
    End Property

#Region " 标尺 "
    ''' <summary>
    ''' Moves the product bar to the given height on the main scale.
    ''' </summary>
    WriteOnly Property mLevel() As Double
        Set(ByVal value As Double)
            If Me.DesignMode Then
                Exit Property
            End If

            Me.mMainLevelBar.Value = value
        End Set
    End Property
    ''' <summary>
    ''' Both gradient stops get the same colour, so the bar fills solidly with the product colour.
    ''' </summary>
    WriteOnly Property mProductColor() As Color
        Set(ByVal value As Color)
            If Me.DesignMode Then
                Exit Property
            End If

            Me.mMainLevelBar.FillColor.Color1 = value
            Me.mMainLevelBar.FillColor.Color2 = value
        End Set
    End Property

    ''' <summary>
    ''' Tank top: ends both the background section and the main scale, so the two stay the same
    ''' length.
    ''' </summary>
    WriteOnly Property mHeightMaxValue() As Double
        Set(ByVal value As Double)
            If Me.DesignMode Then
                Exit Property
            End If

            Me.mMainBackBar.EndValue = value
            mMainScale.MaxValue = value
        End Set
    End Property
    ''' <summary>
    ''' Tank bottom: starts both the background section and the main scale at the same value.
    ''' </summary>
    WriteOnly Property mHeightMinValue() As Double
        Set(ByVal value As Double)
            If Me.DesignMode Then
                Exit Property
            End If

            Me.mMainBackBar.StartValue = value
            mMainScale.MinValue = value
        End Set
    End Property
    ''' <summary>
    ''' Upper edge of the shaded safe band on ScaleCommon.
    ''' </summary>
    WriteOnly Property mHeightSafeMaxValue() As Double
        Set(ByVal value As Double)
            If Me.DesignMode Then
                Exit Property
            End If

            Me.mLevelSafeRange.EndValue = value
        End Set
    End Property
    WriteOnly Property mHeightSafeMinValue() As Double
        Set(ByVal value As Double)
            If Me.DesignMode Then
                Exit Property
            End If

            Me.mLevelSafeRange.StartValue = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Returns an empty string when there is no tank or no tank configuration, so callers never get
    ''' Nothing.
    ''' </summary>
    Public Property mTankName() As String
        Get
            If _Tank Is Nothing OrElse _Tank.mConfig Is Nothing Then
                Return ""
            End If

            Return _Tank.mConfig.fTankName
        End Get
        Set(ByVal value As String)
            If Me.DesignMode Then
                Exit Property
            End If
        End Set
    End Property
    Private ReadOnly Property mTankNameItem() As DevComponents.Instrumentation.GaugeText
        Get
            Return CType(Me.xGauge.GaugeItems("xLabTankName"), DevComponents.Instrumentation.GaugeText)
        End Get
    End Property

    ''' <summary>
    ''' Text item for the running gauge task. loadConfig hides it, run sets it from the gauge's task
    ''' state, and gauge_eMissionExecute updates it per mission.
    ''' </summary>
    Public ReadOnly Property mGaugeAccessMessage() As DevComponents.Instrumentation.GaugeText
        Get
            Return CType(Me.xGauge.GaugeItems("xLabGaugeAccess"), DevComponents.Instrumentation.GaugeText)
        End Get
    End Property

    Private ReadOnly Property mAlertImageItem() As DevComponents.Instrumentation.GaugeImage
        Get
            Return CType(Me.xGauge.GaugeItems("xImageAlert"), DevComponents.Instrumentation.GaugeImage)
        End Get
    End Property
    Private ReadOnly Property mFlowImageItem() As DevComponents.Instrumentation.GaugeImage
        Get
            Return CType(Me.xGauge.GaugeItems("xFlowDirection"), DevComponents.Instrumentation.GaugeImage)
        End Get
    End Property
    Private ReadOnly Property mFlowNumber() As DevComponents.Instrumentation.GaugeIndicator
        Get
            Return CType(Me.xGauge.GaugeItems("xFlowNumber"), DevComponents.Instrumentation.GaugeIndicator)
        End Get
    End Property
    ''' <summary>
    ''' State indicator used as the connection light and coloured by showTankConnectionStatus.
    ''' </summary>
    Private ReadOnly Property mTankConnectionItem() As DevComponents.Instrumentation.StateIndicator
        Get
            Return CType(Me.xGauge.GaugeItems("xGaugeCommState"), DevComponents.Instrumentation.StateIndicator)
        End Get
    End Property
    Private ReadOnly Property mProductName() As DevComponents.Instrumentation.GaugeText
        Get
            Return CType(Me.xGauge.GaugeItems("xLabProduct"), DevComponents.Instrumentation.GaugeText)
        End Get
    End Property

    ''' <summary>
    ''' Receiving display. It uses the alternate inflow image when the tank reports an invalid
    ''' status and shows the flow as an absolute value. The number appears only when it is strictly
    ''' above the configured minimum flow. Example: flow -12 with a minimum of 5 shows 12; a flow of
    ''' 5 or 3 shows only the arrow.
    ''' </summary>
    Public Sub showIn()
        If _Tank.isInvalidStatus Then
            Me.mFlowImageItem.Image = My.Resources.rIn_48_2
        Else
            Me.mFlowImageItem.Image = My.Resources.rIn_48
        End If

        Me.mFlowImageItem.Visible = True

        Me.mFlowNumber.Value = Math.Abs(_Tank.mData.fVolumeFlow)

        If Me.mFlowNumber.Value > _Tank.mConfig.fMinVolumeFlow Then
            Me.mFlowNumber.Visible = True
        Else
            Me.mFlowNumber.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Same rules as showIn but with the outflow images; keep the two threshold checks in step when
    ''' changing either one.
    ''' </summary>
    Public Sub showOut()
        If _Tank.isInvalidStatus Then
            Me.mFlowImageItem.Image = My.Resources.rOut_48_2
        Else
            Me.mFlowImageItem.Image = My.Resources.rOut_48
        End If

        Me.mFlowImageItem.Visible = True

        Me.mFlowNumber.Value = Math.Abs(_Tank.mData.fVolumeFlow)

        If Me.mFlowNumber.Value > _Tank.mConfig.fMinVolumeFlow Then
            Me.mFlowNumber.Visible = True
        Else
            Me.mFlowNumber.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Clears the value as well as hiding the arrow and the number.
    ''' </summary>
    Public Sub hideFlow()

        Me.mFlowImageItem.Visible = False
        Me.mFlowNumber.Visible = False

        Me.mFlowNumber.Value = 0
    End Sub

#End Region

#Region " 罐 "
    Private ReadOnly Property mBgFrame() As DevComponents.Instrumentation.GaugeFrame
        Get
            Return Me.xGauge.Frame
        End Get
    End Property
    ''' <summary>
    ''' Tank height scale that holds the product bar, the float pointers, the background section and
    ''' the alarm labels.
    ''' </summary>
    Private ReadOnly Property mMainScale() As DevComponents.Instrumentation.GaugeScale
        Get
            Return CType(Me.xGauge.LinearScales("ScaleMain"), DevComponents.Instrumentation.GaugeScale)
        End Get
    End Property

    Private ReadOnly Property mGaugeStatus() As DevComponents.Instrumentation.GaugeText
        Get
            Return CType(Me.xGauge.GaugeItems("xGaugeStatus"), DevComponents.Instrumentation.GaugeText)
        End Get
    End Property
    Private ReadOnly Property mMainLevelBar() As DevComponents.Instrumentation.GaugePointer
        Get
            Return CType(Me.mMainScale.Pointers("BarProduct"), DevComponents.Instrumentation.GaugePointer)
        End Get
    End Property


    Private ReadOnly Property mMainBackBar() As DevComponents.Instrumentation.GaugeSection
        Get
            Return CType(Me.mMainScale.Sections("Section1"), DevComponents.Instrumentation.GaugeSection)
        End Get
    End Property

    Private ReadOnly Property mMainFloatLine() As DevComponents.Instrumentation.GaugePointer
        Get
            Return CType(Me.mMainScale.Pointers("PointerFloatLine"), DevComponents.Instrumentation.GaugePointer)
        End Get
    End Property
    Private ReadOnly Property mMainFloat() As DevComponents.Instrumentation.GaugePointer
        Get
            Return CType(Me.mMainScale.Pointers("PointerFloat"), DevComponents.Instrumentation.GaugePointer)
        End Get
    End Property
    Private ReadOnly Property mMainFloatDirection() As DevComponents.Instrumentation.GaugePointer
        Get
            Return CType(Me.mMainScale.Pointers("PointerFloatDirection"), DevComponents.Instrumentation.GaugePointer)
        End Get
    End Property

    ''' <summary>
    ''' Shows the float line, float marker and direction arrow together with the float text,
    ''' skipping any pointer the lookup does not return.
    ''' </summary>
    Private Sub showMainFloat()
        If Me.mMainFloatLine Is Nothing = False Then
            Me.mMainFloatLine.Visible = True
        End If

        If Me.mMainFloat Is Nothing = False Then
            Me.mMainFloat.Visible = True
        End If

        If Me.mMainFloatDirection Is Nothing = False Then
            Me.mMainFloatDirection.Visible = True
        End If

        xFloatLevel.Visible = True
    End Sub
    ''' <summary>
    ''' Counterpart of showMainFloat: hides the same three pointers and the float text.
    ''' </summary>
    Private Sub hideMainFloat()
        If Me.mMainFloatLine Is Nothing = False Then
            Me.mMainFloatLine.Visible = False
        End If

        If Me.mMainFloat Is Nothing = False Then
            Me.mMainFloat.Visible = False
        End If

        If Me.mMainFloatDirection Is Nothing = False Then
            Me.mMainFloatDirection.Visible = False
        End If

        xFloatLevel.Visible = False
    End Sub

#End Region

    ''' <summary>
    ''' Disposal always goes through disposeMe, which sets mHalt and detaches events.
    ''' </summary>
    Private Sub UCLNGOneGaugeTank_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        disposeMe()
    End Sub

    ''' <summary>
    ''' Runs only at runtime. mLoaded is set after run, so a setObject that arrives before Load only
    ''' stores the objects and leaves binding to this call, while one arriving later binds at once.
    ''' </summary>
    Private Sub UCLNGOneGaugeTank_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Me.DesignMode Then
            Exit Sub
        End If

        _myEvent = MyHub.mModuleMain.mEvent
        run()
        mLoaded = True
    End Sub

    ''' <summary>
    ''' Enraf data change: redraws level and status, then the float.
    ''' </summary>
    Private Sub enrafGaugeEndEdit(ByVal sender As Object, ByVal e As EventArgs)
        If mHalt OrElse Me.IsDisposed Then
            Exit Sub
        End If

        If Me.InvokeRequired Then
            Dim d As New EventHandler(AddressOf enrafGaugeEndEdit)
            Me.BeginInvoke(d, New Object() {sender, e})
            Exit Sub
        End If

        Me.commGaugeChanged(sender, e)
        showDobber()
    End Sub

    ''' <summary>
    ''' LTD Modbus data change: the same two steps as the Enraf handler.
    ''' </summary>
    Private Sub ltdGaugeEndEdit(ByVal sender As Object, ByVal e As EventArgs)
        If mHalt OrElse Me.IsDisposed Then
            Exit Sub
        End If

        If Me.InvokeRequired Then
            Dim d As New EventHandler(AddressOf ltdGaugeEndEdit)
            Me.BeginInvoke(d, New Object() {sender, e})
            Exit Sub
        End If

        Me.commGaugeChanged(sender, e)
        showDobber()
    End Sub

    ''' <summary>
    ''' Float display. The pointers are hidden while the gauge says the float is not moving. While
    ''' it moves they are shown, and when a float height exists they are placed there with an arrow
    ''' chosen by direction (right images for up, left for down) and speed 1 to 3. Any other speed
    ''' keeps the previous arrow image. Example: moving up at speed 2 to 15.3 puts the marker at
    ''' 15.3 with the second right arrow.
    ''' </summary>
    Private Sub showDobber()
        If _CurrentGauge Is Nothing Then
            Exit Sub
        End If

        With _CurrentGauge
            If .mData.mFloatMoving = False Then
                hideMainFloat()
                Exit Sub
            End If

            showMainFloat()

            If .mData.fDobberLevel.HasValue = True Then
                mFloatLevel = .mData.fDobberLevel
                mMainFloatDirection.Value = .mData.fDobberLevel.Value

                If .mData.mFloatMoveUp = True Then
                    Select Case .mData.mFloatMoveSpeed
                        Case 1
                            Me.mMainFloatDirection.Image = My.Resources.r_FloatArrow_Right1_24
                        Case 2
                            Me.mMainFloatDirection.Image = My.Resources.r_FloatArrow_Right2_24
                        Case 3
                            Me.mMainFloatDirection.Image = My.Resources.r_FloatArrow_Right3_24
                    End Select
                Else
                    Select Case .mData.mFloatMoveSpeed
                        Case 1
                            Me.mMainFloatDirection.Image = My.Resources.r_FloatArrow_Left1_24
                        Case 2
                            Me.mMainFloatDirection.Image = My.Resources.r_FloatArrow_Left2_24
                        Case 3
                            Me.mMainFloatDirection.Image = My.Resources.r_FloatArrow_Left3_24
                    End Select
                End If

            End If
        End With

    End Sub

#End Region

#Region "实现接口:IUCRun"
    ''' <summary>
    ''' Set to true by Load after its first run; setObject reads it to decide whether to run at
    ''' once.
    ''' </summary>
    Public Property mLoaded As Boolean Implements IUCRun.mLoaded

    ''' <summary>
    ''' Full bind-and-draw sequence; it does nothing when there is no tank. Binding comes first, so
    ''' events raised while drawing are still handled. loadConfig sets the scale limits before any
    ''' bar value is written. Then come the draw for this gauge type, the product colour, the
    ''' remaining values and finally the task message.
    ''' </summary>
    Public Sub run() Implements IUCRun.run
        If _Tank Is Nothing Then
            Exit Sub
        End If

        bindEvent()
        loadConfig()

        ' Calls the same handler bindEvent attached for this gauge type, so the first draw matches
        ' later updates.
        If TypeOf _CurrentGauge Is GaugeEnraf Then
            enrafGaugeEndEdit(Me, EventArgs.Empty)
        ElseIf TypeOf _CurrentGauge Is GaugeModbusRTULTD Then
            ltdGaugeEndEdit(Me, EventArgs.Empty)
        Else
            commGaugeChanged(Me, EventArgs.Empty)
        End If

        _Tank_ProductChanged(Me, EventArgs.Empty)

        showOtherValue()


        ' A gauge already running a task shows a fixed prefix plus getMeasureInfo; otherwise the
        ' message is cleared and hidden.
        If Not _CurrentGauge Is Nothing AndAlso _CurrentGauge.mShowTaskInfo = True Then
            mGaugeAccessMessage.Visible = True
            mGaugeAccessMessage.Text = "正在执行" & _CurrentGauge.getMeasureInfo()
        Else
            mGaugeAccessMessage.Visible = False
            mGaugeAccessMessage.Text = String.Empty
        End If

    End Sub
#End Region

#Region "流向"

    ''' <summary>
    ''' Maps the tank's actual work state to the flow display: Receiving shows inflow, Delivering
    ''' shows outflow, and every other state hides it. The state comes from getRunStatusTruly, not
    ''' from the event, so run-state and refresh paths can call this with empty arguments.
    ''' </summary>
    Private Sub _Tank_FlowChanged(ByVal sender As Object, ByVal e As EventArgs)
        If Me.InvokeRequired Then
            Dim d As New EventHandler(AddressOf _Tank_FlowChanged)
            Me.BeginInvoke(d, New Object() {sender, e})
            Exit Sub
        End If

        Dim tTankStatus As EnumTankWorkState = _Tank.getRunStatusTruly
        Select Case tTankStatus
            Case EnumTankWorkState.Receiving
                showIn()
            Case EnumTankWorkState.Delivering
                showOut()
            Case Else
                hideFlow()
        End Select
    End Sub

    ''' <summary>
    ''' Run-state changes, including changes to their configuration, only affect the flow arrow
    ''' here.
    ''' </summary>
    Private Sub _Tank_RunStateChanged(ByVal sender As Object, ByVal e As TankWorkStateChangedEventArgs)
        _Tank_FlowChanged(sender, System.EventArgs.Empty)
    End Sub

#End Region

#Region " 产品 "

    ''' <summary>
    ''' Sets the product bar to the tank's product colour, marshalling to the UI thread like the
    ''' other handlers.
    ''' </summary>
    Private Sub _Tank_ProductChanged(ByVal sender As Object, ByVal e As EventArgs)
        If Me.InvokeRequired Then
            Dim d As New EventHandler(AddressOf _Tank_ProductChanged)
            Me.BeginInvoke(d, New Object() {sender, e})
            Exit Sub
        End If


        mProductColor = _Tank.mProductBarColor

    End Sub

#End Region

#Region "实现接口:IRunControl"
    ''' <summary>
    ''' Once true, handlers that check it exit at once. disposeMe sets it, and nothing in this class
    ''' sets it back.
    ''' </summary>
    Public Property mHalt As Boolean Implements IRunControl.mHalt

#End Region

End Class
