' Shows one tank's two pressure readings, P1 and vapour pressure (P3), on a pair of circular
' gauges next to a small tank view, and handles selection of that tile. Assigning a tank, or
' loading the control, calls run: it decides which gauges are visible, subscribes to the tank's
' value, status and config events, builds scales, safe-band sections and alarm marker labels from
' range settings, then paints current values. Value and status events repaint single readings.
' Config and alarm changes are sent to the UI thread and rebuild the scales or markers. Selection
' is shared with other tiles through a module-wide event. Disposal sets the halt flag and unhooks
' everything.
Imports DevComponents.Instrumentation
Imports DalnoLix.Entity
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.ShareModuleV201
''' <summary>
''' Implements ITankContainer so a host can hand it a tank through mTank, and raises eTankSelected
''' or eTankDoubleSelected with the tank's GID whenever the tile or its inner tank view is clicked.
''' </summary>
Public Class SmallTankPressView
    Implements ITankContainer


    Public Sub scaleTank(pSize As System.Drawing.SizeF)

    End Sub

    '####################################################################################################
    Public ReadOnly Property mSmallTankView As UCSmallTank
        Get
            Return xSmallTank
        End Get
    End Property

    ''' <summary>
    ''' Raised by single clicks on the tile or on the inner tank view, after setSelected has already
    ''' painted the tile as selected.
    ''' </summary>
    Public Event eTankSelected(sender As Object, e As TankEventArgs)
    Public Event eTankDoubleSelected(sender As Object, e As TankEventArgs)

    ''' <summary>
    ''' Backing field for mTank. Every handler checks it for Nothing, and disposeMe clears it.
    ''' </summary>
    Private _Tank As TankBase
    ''' <summary>
    ''' Setting a tank ignores Nothing and design mode. It unhooks the previous tank's events before
    ''' replacing it, and re-runs the full setup only once the control has loaded or mLoaded is set.
    ''' </summary>
    Public Property mTank As TankBase Implements ITankContainer.mTank
        Get
            Return _Tank
        End Get
        Set(value As TankBase)
            If Me.DesignMode OrElse value Is Nothing Then Exit Property
            ' breakEvent removes handlers from whatever _Tank holds, so it must run before the
            ' field is overwritten or the old tank would keep calling into this view.
            If _Tank IsNot Nothing Then breakEvent()
            _Tank = value
            mSmallTankView.mTank = _Tank
            ' Before Load this is skipped; the Load handler then calls run itself. So a tank
            ' assigned early is shown once, not twice.
            If _loaded OrElse mLoaded Then run()
        End Set
    End Property

    ''' <summary>
    ''' Tracks the highlight state so setSelected and lostSelected can return early when nothing
    ''' changes.
    ''' </summary>
    Private _isSelected As Boolean = False
    ''' <summary>
    ''' The back colour captured by run while the tile is not selected; lostSelected restores it, so
    ''' the selection blue is never saved as the default.
    ''' </summary>
    Private _defaultBackColor As Color


    ''' <summary>
    ''' Set only after the first run in the Load handler; from then on, a new tank assignment
    ''' triggers run at once.
    ''' </summary>
    Private _loaded As Boolean

    ''' <summary>
    ''' Set once by disposeMe. The value handlers and the config handler check it so late events do
    ''' nothing after teardown.
    ''' </summary>
    Private _disposed As Boolean = False
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Backing field for mHalt. While true, the value painters and bindControl return without
    ''' touching the gauges.
    ''' </summary>
    Private _halt As Boolean
    ''' <summary>
    ''' Setting this to true also detaches all event handlers. Setting it back to false does not
    ''' reattach them; that only happens through run or bindEvent.
    ''' </summary>
    Public Property mHalt As Boolean
        Get
            Return _halt
        End Get
        Set(value As Boolean)
            _halt = value
            If _halt Then breakEvent()
        End Set
    End Property
    ''' <summary>
    ''' Lets a host mark the control as loaded, so a tank assignment runs setup even if this
    ''' control's own Load event has not set _loaded.
    ''' </summary>
    Public Property mLoaded As Boolean

#Region "设置"


    ''' <summary>
    ''' Assigned in bindEvent and cleared in breakEvent and disposeMe, together with _myEvent.
    ''' </summary>
    Private WithEvents _GlobalEvent As GlobalEvent
    ''' <summary>
    ''' Declared WithEvents, so assigning it in bindEvent wires _myEvent_eSelectTank through its
    ''' Handles clause, and setting it to Nothing unwires it.
    ''' </summary>
    Private WithEvents _myEvent As MyEvent

    Private _TankName As String
    Private _TankLocation As System.Drawing.Point
    Private _TankSize As System.Drawing.Size


    '#####################################################################################################################

