' Shows one tank as a large vertical gauge. It has a main product-over-water bar pair, an optional
' assistant bar pair for a second gauge, labels for name, product, flow and gauge mission, and
' images for in/out flow and alerts. Assigning mTank moves the handlers from the previous tank and
' its gauges to the new one, then setTank paints everything once. After that, the tank's data,
' base-change and gauge-mission events drive repaints, and each one moves to the UI thread through
' BeginInvoke when raised elsewhere. A two-second timer runs while the tank's status color differs
' from the default and makes the bar border blink.
Imports System.Drawing
Imports DalnoLix
Imports Lorvinix.VProgressBar

Public Class BigTankView
    ''' <summary>
    ''' Assigned in the Load handler from MyHub.mBase.mGlobalEvent.
    ''' </summary>
    Private WithEvents _GlobalEvent As GlobalEvent
    ''' <summary>
    ''' System.Timers.Timer raises Elapsed on a pool thread, so the tick goes through
    ''' showStatusColor, which marshals to the UI thread; the 2000 ms interval is the blink step.
    ''' </summary>
    Private WithEvents _timer As New System.Timers.Timer(2000)
    Public ReadOnly Property mVTank As Lorvinix.VProgressBar.VTankProgressBar
        Get
            Return xVTank
        End Get
    End Property

    Public ReadOnly Property mVBarContainer As Lorvinix.VProgressBar.VProgressBar
        Get
            Return xVTank.mVProgressBar
        End Get
    End Property

    Public ReadOnly Property mAssistantBarContainer As Lorvinix.VProgressBar.VProgressBar
        Get
            Return xVTank.mVAssistantBar
        End Get
    End Property

    ''' <summary>
    ''' Because the field is WithEvents, the Handles clauses on _Tank_eBaseChanged and
    ''' _Tank_eDataChange are rewired to whatever tank is assigned here.
    ''' </summary>
    Private WithEvents _Tank As TankBase
    ''' <summary>
    ''' Gauge that feeds the assistant bars; setTank sets it, or clears it to Nothing when the tank
    ''' has one gauge or fewer.
    ''' </summary>
    Private _AssistantGauge As GaugeBase

    Public Property mTank As TankBase
        Get
            Return _Tank
        End Get
        Set(ByVal value As TankBase)
            ' Assigning Nothing is ignored, so the view keeps showing the previous tank.
            If value Is Nothing Then Return

            ' Mission handlers are removed from the outgoing tank's gauges so they stop writing
            ' into this view's status label.
            If _Tank IsNot Nothing Then
                RemoveHandler _Tank.eDataChanged, AddressOf _Tank_eDataChange
                If _Tank.mGaugeList IsNot Nothing Then
                    For Each gauge As GaugeBase In _Tank.mGaugeList.Values
                        RemoveHandler gauge.eMissionExecute, AddressOf _gauge_estatusChanged
                    Next
                End If
            End If
            _Tank = value
            setTank()
        End Set
    End Property

    ''' <summary>
    ''' Requires _Tank and its mGaugeList to be non-null. It sets bar visibility first, then
    ''' handlers and the mission label, then background and range, and only then values, so
    ''' showValue draws against the right scale.
    ''' </summary>
    Private Sub setTank()
        '设置进度条
        If _Tank.mMainGauge IsNot Nothing Then mVBarContainer.Visible = True
        ' With gauges main, A and B enumerated in that order, each non-main gauge overwrites the
        ' field, so _AssistantGauge ends as B.
        If _Tank.mGaugeList.Count > 1 Then
            mAssistantBarContainer.Visible = True
            For Each gauge As GaugeBase In _Tank.mGaugeList.Values
                If Not gauge.Equals(_Tank.mMainGauge) Then
                    _AssistantGauge = gauge
                End If
            Next
        Else
            mAssistantBarContainer.Visible = False
            _AssistantGauge = Nothing
        End If

        '添加事件处理
        xImgIn.Visible = False
        ' The Handles clause has already moved the handler to this tank: it is added once only.
        RemoveHandler _Tank.eDataChanged, AddressOf _Tank_eDataChange
        AddHandler _Tank.eDataChanged, AddressOf _Tank_eDataChange

        xGaugeStatus.Visible = False
        xGaugeStatus.Text = String.Empty
        ' When several gauges have mShowTaskInfo set, the label ends up with the text of the last
        ' one enumerated.
        For Each gauge As GaugeBase In _Tank.mGaugeList.Values

            AddHandler gauge.eMissionExecute, AddressOf _gauge_estatusChanged
            If gauge.mShowTaskInfo Then
                xGaugeStatus.Visible = True
                xGaugeStatus.Text = "正在执行" + gauge.getMeasureInfo()
            End If
        Next

        '设置背景图片.

        xVTank.BackgroundImage = _Tank.mTankTypeBigImage

        '设置最大值.
        mMaxValue = mTank.mTankHeight
        ' Scale runs from 0 to the tank height, the same units as the levels in showValue;
        ' mMaxValue and mMinValue write to both bar containers.
        mMinValue = 0

        '显示数据
        showValue()
        '显示警报信息
        showAlertStatus()

        showStatusColor()
    End Sub

    ''' <summary>
    ''' Starts the blink timer while the status color is non-default. When the color returns to
    ''' default, it stops the timer and resets the borders at once, because no further tick would do
    ''' it. It also reapplies the product color to each visible bar pair.
    ''' </summary>
    Private Sub showColor()
        If _Tank.mStatusColor <> TankBase.sDefaultStatusColor Then
            If _timer.Enabled = False Then _timer.Start()
        Else
            If _timer.Enabled Then _timer.Stop()
            mVBarContainer.mBorderColor = TankBase.sDefaultStatusColor
            If mAssistantBarContainer.Visible Then
                mAssistantBarContainer.mBorderColor = mVBarContainer.mBorderColor
            End If
        End If

        mVTank.mVProgressBar.mBars("Product").mBarColor = _Tank.mProductBarColor
        If mAssistantBarContainer.Visible Then
            mVTank.mVAssistantBar.mBars("Product").mBarColor = _Tank.mProductBarColor

        End If
    End Sub

    ''' <summary>
    ''' Each call toggles the border: if it already shows the status color it goes to the default,
    ''' otherwise to the status color. With 2-second ticks, one on/off cycle takes 4 seconds.
    ''' </summary>
    Private Sub showStatusColor()
        If Me.InvokeRequired Then
            Dim d As New showColorHandler(AddressOf showStatusColor)
            ' BeginInvoke only queues the call, so the timer thread returns without waiting for
            ' the UI.
            Me.BeginInvoke(d)
        Else
            If _Tank.mStatusColor <> TankBase.sDefaultStatusColor Then
                If mVBarContainer.mBorderColor = _Tank.mStatusColor Then
                    mVBarContainer.mBorderColor = TankBase.sDefaultStatusColor
                Else
                    mVBarContainer.mBorderColor = _Tank.mStatusColor
                End If
            Else
                mVBarContainer.mBorderColor = TankBase.sDefaultStatusColor
            End If
            If mAssistantBarContainer.Visible Then
                mAssistantBarContainer.mBorderColor = mVBarContainer.mBorderColor
            End If
            xVTank.refreshBar()
        End If
    End Sub


    ''' <summary>
    ''' Stops the timer and detaches from the tank and every gauge so they no longer call into this
    ''' control.
    ''' </summary>
    Private Sub disposeMe()
        _timer.Stop()
        _timer.Dispose()
        If _Tank IsNot Nothing Then
            RemoveHandler _Tank.eDataChanged, AddressOf _Tank_eDataChange
            If _Tank.mGaugeList IsNot Nothing AndAlso _Tank.mGaugeList.Count > 0 Then
                For Each gauge As GaugeBase In _Tank.mGaugeList.Values

                    RemoveHandler gauge.eMissionExecute, AddressOf _gauge_estatusChanged
                Next
            End If
        End If
    End Sub

    Private Delegate Sub _gauge_estatusChangedCaller(ByVal sender As Object, ByVal e As GaugeMissionEventArgs)
    ''' <summary>
    ''' Begin missions show the status label and end missions hide it. Any other mission only
    ''' replaces the text. The DesignMode and IsDisposed checks come before marshalling, so nothing
    ''' is queued to a control that is gone.
    ''' </summary>
    Private Sub _gauge_estatusChanged(ByVal sender As Object, ByVal e As GaugeMissionEventArgs)
        If Me.DesignMode Then Return
        If Me.IsDisposed Then Return
        If Me.InvokeRequired Then
            Dim d As New _gauge_estatusChangedCaller(AddressOf _gauge_estatusChanged)
            Me.BeginInvoke(d, New Object() {sender, e})
            Return

        End If
        xGaugeStatus.Text = e.mInfo
        Select Case e.mGaugeMission
            Case DalnoLix.ShareModule.EnumGaugeMission.densityMeasureBegin
                xGaugeStatus.Visible = True
            Case DalnoLix.ShareModule.EnumGaugeMission.densityMeasureEnd
                xGaugeStatus.Visible = False
            Case DalnoLix.ShareModule.EnumGaugeMission.waterMeasureBegin
                xGaugeStatus.Visible = True
            Case DalnoLix.ShareModule.EnumGaugeMission.waterMeasureEnd
                xGaugeStatus.Visible = False
        End Select
    End Sub

    Private Delegate Sub showValueHandler()
    ''' <summary>
    ''' Product is drawn as level minus water so the two stacked values add up to the total level.
    ''' For example, Level 8.5 and WaterLevel 0.3 give product 8.2 and water 0.3. The assistant pair
    ''' does the same with the gauge's fLevel and fWaterLevel.
    ''' </summary>
    Private Sub showValue()

        If Me.InvokeRequired Then
            Dim d As showValueHandler = AddressOf showValue
            Me.BeginInvoke(d)
        Else
            Try
                If _Tank.mData IsNot Nothing Then
                    '显示Bar数值
                    mProductBar.mValue = _Tank.mData.Level - _Tank.mData.WaterLevel
                    mWaterBar.mValue = _Tank.mData.WaterLevel
                End If
                If _AssistantGauge IsNot Nothing Then
                    If _AssistantGauge.mData IsNot Nothing Then
                        mAssistantProductBar.mValue = _AssistantGauge.mData.fLevel - _AssistantGauge.mData.fWaterLevel
                        mAssistantWaterBar.mValue = _AssistantGauge.mData.fWaterLevel
                    End If
                End If

                '设置罐的工作状态
                setTankFettleTruly()

                '表头信息
                showBaseInfo()
                showTankConnectionStatus()
                showColor()
                xVTank.refreshBar()

            Catch ex As Exception
                ' Any exception is logged under this method's name and swallowed, so one bad
                ' reading leaves the view running.
                MyHub.mBase.mDebugLog.writerError("BigTankView.showValue", ex)
            End Try
        End If

    End Sub
    Private Delegate Sub showColorHandler()

    ''' <summary>
    ''' The getter and the early-return check read only the main container, while the setter writes
    ''' both so the two bar pairs share one scale.
    ''' </summary>
    Public Property mMaxValue() As Double
        Get
            Return mVBarContainer.mMaxValue
        End Get
        Set(ByVal value As Double)
            If mVBarContainer.mMaxValue = value Then Return
            mVBarContainer.mMaxValue = value
            mAssistantBarContainer.mMaxValue = value
        End Set
    End Property

    Public Property mMinValue() As Double
        Get
            Return mVBarContainer.mMinValue
        End Get
        Set(ByVal value As Double)
            If mVBarContainer.mMinValue = value Then Return
            mVBarContainer.mMinValue = value
            mAssistantBarContainer.mMinValue = value
        End Set
    End Property
    Public Event eTankSelected As TankSelectedEventHandler
    Public Event eTankDoubleSelected As TankSelectedEventHandler

    Private _TankName As String
    Public Property mTankName() As String
        Get
            Return _TankName
        End Get
        Set(ByVal value As String)
            _TankName = value
        End Set
    End Property
    ''' <summary>
    ''' Sets the alert image directly; showAlertStatus overwrites it whenever the tank's alert state
    ''' changes.
    ''' </summary>
    Public Property mAlert() As Boolean
        Get
            Return xPictureBoxAlert.Visible
        End Get
        Set(ByVal value As Boolean)
            xPictureBoxAlert.Visible = value
        End Set
    End Property
    ''' <summary>
    ''' Keeps the image from before the first mAlertImage change; later changes leave it alone, so
    ''' setDefault restores that first image.
    ''' </summary>
    Private _OldImage As Image
    Public Property mAlertImage() As Image
        Get
            Return xPictureBoxAlert.Image
        End Get
        Set(ByVal value As Image)
            If _OldImage Is Nothing Then
                _OldImage = xPictureBoxAlert.Image
            End If
            xPictureBoxAlert.Image = value

        End Set
    End Property
    ''' <summary>
    ''' Hides the alert, restores the saved image once and clears the saved copy, then resets the
    ''' main bar container.
    ''' </summary>
    Public Sub setDefault()
        xPictureBoxAlert.Visible = False
        If _OldImage IsNot Nothing Then
            xPictureBoxAlert.Image = _OldImage
            _OldImage = Nothing
        End If
        mVBarContainer.setDefault()
    End Sub

    ''' <summary>
    ''' Reparenting the overlay images into xVTank changes their coordinate origin, so xVTank's
    ''' offset is subtracted to keep them in place. An image at (120, 40) with xVTank at (10, 30)
    ''' moves to (110, 10) inside xVTank.
    ''' </summary>
    Private Sub BigTankView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If Me.DesignMode Then Return
        xPictureBoxAlert.Left -= xVTank.Left
        xPictureBoxAlert.Top -= xVTank.Top
        xPictureBoxAlert.Parent = xVTank
        xImgIn.Left -= xVTank.Left
        xImgIn.Top -= xVTank.Top
        xImgIn.Parent = xVTank
        xImgOut.Left -= xVTank.Left
        xImgOut.Top -= xVTank.Top
        xImgOut.Parent = xVTank
        _GlobalEvent = MyHub.mBase.mGlobalEvent
    End Sub

    ''' <summary>
    ''' The keys "Product" and "Water" match the bars added in the constructor.
    ''' </summary>
    Public ReadOnly Property mProductBar() As VProgressData
        Get
            Return mVTank.mVProgressBar.mBars("Product")
        End Get
    End Property
    Public ReadOnly Property mWaterBar() As VProgressData
        Get
            Return mVTank.mVProgressBar.mBars("Water")
        End Get
    End Property

    Public ReadOnly Property mAssistantProductBar() As VProgressData
        Get
            Return mVTank.mVAssistantBar.mBars("Product")
        End Get
    End Property
    Public ReadOnly Property mAssistantWaterBar() As VProgressData
        Get
            Return mVTank.mVAssistantBar.mBars("Water")
        End Get
    End Property
    Private _isSelected As Boolean = False
    Public ReadOnly Property mIsSelected() As Boolean
        Get
            Return _isSelected
        End Get
    End Property

    ''' <summary>
    ''' Clears the selection flag so that click and hover colors apply again.
    ''' </summary>
    Public Sub lostSelected()
        _isSelected = False
        Me.BackColor = _oldBackColor
    End Sub
    ''' <summary>
    ''' Unlike a single click, a double-click selects and raises its event even if the view is
    ''' already selected.
    ''' </summary>
    Private Sub e_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick, xVTank.eDoubleClick, xPictureBoxAlert.DoubleClick

        _isSelected = True
        Me.BackColor = Color.Blue
        RaiseEvent eTankDoubleSelected(Me, New TankEventArgs(Me.mTankName, DateTime.Now, ""))


    End Sub
    ''' <summary>
    ''' A selected view keeps its highlight when focus leaves.
    ''' </summary>
    Private Sub e_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LostFocus
        If _isSelected = False Then
            Me.BackColor = _oldBackColor
        End If
    End Sub
    Private _oldBackColor As Color
    Private Sub e_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles xVTank.eMouseEnter, xPictureBoxAlert.MouseEnter, MyBase.MouseEnter
        If _isSelected = False Then
            Me.BackColor = Color.LightGreen
        End If
    End Sub
    ''' <summary>
    ''' Raises eTankSelected only when the view changes from unselected to selected; repeated clicks
    ''' raise nothing until lostSelected runs.
    ''' </summary>
    Private Sub e_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click, xVTank.eClick, xPictureBoxAlert.Click
        If _isSelected = False Then
            _isSelected = True
            Me.BackColor = Color.LightBlue
            RaiseEvent eTankSelected(Me, New TankEventArgs(Me.mTankName, DateTime.Now, ""))
        End If
    End Sub

    Private Sub e_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave, xVTank.eMouseLeave, xPictureBoxAlert.MouseLeave
        If _isSelected = False Then
            Me.BackColor = _oldBackColor
        End If
    End Sub

    Private Sub showTankColor()
        Dim bar As VProgressData = xVTank.mVProgressBar.mBars("Product")
        If bar Is Nothing = False Then
            bar.mBarColor = _Tank.mProductBarColor
        End If
    End Sub

    ''' <summary>
    ''' Adds Water then Product bars to both containers under fixed keys. Every bar lookup in this
    ''' class depends on those keys existing.
    ''' </summary>
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()
        Dim hueBar As VProgressData
        hueBar = New VProgressData()
        hueBar.mKey = "Water"
        hueBar.mValue = 0
        hueBar.mBarColor = TankBase.sDefaultWaterBarColor
        hueBar.mValueColor = TankBase.sDefaultWaterTextColor
        hueBar.mValuePostfix = ""
        mVTank.mVProgressBar.addBar(hueBar)

        hueBar = New VProgressData()
        hueBar.mKey = "Product"
        hueBar.mValue = 0
        hueBar.mBarColor = TankBase.sDefaultProductBarColor
        hueBar.mValueColor = TankBase.sDefaultProductTextColor
        hueBar.mValuePostfix = ""
        mVTank.mVProgressBar.addBar(hueBar)

        hueBar = New VProgressData()
        hueBar.mKey = "Water"
        hueBar.mValue = 0
        hueBar.mBarColor = TankBase.sDefaultWaterBarColor
        hueBar.mValueColor = TankBase.sDefaultWaterTextColor
        hueBar.mValuePostfix = ""
        mVTank.mVAssistantBar.addBar(hueBar)

        hueBar = New VProgressData()
        hueBar.mKey = "Product"
        hueBar.mValue = 0
        hueBar.mBarColor = TankBase.sDefaultProductBarColor
        hueBar.mValueColor = TankBase.sDefaultProductTextColor
        hueBar.mValuePostfix = ""
        mVTank.mVAssistantBar.addBar(hueBar)
    End Sub
    Private Delegate Sub _Tank_eBaseChangedCaller(ByVal sender As Object, ByVal e As TankBaseChangedEventArgs)
    ''' <summary>
    ''' Hidden views skip the update and nothing saves it for later, so a view that is shown again
    ''' catches up only on its next event or tank assignment.
    ''' </summary>
    Private Sub _Tank_eBaseChanged(ByVal sender As Object, ByVal e As TankBaseChangedEventArgs) Handles _Tank.eBaseChanged
        If Me.IsDisposed Then Return
        If Me.Visible = False Then Return
        If Me.InvokeRequired Then

            Dim d As New _Tank_eBaseChangedCaller(AddressOf _Tank_eBaseChanged)
            Me.BeginInvoke(d, New Object() {sender, e})
            Return

        End If
        ' A run-state change touches only the in/out images and colors; any other base change
        ' refreshes the name and product labels.
        If e.mChangedType = EnumTankBaseChanged.tankFettleChanged Then
            setTankFettleTruly()
            showColor()
        Else
            showBaseInfo()
            showColor()

        End If
    End Sub
    Private Sub showBaseInfo()
        mTankName = _Tank.mTankName
        xLabelShow.Text = _Tank.mTankShowName
        xProductName.Text = _Tank.mProductName

    End Sub
    Private Sub setTankFettleTruly()
        ' Input shows the in image and output shows the out image. Any other state hides both.
        If _Tank.getTankFettleTruly = EnumCommon.EnumTankRunState.input Then
            xImgIn.Show()
            xImgOut.Hide()
        ElseIf _Tank.getTankFettleTruly = EnumCommon.EnumTankRunState.output Then
            xImgIn.Hide()
            xImgOut.Show()
        Else
            xImgIn.Hide()
            xImgOut.Hide()
        End If
    End Sub

    Private Delegate Sub _Tank_eDataChangeCaller(ByVal sender As Object, ByVal e As TankChangedEventArgs)
    Private Sub _Tank_eDataChange(ByVal sender As Object, ByVal e As TankChangedEventArgs) Handles _Tank.eDataChanged
        If Me.IsDisposed Then Return
        If Me.Visible = False Then Return
        If Me.InvokeRequired Then

            Dim d As New _Tank_eDataChangeCaller(AddressOf _Tank_eDataChange)
            Me.BeginInvoke(d, New Object() {sender, e})
            Return

        End If
        ' Disconnection and alert changes redraw only their own part plus colors; every other
        ' change type redraws everything through showValue.
        If e.mChangedType = EnumTankChanged.disconnectionChanged Then
            showTankConnectionStatus()
            showColor()
        ElseIf e.mChangedType = EnumTankChanged.alertChanged Then
            showAlertStatus()
            showColor()
        Else
            showValue()
        End If
    End Sub
    Private Sub showAlertStatus()
        If _Tank.mHasAlert Then
            xPictureBoxAlert.Visible = True
        Else
            xPictureBoxAlert.Visible = False
        End If
    End Sub
    Private Sub showTankConnectionStatus()
        ' Without data, the flow labels keep their previous text.
        If _Tank.mData Is Nothing Then Return
        If _Tank.mData.mDisconnection Then
            xLabFlow.Text = "用户中断"
            xInfo.Text = ""

        Else
            ' Flow is shown with one decimal place, so 12.345 appears as "12.3".
            xLabFlow.Text = mTank.mData.Flow.ToString("F1")
            xInfo.Text = "流速 m3/h"

        End If
    End Sub
    Private _lockTimer As Object = New Object()
    ''' <summary>
    ''' The lock serializes overlapping Elapsed callbacks, which a System.Timers.Timer can raise
    ''' concurrently. It only guards the queuing, because showStatusColor does the drawing on the UI
    ''' thread.
    ''' </summary>
    Private Sub _timer_Elapsed(ByVal sender As System.Object, ByVal e As System.Timers.ElapsedEventArgs) Handles _timer.Elapsed
        SyncLock _lockTimer
            showStatusColor()
        End SyncLock

    End Sub
End Class
