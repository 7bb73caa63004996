' A WinForms user control that shows an LNG tank as several linear scales on one gauge: a main
' level scale, a second scale, an LTD scale and an alarm scale, each with a product bar and
' optional float pointers. Tank and gauge events arrive on any thread. Each handler re-posts
' itself to the UI thread with BeginInvoke and then copies readings into the scales, readouts and
' one row of xGaugeListView. Nothing is drawn until the Load handler has run run() and set
' mLoaded. The mHalt flag set by disposeMe makes queued callbacks exit. Selection is kept in step
' across controls through a module-wide select-tank event keyed by the tank GID.
Imports System.Threading
Imports DevComponents.Instrumentation

Imports DalnoLix.Entity
Imports DalnoLix.TankMonitor

Partial Public Class UCLNGTank
    Inherits UserControl
    Implements ITankContainer, IUCRun

    ''' <summary>
    ''' The scale is looked up by name in xGauge.LinearScales on every access, so it is never
    ''' cached, and the names must match those given in the designer.
    ''' </summary>
    Private ReadOnly Property mMainScale() As GaugeScale
        Get
            Return xGauge.LinearScales.Item("ScaleMain")
        End Get
    End Property

    ''' <summary>
    ''' The level bar is written by mainGaugeChanged, which moves it to 0 when the gauge reports no
    ''' level.
    ''' </summary>
    Private ReadOnly Property mMainLevelBar() As GaugePointer
        Get
            Return mMainScale.Pointers.Item("BarProduct")
        End Get
    End Property

    Private ReadOnly Property mMainBackBar() As GaugeSection
        Get
            Return mMainScale.Sections.Item("Section1")
        End Get
    End Property
    ''' <summary>
    ''' 主浮子针
    ''' </summary>
    Private ReadOnly Property mMainFloatLine() As GaugePointer
        Get
            Return mMainScale.Pointers.Item("PointerFloatLine")
        End Get
    End Property
    ''' <summary>
    ''' 主浮子针
    ''' </summary>
    Private ReadOnly Property mMainFloat() As GaugePointer
        Get
            Return mMainScale.Pointers.Item("PointerFloat")
        End Get
    End Property
    ''' <summary>
    ''' 主浮子方向针
    ''' </summary>
    Private ReadOnly Property mMainFloatDirection() As GaugePointer
        Get
            Return mMainScale.Pointers.Item("PointerFloatDirection")
        End Get
    End Property
    ''' <summary>
    ''' 显示主浮子针，只有具有主浮子的罐才有效
    ''' </summary>
    Private Sub showMainFloat()
        ' Each pointer is checked for Nothing before its visibility is changed, while the
        ' xMainFloat readout is toggled with no check.
        If mMainFloatLine IsNot Nothing Then mMainFloatLine.Visible = True

        If mMainFloat IsNot Nothing Then mMainFloat.Visible = True

        If mMainFloatDirection IsNot Nothing Then mMainFloatDirection.Visible = True

        xMainFloat.Visible = True
    End Sub
    ''' <summary>
    ''' 隐藏主浮子针，只有具有主浮子的罐才有效
    ''' </summary>
    Private Sub hideMainFloat()
        If mMainFloatLine IsNot Nothing Then mMainFloatLine.Visible = False

        If mMainFloat IsNot Nothing Then mMainFloat.Visible = False

        If mMainFloatDirection IsNot Nothing Then mMainFloatDirection.Visible = False

        xMainFloat.Visible = False
    End Sub

    ''' <summary>
    ''' The LTD scale uses the same pointer and section names as the main scale, which is why each
    ''' pointer is resolved through its own scale first.
    ''' </summary>
    Private ReadOnly Property mLTDScale() As GaugeScale
        Get
            Return xGauge.LinearScales.Item("ScaleLTD")
        End Get
    End Property

    Private ReadOnly Property mLTDLevelBar() As GaugePointer
        Get
            Return mLTDScale.Pointers.Item("BarProduct")
        End Get
    End Property

    Private ReadOnly Property mLTDBackBar() As GaugeSection
        Get
            Return mLTDScale.Sections.Item("Section1")
        End Get
    End Property
    ''' <summary>
    ''' lto浮子针
    ''' </summary>
    Private ReadOnly Property mLTDFloatLine() As GaugePointer
        Get
            Return mLTDScale.Pointers.Item("PointerFloatLine")
        End Get
    End Property
    ''' <summary>
    ''' lto浮子针
    ''' </summary>
    Private ReadOnly Property mLTDFloat() As GaugePointer
        Get
            Return mLTDScale.Pointers.Item("PointerFloat")
        End Get
    End Property
    ''' <summary>
    ''' lto浮子方向针
    ''' </summary>
    Private ReadOnly Property mLTDFloatDirection() As GaugePointer
        Get
            Return mLTDScale.Pointers.Item("PointerFloatDirection")
        End Get
    End Property
    ''' <summary>
    ''' 显示lto浮子针，只有具有lto浮子的罐才有效
    ''' </summary>
    Private Sub showLTDFloat()
        If mLTDFloatLine IsNot Nothing Then mLTDFloatLine.Visible = True

        If mLTDFloat IsNot Nothing Then mLTDFloat.Visible = True

        If mLTDFloatDirection IsNot Nothing Then mLTDFloatDirection.Visible = True

        xLTDFloat.Visible = True
    End Sub
    ''' <summary>
    ''' 隐藏lto浮子针，只有具有lto浮子的罐才有效
    ''' </summary>
    Private Sub hideLTDFloat()
        If mLTDFloatLine IsNot Nothing Then mLTDFloatLine.Visible = False

        If mLTDFloat IsNot Nothing Then mLTDFloat.Visible = False

        If mLTDFloatDirection IsNot Nothing Then mLTDFloatDirection.Visible = False

        xLTDFloat.Visible = False
    End Sub
    ''' <summary>
    ''' The second scale follows the same lookup pattern as the main and LTD scales.
    ''' </summary>
    Private ReadOnly Property mSecondScale() As GaugeScale
        Get
            Return xGauge.LinearScales.Item("ScaleSecond")
        End Get
    End Property

    Private ReadOnly Property mSecondLevelBar() As GaugePointer
        Get
            Return mSecondScale.Pointers.Item("BarProduct")
        End Get
    End Property

    Private ReadOnly Property mSecondBackBar() As GaugeSection
        Get
            Return mSecondScale.Sections.Item("Section1")
        End Get
    End Property

    ''' <summary>
    ''' 第二浮子针
    ''' </summary>
    Private ReadOnly Property mSecondFloatLine() As GaugePointer
        Get
            Return mSecondScale.Pointers.Item("PointerFloatLine")
        End Get
    End Property
    ''' <summary>
    ''' 第二浮子针
    ''' </summary>
    Private ReadOnly Property mSecondFloat() As GaugePointer
        Get
            Return mSecondScale.Pointers.Item("PointerFloat")
        End Get
    End Property
    ''' <summary>
    ''' 第二浮子方向针
    ''' </summary>
    Private ReadOnly Property mSecondFloatDirection() As GaugePointer
        Get
            Return mSecondScale.Pointers.Item("PointerFloatDirection")
        End Get
    End Property
    ''' <summary>
    ''' 显示第二浮子针，只有具有第二浮子的罐才有效
    ''' </summary>
    Private Sub showSecondFloat()
        If mSecondFloatLine IsNot Nothing Then mSecondFloatLine.Visible = True

        If mSecondFloat IsNot Nothing Then mSecondFloat.Visible = True

        If mSecondFloatDirection IsNot Nothing Then mSecondFloatDirection.Visible = True

    End Sub
    ''' <summary>
    ''' 隐藏第二浮子针，只有具有第二浮子的罐才有效
    ''' </summary>
    Private Sub hideSecondFloat()
        If mSecondFloatLine IsNot Nothing Then mSecondFloatLine.Visible = False

        If mSecondFloat IsNot Nothing Then mSecondFloat.Visible = False

        If mSecondFloatDirection IsNot Nothing Then mSecondFloatDirection.Visible = False
        ' Hiding also hides the xSecondFloat readout together with the pointers.
        xSecondFloat.Visible = False

    End Sub

    ''' <summary>
    ''' The alarm scale is resolved by name, the same way as the other three scales.
    ''' </summary>
    Private ReadOnly Property mAlarmScale() As GaugeScale
        Get
            Return xGauge.LinearScales.Item("ScaleAlarm")
        End Get
    End Property

    Private ReadOnly Property mAlarmLevelBar() As GaugePointer
        Get
            Return mAlarmScale.Pointers.Item("BarProduct")
        End Get
    End Property

    Private ReadOnly Property mAlarmBackBar() As GaugeSection
        Get
            Return mAlarmScale.Sections.Item("Section1")
        End Get
    End Property
    ''' <summary>
    ''' The _isSelected guard makes repeated calls harmless, and deselecting restores
    ''' _defaultBackColor.
    ''' </summary>
    Public Sub lostSelected()
        If _isSelected Then
            _isSelected = False
            BackColor = _defaultBackColor
        End If

    End Sub

    ''' <summary>
    ''' Selection is shown only as a LightBlue background, set once while _isSelected is False.
    ''' </summary>
    Public Sub setSelected()
        If _isSelected = False Then
            _isSelected = True
            BackColor = Color.LightBlue
        End If

    End Sub
    ''' <summary>
    ''' The control marks itself selected first and then raises the local event. It next raises the
    ''' module-wide event with Me as sender, which _myEvent_eSelectTank on this same control ignores
    ''' because it is already selected.
    ''' </summary>
    Private Sub raiseEventSeleted(ByVal pEvent As TankEventArgs)
        setSelected()
        'raise current event

        RaiseEvent eTankSelected(Me, pEvent)

        '这里要与其它的容器事件区别开来，因为它在MainView里被订阅
        mModuleMain.mEvent.raiseEventSelectTank(Me, mTank.mGID, mTank.mTankName)
    End Sub
    ''' <summary>
    ''' The tank that supplies every reading and setting shown here. Assigning a new tank after load
    ''' re-runs the setup.
    ''' </summary>
    Public Property mTank() As TankBase Implements ITankContainer.mTank
        Get
            Return _Tank
        End Get
        Set(ByVal value As TankBase)
            ' In design mode, or when given Nothing, the setter returns early and the previous
            ' tank stays in place.
            If Me.DesignMode Then Exit Property
            If value Is Nothing Then Exit Property

            ' The old tank's events are broken before it is replaced, so its handlers stop writing
            ' into this control.
            If _Tank IsNot Nothing Then
                breakEvent()
            End If
            _Tank = value

            ' Before Load the tank is only stored. UCLNGTank_Load calls run later and then sets
            ' mLoaded.
            If mLoaded Then run()
        End Set
    End Property
    ''' <summary>
    ''' Copies height limits and the flow range from the tank into the display, then rebuilds the
    ''' level alert labels. The template label must be taken before showLevelAlertConfig runs,
    ''' because addLevelAlert clones it.
    ''' </summary>
    Private Sub loadConfig()
        If Me.DesignMode Then Exit Sub
        hideFlow()
        showBaseInfo()
        mHeightMaxValue = mTank.mTankHeight
        mHeightMinValue = 0
        mHeightSafeMaxValue = mTank.mTankMaxSafeHeight
        mHeightSafeMinValue = mTank.mTankMinSafeHeight
        Dim vFlowMaxValue, vFlowMinValue As Double
        vFlowMaxValue = _Tank.mConfig.fMaxVolumeFlow
        vFlowMinValue = _Tank.mConfig.fMinVolumeFlow

        mFlowNumber.MaxValue = vFlowMaxValue
        mFlowNumber.MinValue = vFlowMinValue

        'get template 
        _LevelAlertTemplate = mMainScale.CustomLabels.Item("LabelTemplate")
        ' The template stays hidden. Only its clones appear on the scale.
        _LevelAlertTemplate.Visible = False

        showLevelAlertConfig()
    End Sub

    ''' <summary>
    ''' Removes the labels added on the last build, tracked in _LevelAlertList, before adding new
    ''' ones, so a rebuild never duplicates labels. The template is never in that list, so it
    ''' survives. For example, three fLevel alerts produce three cloned labels with indexes 0, 1 and
    ''' 2.
    ''' </summary>
    Private Sub showLevelAlertConfig()
        If _LevelAlertList IsNot Nothing AndAlso _LevelAlertList.Count > 0 Then
            For Each vLabel As GaugeCustomLabel In _LevelAlertList
                mMainScale.CustomLabels.Remove(vLabel)
            Next
            _LevelAlertList.Clear()
        Else
            _LevelAlertList = New List(Of GaugeCustomLabel)
        End If
        '----------SHOW MainScale Lable
        Dim vTankAlertList As List(Of Base_Alarm) = _Tank.getBaseAlertByProperty("fLevel")

        ' When the tank has no fLevel alerts the list stays empty and the main scale shows no
        ' alert labels.
        If vTankAlertList IsNot Nothing AndAlso vTankAlertList.Count > 0 Then
            For i As Integer = 0 To vTankAlertList.Count - 1
                addLevelAlert(vTankAlertList(i), i)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Each alert becomes a visible clone of the template, placed at the alert value and captioned
    ''' with the alert type text.
    ''' </summary>
    Private Sub addLevelAlert(ByVal pAlert As Base_Alarm, ByVal pAlertIndex As Integer)
        Dim vAlertLabel As GaugeCustomLabel = _LevelAlertTemplate.Clone
        vAlertLabel.Value = pAlert.fAlertValue
        ' The loop index is appended to the name, so two alerts with the same entity, value and
        ' type still get different label names.
        vAlertLabel.Name = pAlert.fAlertEntity & pAlert.fAlertValue & pAlert.fAlertType & pAlertIndex
        vAlertLabel.Visible = True
        vAlertLabel.Text = pAlert.mAlertTypeText
        mMainScale.CustomLabels.Add(vAlertLabel)
        _LevelAlertList.Add(vAlertLabel)
    End Sub
 
    ''' <summary>
    ''' show gauge value except Level  information
    '''  doesn't show volume at the small tank
    ''' </summary>
    Private Sub showOtherValue()
        ' mHalt is checked before marshaling, so refreshes queued after disposeMe do nothing.
        If mHalt Then Exit Sub
        If Me.IsDisposed Then Exit Sub
        If Me.InvokeRequired Then

            Dim d As New showValueHandler(AddressOf showOtherValue)
            ' BeginInvoke returns at once. The call that runs later on the UI thread repeats the
            ' tank, mLoaded and disposal checks, because state may have changed in the meantime.
            Me.BeginInvoke(d, Nothing)
        Else
            If _Tank Is Nothing Then Exit Sub

            If mLoaded = False Then Exit Sub
            If Me.IsDisposed Then Exit Sub

            ' A failing refresh is written to the debug log instead of propagating out of the
            ' UI-thread callback.
            Try

                showBaseInfo()

                showTankConnectionStatus()

                showAlertStatus(Me, EventArgs.Empty)
                '显示仪表读取信息
                showGaugeAccessMessage()

            Catch ex As Exception
                mBase.mDebugLog.writerError("SmallTankView.showValue1", ex)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Called from loadConfig, showOtherValue and config-change events, so the name, product text
    ''' and bar colour follow tank edits.
    ''' </summary>
    Private Sub showBaseInfo()
        mTankName = mTank.mTankShowName
        xProduct.Text = _Tank.mProductName
        mProductColor = _Tank.mProductBarColor
    End Sub
    ''' <summary>
    ''' Hidden or disposed controls skip gauge mission reports entirely.
    ''' </summary>
    Private Sub gauge_eMissionExecute(ByVal sender As Object, ByVal e As GaugeMissionEventArgs)
        If Me.DesignMode OrElse Me.IsDisposed = True OrElse Me.Visible = False Then Exit Sub
        If Me.InvokeRequired Then
            Dim d As New _gauge_estatusChangedCaller(AddressOf gauge_eMissionExecute)
            Me.BeginInvoke(d, New Object() {sender, e})
        Else
            '----下面增加对仪表执行报告的处理,目前只设定一个消息，如果有其它的消息再改为TreeView结构
            Me.mGaugeAccessMessage.Text = e.mInfo
            ' Progress-type missions show the message: measureProgress, ltdProfileLoad,
            ' levelMeasure, manualCommandMeasure, ltdModeChanged and ltdTopScan. measureHalt, and
            ' any mission not listed, hides it.
            Select Case e.mGaugeMission
                Case DalnoLix.ShareModule.EnumGaugeMission.measureProgress
                    mGaugeAccessMessage.Visible = True
                Case DalnoLix.ShareModule.EnumGaugeMission.ltdProfileLoad
                    mGaugeAccessMessage.Visible = True
                Case DalnoLix.ShareModule.EnumGaugeMission.measureHalt
                    mGaugeAccessMessage.Visible = False
                Case DalnoLix.ShareModule.EnumGaugeMission.levelMeasure
                    mGaugeAccessMessage.Visible = True
                Case DalnoLix.ShareModule.EnumGaugeMission.measureHalt
                    mGaugeAccessMessage.Visible = False
                Case DalnoLix.ShareModule.EnumGaugeMission.manualCommandMeasure
                    mGaugeAccessMessage.Visible = True
                Case DalnoLix.ShareModule.EnumGaugeMission.measureHalt
                    mGaugeAccessMessage.Visible = False
                Case DalnoLix.ShareModule.EnumGaugeMission.ltdModeChanged
                    mGaugeAccessMessage.Visible = True
                Case DalnoLix.ShareModule.EnumGaugeMission.measureHalt
                    mGaugeAccessMessage.Visible = False
                Case DalnoLix.ShareModule.EnumGaugeMission.ltdTopScan
                    mGaugeAccessMessage.Visible = True
                Case DalnoLix.ShareModule.EnumGaugeMission.measureHalt
                    mGaugeAccessMessage.Visible = False
                Case Else
                    mGaugeAccessMessage.Visible = False
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Runs both when called through IUCRun and from the Disposed handler.
    ''' </summary>
    Public Sub disposeMe() Implements IUCRun.disposeMe
        ' mHalt is set first, even when the control is already disposed, so pending BeginInvoke
        ' and timer callbacks exit.
        mHalt = True
        If Me.IsDisposed = False Then

            breakEvent()

            ' Clearing the gauge references makes secondGaugeChanged and ltdGaugeChanged return
            ' early on their Nothing checks.
            _MainGauge = Nothing
            _SecondGauge = Nothing
            _LTDGauge = Nothing
            _AlarmGauge = Nothing

            _ThirdGauge = Nothing

        End If
    End Sub

    Private Sub UCLNGTank_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        disposeMe()
    End Sub


    ''' <summary>
    ''' mLoaded becomes True only after run. Until then the mTank setter only stores the tank, and
    ''' showOtherValue ignores refreshes.
    ''' </summary>
    Private Sub UCLNGTank_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If DesignMode = False Then
            run()
            mLoaded = True
        End If
    End Sub
    ''' <summary>
    ''' One generator is shared by every instance and guarded by a lock, because the delay can be
    ''' drawn from several threads at once.
    ''' </summary>
    Private Shared ReadOnly mDelayRandom As New Random()
    Private Shared ReadOnly mDelayRandomLock As New Object()

    ''' <summary>
    ''' Blocks the calling thread for a random 100 to 1999 ms, since the upper bound of Next is
    ''' exclusive, so controls refreshing together are spread over time. mHalt is checked again
    ''' after the sleep, because the control may have been disposed meanwhile.
    ''' </summary>
    Private Sub timeoutShowValue()
        Dim vDelay As Integer
        SyncLock mDelayRandomLock
            vDelay = mDelayRandom.Next(100, 2000)
        End SyncLock
        Thread.Sleep(vDelay)
        If mHalt Then Exit Sub
        showOtherValue()
    End Sub

    ''' <summary>
    ''' Rebuilds the alert labels on the UI thread when alert settings change. It relies on
    ''' loadConfig having already taken the template.
    ''' </summary>
    Private Sub alertBaseConfigChanged(ByVal sender As Object, ByVal e As EventArgs)
        If Me.InvokeRequired Then
            Dim d As New EventHandler(AddressOf alertBaseConfigChanged)
            Me.BeginInvoke(d, New Object() {sender, e})
        Else
            showLevelAlertConfig()
        End If

    End Sub
    ''' <summary>
    ''' Config changes on hidden or disposed controls are dropped, not queued.
    ''' </summary>
    Private Sub _Tank_eConfigChanged(ByVal sender As Object, ByVal e As TankBaseChangedEventArgs)
        If Me.IsDisposed OrElse Me.Visible = False Then Exit Sub
        If Me.InvokeRequired Then
            Dim d As New TankConfigChangeEventHandler(AddressOf _Tank_eConfigChanged)
            Me.BeginInvoke(d, New Object() {sender, e})

        Else
            showBaseInfo()
        End If
    End Sub

    ''' <summary>
    ''' Also skips updates while the tank itself reports mHalt.
    ''' </summary>
    Private Sub _Tank_eDataChange(ByVal sender As Object, ByVal e As TankChangedEventArgs)
        If Me.IsDisposed OrElse Me.Visible = False Then Exit Sub
        If _Tank Is Nothing OrElse _Tank.mHalt Then Exit Sub

        If Me.InvokeRequired Then
            Dim d As New TankDataChangeEventHandler(AddressOf _Tank_eDataChange)
            Me.BeginInvoke(d, New Object() {sender, e})
        Else
            ' A disconnection change only repaints the connection indicator. Any other change
            ' takes the full refresh, which also covers connection status.
            If e.mChangedType = EnumTankChanged.disconnectionChanged Then      '连接与非连接
                showTankConnectionStatus()
            Else
                showOtherValue()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Has an EventHandler-shaped signature so it can serve as a handler. showOtherValue calls it
    ''' directly with Me and EventArgs.Empty.
    ''' </summary>
    Private Sub showAlertStatus(ByVal sender As Object, ByVal e As EventArgs)
        If _Tank.mHasAlert Then
            mAlertImageItem.Visible = True
        Else
            mAlertImageItem.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Both gradient colours are set to the same value, giving a solid gray fill when disconnected
    ''' and a solid light green fill otherwise.
    ''' </summary>
    Private Sub showTankConnectionStatus()
        If _Tank.mData.fDisconnection Then
            mTankConnectionItem.BackColor.Color1 = Color.Gray
            mTankConnectionItem.BackColor.Color2 = Color.Gray
        Else
            mTankConnectionItem.BackColor.Color1 = Color.LightGreen
            mTankConnectionItem.BackColor.Color2 = Color.LightGreen
        End If
    End Sub


    '--------------event select tank-------------------

    Private Sub _myEvent_eSelectTank(ByVal sender As Object, ByVal e As DalnoLix.TwoEventArgs(Of System.Guid, String)) Handles _myEvent.eSelectTank
        ' Handles the module-wide selection broadcast, so one highlighted tank is kept across all
        ' controls.
        If sender Is Nothing Then Exit Sub
        ' The control that raised the event skips it, because raiseEventSeleted has already
        ' selected it.
        If Me.Equals(sender) Then Exit Sub
        If Me.IsDisposed OrElse Me.Visible = False Then Exit Sub

        If Me.InvokeRequired Then
            ' Visibility and disposal are checked again before posting to the UI thread.
            If Me.Visible AndAlso Me.IsDisposed = False Then
                Dim d As New EventHandler(Of TwoEventArgs(Of Guid, String))(AddressOf _myEvent_eSelectTank)
                Me.BeginInvoke(d, New Object() {sender, e})
            End If
        Else
            If e Is Nothing Then Exit Sub
            ' A matching GID selects this control, so another control showing the same tank is
            ' highlighted too. Any other GID deselects it.
            If e.m1 = mTank.mGID Then
                setSelected()
            Else
                lostSelected()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Click and double-click both select the tank and broadcast the selection.
    ''' </summary>
    Private Sub xGauge_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles xGauge.Click
        raiseEventSeleted(New TankEventArgs(mTank.mGID))
    End Sub
    Private Sub xGauge_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles xGauge.DoubleClick
        raiseEventSeleted(New TankEventArgs(mTank.mGID))
    End Sub

    ''' <summary>
    ''' Copies the main gauge reading into the main scale, its readouts and row 0 of the list view.
    ''' </summary>
    Private Sub mainGaugeChanged(ByVal sender As Object, ByVal e As EventArgs)
        If mHalt OrElse Me.IsDisposed OrElse Me.IsDisposed OrElse Me.DesignMode Then Exit Sub
        If Me.InvokeRequired Then
            Dim d As New EventHandler(AddressOf mainGaugeChanged)
            Me.BeginInvoke(d, New Object() {sender, e})
        Else
            With _MainGauge

                ' The bar falls to 0 when no level is reported, while the level and temperature
                ' readouts keep their last value.
                mMainLevelBar.Value = .mData.fLevel.GetValueOrDefault(0)

                If .mData.fLevel.HasValue Then xMainLevel.mValue = .mData.fLevel

                If .mData.fTemperature.HasValue Then xMainTem.mValue = .mData.fTemperature

                ' Float pointers are hidden when the gauge has no float or reports no float level.
                If Not .mHaveFloat OrElse Not .mData.fDobberLevel.HasValue Then
                    hideMainFloat()
                Else
                    ' Visibility follows mFloatMoving, so a stopped float is hidden, and its
                    ' position and arrow are updated only while it moves.
                    xMainFloat.Visible = .mData.mFloatMoving
                    mMainFloat.Visible = .mData.mFloatMoving
                    mMainFloatLine.Visible = .mData.mFloatMoving
                    mMainFloatDirection.Visible = .mData.mFloatMoving
                    If .mData.mFloatMoving Then
                        xMainFloat.mValue = .mData.fDobberLevel
                        mMainFloat.Value = .mData.fDobberLevel
                        mMainFloatLine.Value = .mData.fDobberLevel
                        mMainFloatDirection.Value = .mData.fDobberLevel

                        ' Upward movement uses the Right arrows and downward movement the Left
                        ' arrows, with speed 1 to 3 choosing the image. For example, moving down
                        ' at speed 3 shows Left3. Any other speed keeps the previous image.
                        If .mData.mFloatMoveUp Then
                            Select Case .mData.mFloatMoveSpeed
                                Case 1
                                    mMainFloatDirection.Image = My.Resources.r_FloatArrow_Right1_24
                                Case 2
                                    mMainFloatDirection.Image = My.Resources.r_FloatArrow_Right2_24
                                Case 3
                                    mMainFloatDirection.Image = My.Resources.r_FloatArrow_Right3_24
                            End Select
                        Else
                            Select Case .mData.mFloatMoveSpeed
                                Case 1
                                    mMainFloatDirection.Image = My.Resources.r_FloatArrow_Left1_24
                                Case 2
                                    mMainFloatDirection.Image = My.Resources.r_FloatArrow_Left2_24
                                Case 3
                                    mMainFloatDirection.Image = My.Resources.r_FloatArrow_Left3_24
                            End Select
                        End If
                    End If
                End If
            End With


            ' Repaints only the main gauge row. The second gauge uses row 1 and the LTD gauge row
            ' 2.
            xGaugeListView.InvalidateRow(0)

        End If

    End Sub
    ''' <summary>
    ''' Follows the same steps as mainGaugeChanged for the second scale, but exits when _SecondGauge
    ''' is Nothing and repaints row 1.
    ''' </summary>
    Private Sub secondGaugeChanged(ByVal sender As Object, ByVal e As EventArgs)
        If mHalt OrElse Me.IsDisposed OrElse Me.DesignMode OrElse _SecondGauge Is Nothing Then Exit Sub
        If Me.InvokeRequired Then
            Dim d As New EventHandler(AddressOf secondGaugeChanged)
            Me.BeginInvoke(d, New Object() {sender, e})
        Else
            With _SecondGauge
                mSecondLevelBar.Value = .mData.fLevel.GetValueOrDefault(0)

                If .mData.fLevel.HasValue Then xSecondLevel.mValue = .mData.fLevel
                If .mData.fTemperature.HasValue Then
                    xSecondTem.mValue = .mData.fTemperature
                End If


                If Not .mHaveFloat OrElse Not .mData.fDobberLevel.HasValue Then
                    hideSecondFloat()
                Else
                    xSecondFloat.Visible = .mData.mFloatMoving
                    mSecondFloat.Visible = .mData.mFloatMoving
                    mSecondFloatLine.Visible = .mData.mFloatMoving
                    mSecondFloatDirection.Visible = .mData.mFloatMoving
                    If .mData.mFloatMoving Then
                        xSecondFloat.mValue = .mData.fDobberLevel
                        mSecondFloat.Value = .mData.fDobberLevel
                        mSecondFloatLine.Value = .mData.fDobberLevel
                        mSecondFloatDirection.Value = .mData.fDobberLevel

                        If .mData.mFloatMoveUp Then
                            Select Case .mData.mFloatMoveSpeed
                                Case 1
                                    mSecondFloatDirection.Image = My.Resources.r_FloatArrow_Right1_24
                                Case 2
                                    mSecondFloatDirection.Image = My.Resources.r_FloatArrow_Right2_24
                                Case 3
                                    mSecondFloatDirection.Image = My.Resources.r_FloatArrow_Right3_24
                            End Select
                        Else
                            Select Case .mData.mFloatMoveSpeed
                                Case 1
                                    mSecondFloatDirection.Image = My.Resources.r_FloatArrow_Left1_24
                                Case 2
                                    mSecondFloatDirection.Image = My.Resources.r_FloatArrow_Left2_24
                                Case 3
                                    mSecondFloatDirection.Image = My.Resources.r_FloatArrow_Left3_24
                            End Select
                        End If
                    End If
                End If

            End With


            xGaugeListView.InvalidateRow(1)

        End If
    End Sub
    Private Sub ltdGaugeChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Exits unless a window handle exists, because BeginInvoke needs one to post to.
        If mHalt OrElse Me.IsDisposed OrElse Me.IsDisposed OrElse Me.DesignMode OrElse _LTDGauge Is Nothing OrElse Me.IsHandleCreated = False Then Exit Sub
        If Me.InvokeRequired Then
            Dim d As New EventHandler(AddressOf ltdGaugeChanged)
            Me.BeginInvoke(d, New Object() {sender, e})
        Else
            With _LTDGauge
                mLTDLevelBar.Value = .mData.fLevel.GetValueOrDefault(0)
                Dim vLTDData As GaugeLTDData = .mData
                ' Current temperature and density are written on every update, with no HasValue
                ' checks as in the main and second handlers.
                xLTDTemperatureOrSeroLevel.mValue = vLTDData.mCurrentTemperature
                xLTDCurrentDensity.mValue = vLTDData.mCurrentDensity
                ' The float is shown while it moves or whenever the LTD mode is not Auto. For
                ' example, a stationary float in a non-Auto mode stays visible.
                Dim vShowFloat As Boolean = (.mData.mFloatMoving OrElse vLTDData.mLTDMode <> EMLTDMode.Auto)
                If Not .mHaveFloat OrElse Not .mData.fDobberLevel.HasValue Then
                    hideLTDFloat()
                Else
                    xLTDFloat.Visible = vShowFloat
                    mLTDFloat.Visible = vShowFloat
                    mLTDFloatLine.Visible = vShowFloat
                    mLTDFloatDirection.Visible = vShowFloat
                    ' In this branch fDobberLevel always has a value, so position and arrow are
                    ' refreshed even while the float is stopped.
                    If .mData.fDobberLevel.HasValue Then
                        xLTDFloat.mValue = .mData.fDobberLevel
                        mLTDFloat.Value = .mData.fDobberLevel
                        mLTDFloatLine.Value = .mData.fDobberLevel
                        mLTDFloatDirection.Value = .mData.fDobberLevel

                        If .mData.mFloatMoveUp Then
                            Select Case .mData.mFloatMoveSpeed
                                Case 1
                                    mLTDFloatDirection.Image = My.Resources.r_FloatArrow_Right1_24
                                Case 2
                                    mLTDFloatDirection.Image = My.Resources.r_FloatArrow_Right2_24
                                Case 3
                                    mLTDFloatDirection.Image = My.Resources.r_FloatArrow_Right3_24
                            End Select
                        Else
                            Select Case .mData.mFloatMoveSpeed
                                Case 1
                                    mLTDFloatDirection.Image = My.Resources.r_FloatArrow_Left1_24
                                Case 2
                                    mLTDFloatDirection.Image = My.Resources.r_FloatArrow_Left2_24
                                Case 3
                                    mLTDFloatDirection.Image = My.Resources.r_FloatArrow_Left3_24
                            End Select
                        End If
                    End If
                End If

                ' The deviation alarm text is refreshed on every LTD update.
                xDeviationAlarm.Text = vLTDData.getDeviationMessage
            End With


            ' Repaints only the LTD row of the list view.
            xGaugeListView.InvalidateRow(2)

        End If
    End Sub

End Class