#End Region

    ''' <summary>
    ''' Paints P1 from the tank data. A missing value turns the state lamp grey. A present value
    ''' moves the pointer and the number, taking the value from the event args when they carry a
    ''' nullable Double and from the data field otherwise. The lamp is then grey if the status holds
    ''' noneValue, and green otherwise.
    ''' </summary>
    Private Sub showP1Value(sender As Object, e As EventArgs)
        ' Guards against events that arrive after halt or disposal, or before a tank is assigned.
        If mHalt OrElse _Tank Is Nothing OrElse _disposed Then Exit Sub
        Try
            If Not mTank Is Nothing Then
                With mTank.mData
                    If Not .fP1.HasValue Then
                        p1StateIndicator.BackColor.Color1 = Color.Silver
                        p1StateIndicator.BackColor.Color2 = Color.Gray
                    Else
                        ' Value-change events may carry the new reading directly, which can differ
                        ' from the field if the field is updated later; status events and direct
                        ' calls pass EventArgs.Empty and fall back to the field.
                        If TypeOf (e) Is DalnoLix.ShareModule.ValueEventArgs(Of Double?) Then
                            Dim ve = CType(e, DalnoLix.ShareModule.ValueEventArgs(Of Double?))
                            p1Pointer.Value = ve.mValue.Value
                            p1NumericIndicator.Value = ve.mValue.Value
                        Else
                            p1Pointer.Value = .fP1.Value
                            p1NumericIndicator.Value = .fP1.Value
                        End If
                        If .fP1StatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.noneValue) Then
                            p1StateIndicator.BackColor.Color1 = Color.Silver
                            p1StateIndicator.BackColor.Color2 = Color.Gray
                        Else
                            p1StateIndicator.BackColor.Color1 = Color.PaleGreen
                            p1StateIndicator.BackColor.Color2 = Color.DarkGreen
                        End If

                    End If

                End With
            End If
        Catch ex As Exception
            ' Failures are written through the frequent-error log, since this runs on every value
            ' change.
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "SmallTankView.showValue1", "SmallTankView.showValue1")
        End Try
    End Sub


    ''' <summary>
    ''' Same flow as showP1Value, but driven by the vapour pressure value and its status object and
    ''' painting the P3 gauge.
    ''' </summary>
    Private Sub showP3Value(sender As Object, e As EventArgs)
        If mHalt OrElse _Tank Is Nothing OrElse _disposed Then Exit Sub
        Try
            If Not mTank Is Nothing Then
                With mTank.mData
                    If Not .fVapourPres.HasValue Then
                        P3StateIndicator.BackColor.Color1 = Color.Silver
                        P3StateIndicator.BackColor.Color2 = Color.Gray
                    Else
                        If TypeOf (e) Is DalnoLix.ShareModule.ValueEventArgs(Of Double?) Then
                            Dim ve = CType(e, DalnoLix.ShareModule.ValueEventArgs(Of Double?))
                            P3Pointer.Value = ve.mValue.Value
                            P3NumericIndicator.Value = ve.mValue.Value

                        Else
                            P3Pointer.Value = .fVapourPres.Value
                            P3NumericIndicator.Value = .fVapourPres.Value
                        End If
                        If .fVapourPresStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.noneValue) Then
                            P3StateIndicator.BackColor.Color1 = Color.Silver
                            P3StateIndicator.BackColor.Color2 = Color.Gray
                        Else
                            P3StateIndicator.BackColor.Color1 = Color.PaleGreen
                            P3StateIndicator.BackColor.Color2 = Color.DarkGreen

                        End If
                    End If

                End With
            End If
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "SmallTankView.showValue3", "SmallTankView.showValue3")
        End Try
    End Sub

    ''' <summary>
    ''' Reads a numeric setting for the tank monitor module, passing zero typed as Double as the
    ''' third argument so the Double form of the proxy call is used.
    ''' </summary>
    Function getModuleSettingValue(pAppConfig As AppConfigProxy, pSettingName As String) As Double?
        Return pAppConfig.getModuleSettingValue(ExtendModuleEnum.tankMonitor, pSettingName, CType(0, Double))

    End Function
    ''' <summary>
    ''' Integer counterpart of getModuleSettingValue; the zero is typed Integer for the same reason.
    ''' </summary>
    Function getModuleSettingIntValue(pAppConfig As AppConfigProxy, pSettingName As String) As Integer
        Return pAppConfig.getModuleSettingValue(ExtendModuleEnum.tankMonitor, pSettingName, CType(0, Integer))
    End Function
    ''' <summary>
    ''' Builds both gauges from range data: scale limits, tick and label spacing, the full range
    ''' band, the low band from min to safe min, the high band from safe max to max, the over-time
    ''' value on the state lamp and the numeric display limits. It then redraws the alarm markers.
    ''' Any failure returns handleCancel, so callers skip painting values.
    ''' </summary>
    Private Function showBaseInfo() As HandleResult(Of String)
        Try
            Dim lAppConfig As New AppConfigProxy
            ' A range stored for this tank and key takes priority; module-wide settings named with
            ' the P3 prefix are only the fallback when none exists.
            Dim lP3Range = MyHub.mModuleMain.mTankFarm.getRangeByObjectAndKey(mTank.mGID, "fVapourPres")
            If lP3Range Is Nothing Then
                lP3Range = New DalnoLix.Entity.ETRangConfig
                Try
                    lP3Range.fMax = getModuleSettingValue(lAppConfig, "P3_MAX")
                    lP3Range.fSafeMax = getModuleSettingValue(lAppConfig, "P3_SAFE_MAX")
                    lP3Range.fSafeMin = getModuleSettingValue(lAppConfig, "P3_SAFE_MIN")
                    lP3Range.fMin = getModuleSettingValue(lAppConfig, "P3_MIN")
                    lP3Range.fOverTime = getModuleSettingIntValue(lAppConfig, "P3_OVERTIME")
                Catch ex As Exception
                    MyHub.mBase.mDebugLog.writerError(Me, ex, "配置文件错误，无法导入压力3范围配置值")
                    ' A settings read that throws ends setup here, before either gauge is touched,
                    ' and reports the reason to the caller.
                    Return New HandleResult(Of String)(EMHandleResult.handleCancel, "配置文件错误，无法导入压力3范围配置值")
                End Try
            End If

            ' P1 uses the same lookup, keyed on fP1, with the P1-prefixed settings as fallback.
            Dim lP1Range = MyHub.mModuleMain.mTankFarm.getRangeByObjectAndKey(mTank.mGID, "fP1")
            If lP1Range Is Nothing Then
                lP1Range = New DalnoLix.Entity.ETRangConfig
                Try
                    lP1Range.fMax = getModuleSettingValue(lAppConfig, "P1_MAX")
                    lP1Range.fSafeMax = getModuleSettingValue(lAppConfig, "P1_SAFE_MAX")
                    lP1Range.fSafeMin = getModuleSettingValue(lAppConfig, "P1_SAFE_MIN")
                    lP1Range.fMin = getModuleSettingValue(lAppConfig, "P1_MIN")
                    lP1Range.fOverTime = getModuleSettingIntValue(lAppConfig, "P1_OVERTIME")
                Catch ex As Exception
                    MyHub.mBase.mDebugLog.writerError(Me, ex, "配置文件错误，无法导入压力1范围配置值")
                    Return New HandleResult(Of String)(EMHandleResult.handleCancel, "配置文件错误，无法导入压力1范围配置值")
                End Try
            End If



            With p3Scale
                Dim lP3MajorMarksInterval As Double
                ' Intervals split the span into 5 major ticks, 20 minor ticks and 10 labels. For
                ' example min 0 and max 100 give major 20, minor 5 and labels 10. If either bound
                ' is Nothing, the nullable difference is Nothing and .Value throws, which lands in
                ' the outer Catch.
                lP3MajorMarksInterval = (CType(lP3Range.fMax - lP3Range.fMin, Double?) / 5).Value
                Dim lP3MinorMarksInterval As Double
                lP3MinorMarksInterval = (CType(lP3Range.fMax - lP3Range.fMin, Double?) / 20).Value
                Dim lP3LabelMarksInterval As Double
                lP3LabelMarksInterval = (CType(lP3Range.fMax - lP3Range.fMin, Double?) / 10).Value
                .MaxValue = lP3Range.fMax
                .MinValue = lP3Range.fMin
                .MajorTickMarks.Interval = lP3MajorMarksInterval
                .MinorTickMarks.Interval = lP3MinorMarksInterval
                .Labels.Interval = lP3LabelMarksInterval

                P3Range.StartValue = lP3Range.fMin
                P3Range.EndValue = lP3Range.fMax

                ' These two sections are the bands outside the safe window; the gap between
                ' SafeMin and SafeMax is left as the plain range.
                P3SectionMin.StartValue = lP3Range.fMin
                P3SectionMin.EndValue = lP3Range.fSafeMin

                P3SectionMax.StartValue = lP3Range.fSafeMax
                P3SectionMax.EndValue = lP3Range.fMax
                ' A missing over-time setting shows as 0 on the state lamp.
                P3StateIndicator.Value = If(lP3Range.fOverTime, 0)
                P3NumericIndicator.MaxValue = lP3Range.fMax
                P3NumericIndicator.MinValue = lP3Range.fMin
            End With
            '############################################
            With p1Scale

                Dim lP1MajorMarksInterval As Double
                lP1MajorMarksInterval = (CType(lP1Range.fMax - lP1Range.fMin, Double?) / 5).Value
                Dim lP1MinorMarksInterval As Double
                lP1MinorMarksInterval = (CType(lP1Range.fMax - lP1Range.fMin, Double?) / 20).Value
                Dim lP1LabelMarksInterval As Double
                lP1LabelMarksInterval = (CType(lP1Range.fMax - lP1Range.fMin, Double?) / 10).Value
                .MajorTickMarks.Interval = lP1MajorMarksInterval
                .MinorTickMarks.Interval = lP1MinorMarksInterval
                .Labels.Interval = lP1LabelMarksInterval
                .MaxValue = CDbl(lP1Range.fMax)
                .MinValue = CDbl(lP1Range.fMin)
                p1Range.StartValue = CDbl(lP1Range.fMin)
                p1Range.EndValue = CDbl(lP1Range.fMax)

                p1SectionMin.StartValue = CDbl(lP1Range.fMin)
                p1SectionMin.EndValue = CDbl(lP1Range.fSafeMin)

                p1SectionMax.StartValue = CDbl(lP1Range.fSafeMax)
                p1SectionMax.EndValue = CDbl(lP1Range.fMax)
                p1StateIndicator.Value = If(lP1Range.fOverTime, 0)
                p1NumericIndicator.MaxValue = CDbl(lP1Range.fMax)
                p1NumericIndicator.MinValue = CDbl(lP1Range.fMin)
            End With
            '##########################################


            _P3AlertTemplate = DirectCast(p3Scale.CustomLabels("LabelTemplate"), GaugeCustomLabel)
            ' The designer label named LabelTemplate is only a pattern for cloning alarm markers,
            ' so it stays hidden and each clone is made visible.
            _P3AlertTemplate.Visible = False

            _P1AlertTemplate = DirectCast(p1Scale.CustomLabels("LabelTemplate"), GaugeCustomLabel)
            _P1AlertTemplate.Visible = False
            ' These need the templates just fetched, which is why alertConfigChanged only redraws
            ' once a template is set.
            showP3AlertConfig()
            showP1AlertConfig()

            Return New HandleResult(Of String)(EMHandleResult.handleOK)
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "SmallTankPressView.showBaseInfo")
            Return New HandleResult(Of String)(EMHandleResult.handleCancel, ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Pattern label for P3 alarm markers, taken from the P3 scale in showBaseInfo and disposed in
    ''' disposeMe.
    ''' </summary>
    Private _P3AlertTemplate As GaugeCustomLabel
    ''' <summary>
    ''' Clones currently added to the P3 scale. It is kept so the next redraw can remove exactly
    ''' those labels and leave the designer's own labels in place.
    ''' </summary>
    Private _P3AlertList As List(Of GaugeCustomLabel)

    Private _P1AlertTemplate As GaugeCustomLabel
    Private _P1AlertList As List(Of GaugeCustomLabel)

    ''' <summary>
    ''' 绘制压力3继电器线
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub showP3AlertConfig()
        ' Removes the previous markers before adding new ones, so repeated config changes do not
        ' pile up duplicate labels.
        If Not _P3AlertList Is Nothing AndAlso _P3AlertList.Count > 0 Then

            For Each lLabel In _P3AlertList
                p3Scale.CustomLabels.Remove(lLabel)
            Next
            _P3AlertList.Clear()
        Else
            _P3AlertList = New List(Of GaugeCustomLabel)
        End If

        ' One marker is drawn per alarm defined on the vapour pressure property. Nothing or an
        ' empty list leaves the scale without markers.
        Dim lP3Alert = _Tank.getBaseAlertByProperty("fVapourPres")
        If Not lP3Alert Is Nothing AndAlso lP3Alert.Count > 0 Then
            For i = 0 To lP3Alert.Count - 1
                addP3Alert(lP3Alert(i), i)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Clones the template for one alarm and places it on the P3 scale at the dynamic alarm value
    ''' when set, or else at the configured value. It then records the clone for later removal.
    ''' </summary>
    Private Sub addP3Alert(pAlert As Base_Alarm, pAlertIndex As Integer)
        Dim lLabel = DirectCast(_P3AlertTemplate.Clone, GaugeCustomLabel)
        If pAlert.dynamicAlertValue IsNot Nothing Then
            lLabel.Value = pAlert.dynamicAlertValue
        Else
            lLabel.Value = pAlert.fAlertValue
        End If
        ' The name joins entity, value, type and list index as text, so two alarms with the same
        ' entity, value and type still get distinct names because their indexes differ.
        lLabel.Name = pAlert.fAlertEntity & pAlert.fAlertValue & pAlert.fAlertType & pAlertIndex
        lLabel.Visible = True
        p3Scale.CustomLabels.Add(lLabel)
        _P3AlertList.Add(lLabel)

    End Sub
    ''' <summary>
    ''' 绘制压力1继电器线
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub showP1AlertConfig()
        ' Same redraw as showP3AlertConfig, applied to the P1 scale, its list, and alarms on fP1.
        If Not _P1AlertList Is Nothing AndAlso _P1AlertList.Count > 0 Then

            For Each lLabel In _P1AlertList
                p1Scale.CustomLabels.Remove(lLabel)
            Next
            _P1AlertList.Clear()
        Else
            _P1AlertList = New List(Of GaugeCustomLabel)
        End If

        Dim lP1Alert = _Tank.getBaseAlertByProperty("fP1")
        If Not lP1Alert Is Nothing AndAlso lP1Alert.Count > 0 Then
            For i = 0 To lP1Alert.Count - 1
                addP1Alert(lP1Alert(i), i)
            Next
        End If
    End Sub

    ''' <summary>
    ''' P1 counterpart of addP3Alert, using the P1 template, scale and list.
    ''' </summary>
    Private Sub addP1Alert(pAlert As Base_Alarm, pAlertIndex As Integer)
        Dim lLabel = DirectCast(_P1AlertTemplate.Clone, GaugeCustomLabel)
        If pAlert.dynamicAlertValue IsNot Nothing Then
            lLabel.Value = pAlert.dynamicAlertValue
        Else
            lLabel.Value = pAlert.fAlertValue
        End If
        lLabel.Name = pAlert.fAlertEntity & pAlert.fAlertValue & pAlert.fAlertType & pAlertIndex
        lLabel.Visible = True
        p1Scale.CustomLabels.Add(lLabel)
        _P1AlertList.Add(lLabel)

    End Sub

    ''' <summary>
    ''' Empty string when no tank or no tank config is present, so callers never get Nothing.
    ''' </summary>
    Public ReadOnly Property mTankName As String
        Get
            If _Tank Is Nothing OrElse _Tank.mConfig Is Nothing Then Return ""
            Return _Tank.mConfig.fTankName
        End Get
    End Property

    Public ReadOnly Property mIsSelected As Boolean
        Get
            Return _isSelected

        End Get

    End Property

    ''' <summary>
    ''' Restores the colour captured by run. It does nothing when the tile is already unselected.
    ''' </summary>
    Public Sub lostSelected()
        If Not _isSelected Then Exit Sub
        _isSelected = False
        Me.BackColor = _defaultBackColor

    End Sub

    ''' <summary>
    ''' Paints the tile blue. The early exit keeps repeated selection events from doing extra work.
    ''' </summary>
    Public Sub setSelected()
        If _isSelected Then Exit Sub
        _isSelected = True
        Me.BackColor = Color.Blue

    End Sub

    ''' <summary>
    ''' Runs teardown when the control is disposed, except in the designer, where no tank or events
    ''' were set up.
    ''' </summary>
    Private Sub SmallTankView_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        If Me.DesignMode Then Exit Sub
        disposeMe()
    End Sub


    ''' <summary>
    ''' First full setup happens here. Setting _loaded afterwards means a tank assigned before Load
    ''' is only set up by this call.
    ''' </summary>
    Private Sub SmallTankView_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Me.DesignMode Then Exit Sub
        run()
        _loaded = True


    End Sub


    ''' <summary>
    ''' Forwards the GID reported by the inner tank view, which may differ from mTank's if the two
    ''' ever disagree.
    ''' </summary>
    Private Sub e_Click(ByVal sender As Object, ByVal e As TankEventArgs) Handles xSmallTank.eTankSelected
        setSelected()
        RaiseEvent eTankSelected(Me, New TankEventArgs(e.mTankGID))
    End Sub
    ''' <summary>
    ''' Handles clicks on the tile itself. It reads mTank.mGID, so it expects a tank to be assigned.
    ''' </summary>
    Private Sub e2_Click(sender As Object, e As EventArgs) Handles Me.Click
        setSelected()
        RaiseEvent eTankSelected(Me, New TankEventArgs(mTank.mGID))
    End Sub
    ''' <summary>
    ''' Tank config changes can arrive on any thread. The call is re-posted to the UI thread, then
    ''' scales are rebuilt and, only if that succeeds, both readings are repainted.
    ''' </summary>
    Private Sub _Tank_eConfigChanged(sender As Object, e As TankBaseChangedEventArgs)
        If Me.IsDisposed OrElse Not Me.Visible OrElse _disposed Then Exit Sub
        If Me.InvokeRequired Then
            Dim d As New _Tank_eBaseChangedCaller(AddressOf _Tank_eConfigChanged)
            Me.BeginInvoke(d, New Object() {sender, e})
        Else
            ' A failed rebuild leaves the gauges as they were instead of painting values on
            ' half-configured scales.
            If showBaseInfo.mResult = EMHandleResult.handleOK Then
                showP1Value(sender, EventArgs.Empty)
                showP3Value(sender, EventArgs.Empty)
            End If

        End If
    End Sub
    ''' <summary>
    ''' Delegate type used to re-post _Tank_eConfigChanged through BeginInvoke with its original
    ''' arguments.
    ''' </summary>
    Private Delegate Sub _Tank_eBaseChangedCaller(sender As Object, e As TankBaseChangedEventArgs)


    ''' <summary>
    ''' Reacts to a tank being selected anywhere in the module. It ignores its own announcement, a
    ''' missing sender and hidden or disposed tiles, marshals to the UI thread, then highlights
    ''' itself if the GID matches its tank and clears its highlight otherwise.
    ''' </summary>
    Private Sub _myEvent_eSelectTank(sender As Object, e As TwoEventArgs(Of Guid, String)) Handles _myEvent.eSelectTank

        ' The empty branch deliberately does nothing for these cases; without the self check, the
        ' tile that raised the event would process its own announcement.
        If sender Is Nothing OrElse Me.Equals(sender) OrElse Me.IsDisposed OrElse Not Me.Visible Then


        ElseIf Me.InvokeRequired Then
            ' State is checked again just before posting, since it may change between the first
            ' test and the marshalling.
            If Not Me.Visible OrElse Me.IsDisposed Then Exit Sub
            Dim d As New EventHandler(Of TwoEventArgs(Of Guid, String))(AddressOf _myEvent_eSelectTank)
            Me.BeginInvoke(d, New Object() {sender, e})
        Else
            ' A Nothing argument is ignored, so a selection broadcast with no payload leaves the
            ' current highlight unchanged.
            If e Is Nothing Then
            ElseIf e.m1 = mTank.mGID Then
                setSelected()
            Else
                lostSelected()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Double clicks on the tile or its tank panel select it and raise eTankDoubleSelected with the
    ''' assigned tank's GID.
    ''' </summary>
    Private Sub e_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick, xPanelTank.DoubleClick
        setSelected()
        RaiseEvent eTankDoubleSelected(Me, New TankEventArgs(mTank.mGID))
    End Sub
    Private Sub UcSmallTank_eTankDoubleSelected(sender As Object, e As TankEventArgs) Handles xSmallTank.eTankDoubleSelected
        setSelected()
        RaiseEvent eTankDoubleSelected(Me, New TankEventArgs(mTank.mGID))
    End Sub
    Private Sub TableLayoutPanel1_Click(sender As Object, e As EventArgs)
        setSelected()

        RaiseEvent eTankSelected(Me, New TankEventArgs(mTank.mGID))
    End Sub
    ''' <summary>
    ''' Attaches the module event hubs, the tank's config, value and status events, and the alarm
    ''' module's config event. Each call adds handlers, so breakEvent should run before calling it
    ''' again for the same tank.
    ''' </summary>
    Public Sub bindEvent()
        _myEvent = MyHub.mModuleMain.mEvent
        _GlobalEvent = MyHub.mBase.mGlobalEvent
        If _Tank IsNot Nothing Then

            ' The value and status events of each reading share one painter, so both kinds of
            ' change repaint the whole reading.
            AddHandler _Tank.eConfigChanged, AddressOf _Tank_eConfigChanged
            AddHandler _Tank.mData.fP1StatusX.eStatusChanged, AddressOf showP1Value
            AddHandler _Tank.mData.fP1StatusX.eValueChanged, AddressOf showP1Value
            AddHandler _Tank.mData.fVapourPresStatusX.eStatusChanged, AddressOf showP3Value
            AddHandler _Tank.mData.fVapourPresStatusX.eValueChanged, AddressOf showP3Value

        End If
        ' The alarm module may not exist; only then is its config event skipped.
        If Not MyHub.mModuleMain.mAlert Is Nothing Then
            AddHandler MyHub.mModuleMain.mAlert.eConfigChanged, AddressOf alertConfigChanged
        End If
    End Sub

    ''' <summary>
    ''' Mirror of bindEvent. Clearing the WithEvents fields also drops their Handles wiring.
    ''' </summary>
    Public Sub breakEvent()
        _myEvent = Nothing
        _GlobalEvent = Nothing
        If _Tank IsNot Nothing Then

            RemoveHandler _Tank.eConfigChanged, AddressOf _Tank_eConfigChanged
            ' Data may already be gone on a torn-down tank. The config handler is still removed,
            ' but the value handlers are skipped.
            If Not _Tank.mData Is Nothing Then
                RemoveHandler _Tank.mData.fP1StatusX.eStatusChanged, AddressOf showP1Value
                RemoveHandler _Tank.mData.fP1StatusX.eValueChanged, AddressOf showP1Value
                RemoveHandler _Tank.mData.fVapourPresStatusX.eStatusChanged, AddressOf showP3Value
                RemoveHandler _Tank.mData.fVapourPresStatusX.eValueChanged, AddressOf showP3Value
            End If

        End If
        If Not MyHub.mModuleMain.mAlert Is Nothing Then RemoveHandler MyHub.mModuleMain.mAlert.eConfigChanged, AddressOf alertConfigChanged
    End Sub

    ''' <summary>
    ''' Alarm config changes are marshalled to the UI thread, and each gauge's markers are redrawn
    ''' only once showBaseInfo has fetched its template.
    ''' </summary>
    Private Sub alertConfigChanged(sender As Object, e As EventArgs)
        If Me.InvokeRequired Then
            Dim d As New EventHandler(AddressOf alertConfigChanged)
            Me.BeginInvoke(d, New Object() {sender, e})
        Else
            If _P1AlertTemplate IsNot Nothing Then showP1AlertConfig()
            If _P3AlertTemplate IsNot Nothing Then showP3AlertConfig()
        End If
    End Sub

    ''' <summary>
    ''' Tears the view down once: halts painting, detaches events, disposes the tank view and both
    ''' gauges, drops marker lists and templates, and clears every reference so late callbacks find
    ''' Nothing.
    ''' </summary>
    Public Sub disposeMe()
        If _disposed Then Exit Sub
        ' Setting mHalt already calls breakEvent through its setter; the explicit call below runs
        ' again after _disposed is set.
        mHalt = True
        _disposed = True
        breakEvent()
        ' Child controls are disposed here because this may run from the Disposed handler, after
        ' the container has begun releasing them.
        If Not xSmallTank Is Nothing Then xSmallTank.Dispose()
        If Not xP1 Is Nothing Then xP1.Dispose()
        If Not xP3 Is Nothing Then xP3.Dispose()
        If Not _P3AlertList Is Nothing Then
            _P3AlertList.Clear()
        End If
        If Not _P3AlertTemplate Is Nothing Then
            _P3AlertTemplate.Dispose()
        End If

        If Not _P1AlertList Is Nothing Then
            _P1AlertList.Clear()
        End If
        If Not _P1AlertTemplate Is Nothing Then
            _P1AlertTemplate.Dispose()
        End If
        _P3AlertTemplate = Nothing
        _P3AlertList = Nothing
        _P1AlertTemplate = Nothing
        _P1AlertList = Nothing
        xP1 = Nothing
        xP3 = Nothing
        xSmallTank = Nothing
        _GlobalEvent = Nothing
        _myEvent = Nothing
        _Tank = Nothing
    End Sub

    ''' <summary>
    ''' Full setup sequence: save the default colour, choose visible gauges, hook events, build
    ''' scales and markers, then paint values. Values are painted only if the build succeeded,
    ''' because they depend on scale limits set there.
    ''' </summary>
    Public Sub run()
        ' Skipped while selected so the blue highlight is not captured as the colour to restore.
        If Not _isSelected Then _defaultBackColor = Me.BackColor()
        bindControl()
        bindEvent()
        If showBaseInfo.mResult = EMHandleResult.handleOK Then
            showP1Value(Me, EventArgs.Empty)
            showP3Value(Me, EventArgs.Empty)
        End If
    End Sub
    ''' <summary>
    ''' Decides which gauges are visible from the tank's main gauge and sets the P3 base pointer to
    ''' the global air pressure. It returns handleFail without changes while halted.
    ''' </summary>
    Private Function bindControl() As HandleResult(Of String)
        If mHalt Then Return New HandleResult(Of String)(EMHandleResult.handleFail)
        Dim lGauge = _Tank.mMainGauge

        ' For this gauge type, visibility comes from bit flags in its config; a measure type
        ' holding both flags shows both gauges.
        If TypeOf lGauge Is GaugeEnraf Then
            If (lGauge.mConfig.fPressMeasureType And EnumTankMonitor.EnumPressMeasureType.P1) > 0 Then
                P1Visible = True
            Else
                P1Visible = False
            End If
            If (lGauge.mConfig.fPressMeasureType And EnumTankMonitor.EnumPressMeasureType.P3) > 0 Then
                P3Visible = True
            Else
                P3Visible = False
            End If

        Else
            ' For other gauge types, each gauge is shown only if the device reports that value
            ' type. A missing gauge hides both.
            If lGauge IsNot Nothing AndAlso lGauge.haveGaugeValue(DalnoLix.ShareModule.EnumGaugeValueType.罐内压力1) Then
                P1Visible = True
            Else
                P1Visible = False
            End If
            If lGauge IsNot Nothing AndAlso lGauge.haveGaugeValue(DalnoLix.ShareModule.EnumGaugeValueType.罐内蒸汽空气压力) Then
                P3Visible = True
            Else
                P3Visible = False
            End If

        End If

        ' The second P3 pointer marks ambient air pressure on the same scale, for reference
        ' against the vapour reading.
        P3BasePress.Value = MyHub.mBase.mGlobalProperty.airPressure
        Return New HandleResult(Of String)(EMHandleResult.handleOK)

    End Function

#Region "压力3设置"
    ''' <summary>
    ''' Lookups by designer-assigned names. Renaming an item in the gauge designer breaks these
    ''' properties and everything that uses them.
    ''' </summary>
    Private ReadOnly Property p3Scale As GaugeCircularScale
        Get
            Return xP3.CircularScales("Scale1")
        End Get
    End Property
    Private ReadOnly Property P3Pointer As GaugePointer
        Get
            Return p3Scale.Pointers("Pointer1")
        End Get
    End Property
    Private ReadOnly Property P3BasePress As GaugePointer
        Get
            Return p3Scale.Pointers("Pointer2")
        End Get
    End Property
    Private ReadOnly Property P3Range As GaugeRange
        Get
            Return p3Scale.Ranges("Range1")
        End Get
    End Property

    Private ReadOnly Property P3SectionMin As GaugeSection
        Get
            Return p3Scale.Sections("SectionMin")
        End Get
    End Property
    Private ReadOnly Property P3SectionMax As GaugeSection
        Get
            Return p3Scale.Sections("SectionMax")
        End Get
    End Property

    Private ReadOnly Property P3NumericIndicator As NumericIndicator
        Get
            Return xP3.GaugeItems("NumericIndicator1")
        End Get
    End Property
    Private ReadOnly Property P3GaugeText As GaugeText
        Get
            Return xP3.GaugeItems("xName")
        End Get
    End Property

    Private ReadOnly Property P3StateIndicator As StateIndicator
        Get
            Return xP3.GaugeItems("StateIndicator1")
        End Get
    End Property
    ''' <summary>
    ''' Hides or shows scale, number and state lamp together; the getter reads only the scale.
    ''' </summary>
    Private Property P3Visible As Boolean
        Get
            Return p3Scale.Visible

        End Get
        Set(value As Boolean)
            ' Hiding the scale alone would leave the number and lamp showing for a reading the
            ' device does not supply.
            p3Scale.Visible = value
            P3NumericIndicator.Visible = value
            P3StateIndicator.Visible = value
        End Set
    End Property
#End Region

#Region "压力1控件设置"
    ''' <summary>
    ''' P1 lookups follow the same naming as the P3 region, against the second gauge control.
    ''' </summary>
    Private ReadOnly Property p1Scale As GaugeCircularScale
        Get
            Return xP1.CircularScales("Scale1")
        End Get
    End Property
    Private ReadOnly Property p1Pointer As GaugePointer
        Get
            Return p1Scale.Pointers("Pointer1")
        End Get
    End Property

    Private ReadOnly Property p1Range As GaugeRange
        Get
            Return p1Scale.Ranges("Range1")
        End Get
    End Property

    Private ReadOnly Property p1SectionMin As GaugeSection
        Get
            Return p1Scale.Sections("SectionMin")
        End Get
    End Property
    Private ReadOnly Property p1SectionMax As GaugeSection
        Get
            Return p1Scale.Sections("SectionMax")
        End Get
    End Property
    Private ReadOnly Property p1NumericIndicator As NumericIndicator
        Get
            Return xP1.GaugeItems("NumericIndicator1")
        End Get
    End Property
    Private ReadOnly Property p1GaugeText As GaugeText
        Get
            Return xP1.GaugeItems("xName")
        End Get
    End Property
    Private ReadOnly Property p1StateIndicator As StateIndicator
        Get
            Return xP1.GaugeItems("StateIndicator1")
        End Get
    End Property
    ''' <summary>
    ''' Same grouped visibility as P3Visible, for the P1 gauge items.
    ''' </summary>
    Private Property P1Visible As Boolean
        Get
            Return p1Scale.Visible

        End Get
        Set(value As Boolean)
            p1Scale.Visible = value
            p1NumericIndicator.Visible = value
            p1StateIndicator.Visible = value
        End Set
    End Property
#End Region

End Class
