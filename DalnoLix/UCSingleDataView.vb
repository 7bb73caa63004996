' Shows one reading in a single text box that the user can switch between value, status text, time
' and a small trend chart through the checked caption sub-items; _ShowType holds which of these
' modes are offered. Data comes from the setValue, setTime and setText calls or from a bound
' DataStatusManage or contract IDataStatusManage, whose events reach statusChanged and
' valueChanged and are posted to the UI thread with BeginInvoke. Each value or status change
' raises _changedCounter and starts a one-second timer that lowers it, which fades a yellow
' background tint. Each display path ends in showValue, which reads the bound status through
' _Reader. run, called on Load, creates the chart queue and its lock and reads settings; disposeMe
' sets mHalt so that late events and timer ticks return early.
Imports System.Threading
Imports System.ComponentModel

Public Class UCSingleDataView
    Implements IUCRun
    ''' <summary>
    ''' Formats with the common module's unit settings until setGlobalBase or setUnit replaces it;
    ''' showValue returns early while it is Nothing, which is the case after disposeMe.
    ''' </summary>
    Dim mUnitManager As New UnitManagerBase(ExtendModuleEnum.common)
    ''' <summary>
    ''' Creates the timer on first use and starts it only when it is stopped, so a burst of changes
    ''' shares one running timer; colorTimerElapsed stops it once the counter reaches zero.
    ''' </summary>
    Private Sub startColorTimer()
        If mHalt Then Exit Sub
        If _notChangeBackColor Then
            Exit Sub
        End If
        If _ColorTimer Is Nothing Then
            _ColorTimer = New System.Timers.Timer
            _ColorTimer.Interval = 1000
            AddHandler _ColorTimer.Elapsed, AddressOf colorTimerElapsed
            ' Elapsed is raised through the control, so colorTimerElapsed runs on the UI thread
            ' and can change controls directly.
            _ColorTimer.SynchronizingObject = Me
        End If
        If _ColorTimer.Enabled = False Then
            _ColorTimer.Start()
        End If
    End Sub

    <System.ComponentModel.Description("显示的抬头文字")> _
    <DisplayName("标题")> _
    <CategoryAttribute("MAX Member")> _
    Public Property mCaption As String
        Get
            Return _Caption
        End Get
        Set(value As String)
            _Caption = value
            ' Writing the caption repaints the item panel at once, in the designer and at run time
            ' alike.
            xCaption.Text = _Caption
            xItemPanel.Refresh()
        End Set
    End Property
    Protected _Caption As String
    <CategoryAttribute("MAX Member")> _
    <Description("鼠标放在控件上时，会显示此帮助")> _
    <DisplayName("帮助提示")> _
    Public Property mHelpText As String
        Get
            Return _HelpText
        End Get
        Set(value As String)
            _HelpText = value
            ' Only the caption item's tooltip carries this help text.
            xCaption.Tooltip = _HelpText
        End Set
    End Property
    ''' <summary>
    ''' 帮助提示文本
    ''' </summary>
    ''' <remarks></remarks>
    Private _HelpText As String
    <CategoryAttribute("MAX Member")> _
    <Description("当不用来显示任何数值，状态，时间等数值时，则仅显示此值")> _
    <DisplayName("默认显示")> _
    Public Property mText As String
        Get
            Return _Text
        End Get
        Set(value As String)
            _Text = value
            ' At run time the setter does not repaint, so setText calls showValue after it. The
            ' text is shown when no mode is checked, or in status mode while there is no status
            ' data.
            If Me.DesignMode Then
                xItemPanel.Refresh()
            End If
        End Set
    End Property
    Private _Text As String
    ''' <summary>
    ''' 设置新值的时候，自动标为更新时间，默认为False
    ''' </summary>
    ''' <remarks></remarks>
    <CategoryAttribute("MAX Member")> _
    <Description("当设置新值的时候，自动标为更新时间")> _
    <DisplayName("时间自动更新")> _
    Public Property mAutoTime As Boolean
        Get
            Return _AutoTime
        End Get
        Set(value As Boolean)
            _AutoTime = value
        End Set
    End Property
    Private _AutoTime As Boolean = False
    ''' <summary>
    ''' 计量单位类型
    ''' </summary>
    ''' <remarks></remarks>
    <CategoryAttribute("MAX Member")> _
    <Description("数据单位类型")> _
    <DisplayName("计量单位类型")> _
    Public Property mUnitClass() As EMUnitClass
        Get
            Return _UnitClass
        End Get
        Set(value As EMUnitClass)
            _UnitClass = value
            ' The unit label text is taken from the current unit manager, so setUnit assigns the
            ' manager before the unit class to get the matching label.
            If Not Me.DesignMode Then
                xLabUnit.Text = mUnitManager.getCurrentViewUnitText(_UnitClass, "")
            End If
            xItemPanel.Refresh()
        End Set
    End Property
    Private _UnitClass As EMUnitClass = EMUnitClass.none
    <CategoryAttribute("MAX Member")> _
    <Description("当计量单位选择为None时，需要手动指定显示数据的小数位,如指定了非None的计量单位，则此小数位无效")> _
    <DisplayName("无计量单位小数位")> _
    Public Property mDecimalPlace() As Integer
        Get
            Return _DecimalPlace
        End Get
        Set(value As Integer)
            ' The decimal place is stored only while the unit class is none. With a unit class
            ' already set, assigning 3 is ignored and the old value stays, so in the designer the
            ' order in which the two are set matters.
            If Me.mUnitClass = EMUnitClass.none Then
                _DecimalPlace = value
            End If
        End Set
    End Property
    Private _DecimalPlace As Integer = 0
    ''' <summary>
    ''' 最大值,默认为空
    ''' </summary>
    ''' <remarks></remarks>
    <Description("最大值,当值大于此最大值时,就显示此最大值"), CategoryAttribute("MAX Member")> _
    <DisplayName("最大值")> _
    Public Property mMaxValue As Nullable(Of Double)
        Get
            Return _MaxValue
        End Get
        Set(value As Nullable(Of Double))
            ' The limit clamps only the text in showValue and leaves _Value unchanged: a value of
            ' 120 with a maximum of 100 shows 100.
            _MaxValue = value
            If Not Me.DesignMode Then
                showValue()
            End If
        End Set
    End Property
    Private _MaxValue As Nullable(Of Double)
    ''' <summary>
    ''' 最小值，默认为空，如空则不设最小值
    ''' </summary>
    ''' <remarks></remarks>
    <Description("最小值,当值低于此最小值时,就显示此最小值"), CategoryAttribute("MAX Member")> _
    <DisplayName("最小值")> _
    Public Property mMinValue As Nullable(Of Double)
        Get
            Return _MinValue
        End Get
        Set(value As Nullable(Of Double))
            _MinValue = value
            If Not Me.DesignMode Then
                showValue()
            End If
        End Set
    End Property
    Private _MinValue As Nullable(Of Double)
    <Description("抬头和内容显示之间的间隔,方便内容对齐"), CategoryAttribute("MAX Member")> _
    <DisplayName("计量单位宽度")> _
    Public Property mUnitWidth As Integer
        Get
            Return _UnitWidth
        End Get
        Set(value As Integer)
            _UnitWidth = value
            ' showValue later widens the label to this width plus 13 when at most one caption
            ' sub-item is visible.
            xLabUnit.Width = _UnitWidth
            Me.xItemPanel.Refresh()
        End Set
    End Property
    Protected _UnitWidth As Integer = 30
    ''' <summary>
    ''' 超时时间，默认为0，表示不显示超时
    ''' </summary>
    ''' <remarks></remarks>
    <Description("显示超时图标的时间间隔,单位为分钟,如没有时间数据,设置无效,如设为0或负数，表示永不超时,一般字段都有自定义的超时时间，无需专门定义"), CategoryAttribute("MAX Member")> _
    <DisplayName("默认超时时间(分)"), Browsable(False)> _
    Protected Property mOvertimeMinute As Integer
        Get
            Return _InvalidMinute
        End Get
        Set(value As Integer)
            ' Binding a status sets this to the status's overtime seconds divided by 60.
            _InvalidMinute = value
        End Set
    End Property
    Protected _InvalidMinute As Integer = 0
    <Description("数据为NULL时显示的内容,默认为??????"), CategoryAttribute("MAX Member")> _
    <DisplayName("Null值显示")> _
    Public Property mNullValueInfo As String
        Get
            Return _NullValueInfo
        End Get
        Set(value As String)
            _NullValueInfo = value
            If Not Me.DesignMode Then
                showValue()
            End If
        End Set
    End Property
    ''' <summary>
    ''' run replaces this default with the common module's NullValueShow setting.
    ''' </summary>
    Protected _NullValueInfo As String = "??????"
    ''' <summary>
    ''' 设置数值和时间，当时间不包含时，自动根据是否更新时间设置时间
    ''' </summary>
    ''' <param name="pValue"></param>
    ''' <param name="pTime"></param>
    ''' <remarks></remarks>
    Public Sub setValue(pValue As Nullable(Of Double), pTime As Nullable(Of DateTime))
        ' When mAutoTime is on, the mValue setter stamps DateTime.Now for a non-null value. When
        ' mAutoTime is off, a Nothing pTime clears mTime, and time mode then falls back to the
        ' reader's value time.
        mValue = pValue
        ' Without a time, the time that mAutoTime has just stamped is kept. mTime is a plain field,
        ' so the display is refreshed explicitly.
        If pTime.HasValue OrElse Not _AutoTime Then mTime = pTime
        showValue()
    End Sub
    ''' <summary>
    ''' 设置数值和时间，当时间不包含时，自动根据是否更新时间设置时间
    ''' </summary>
    ''' <param name="pValue"></param>
    ''' <param name="pTime"></param>
    ''' <remarks></remarks>
    Public Sub setValue(pValue As Double, pTime As Nullable(Of DateTime))
        ' A Double always has a value, so with mAutoTime on and no pTime, the Now stamp from the
        ' mValue setter always stays.
        mValue = pValue
        ' Without a time, the time that mAutoTime has just stamped is kept. mTime is a plain field,
        ' so the display is refreshed explicitly.
        If pTime.HasValue OrElse Not _AutoTime Then mTime = pTime
        showValue()
    End Sub
    ''' <summary>
    ''' 设置数值和时间，当时间不包含时，自动根据是否更新时间设置时间
    ''' </summary>
    ''' <param name="pValue"></param>
    ''' <param name="pTime"></param>
    ''' <remarks></remarks>
    Public Sub setValue(pValue As Nullable(Of Double), pTime As DateTime)
        mValue = pValue
        ' The given time always overwrites any Now stamp that the mValue setter made one line
        ' earlier.
        mTime = pTime
        showValue()
    End Sub
    ''' <summary>
    ''' 设置数值和时间，当时间不包含时，自动根据是否更新时间设置时间
    ''' </summary>
    ''' <param name="pValue"></param>
    ''' <param name="pTime"></param>
    ''' <remarks></remarks>
    Public Sub setValue(pValue As Double, pTime As DateTime)
        mValue = pValue
        mTime = pTime
        showValue()
    End Sub
    Public Sub bindStatusX(pStatus As DataStatusManage, Optional pAutoUpdateValue As Boolean = False)
        ' Goes through the mStatus setter, which detaches the old manager, drops any contract
        ' binding, rebuilds _Reader and paints the status. That setter removes eValueChanged
        ' before any new one is added, so binding the same manager twice with pAutoUpdateValue
        ' does not subscribe twice.
        mStatus = pStatus
        If pAutoUpdateValue Then
            AddHandler mStatus.eValueChanged, AddressOf valueChanged
            ' Pushes the manager's current value at once, so the box does not wait for the next
            ' change.
            mStatus.raiseValueEvents()
        End If
    End Sub
    ''' <summary>
    ''' 设置数值，如时间设置为更新时间时，会自动设置时间为现在
    ''' </summary>
    ''' <param name="pValue"></param>
    ''' <remarks></remarks>
    Private _Reader As DataStatusReader
    ''' <summary>
    ''' The status bound through the contracts interface; it excludes _StatusManager, and each
    ''' binding path clears the other.
    ''' </summary>
    Private _StatusContract As DalnoLix.Contracts.Base.IDataStatusManage
    ''' <summary>
    ''' The Action returned by DataStatusReader.attachValueChanged; invoking it removes the value
    ''' handler, so the contract event can be detached later.
    ''' </summary>
    Private _detachContractValue As Action

    ''' <summary>
    ''' Binds a status known through the contracts' interface (the entity layer's tank and gauge
    ''' data); it is shown the same way as this assembly's DataStatusManage.
    ''' </summary>
    Public Sub bindStatusX(pStatus As DalnoLix.Contracts.Base.IDataStatusManage, Optional pAutoUpdateValue As Boolean = False)
        ' The designer never binds, so no handlers are attached to design-time data.
        If Me.DesignMode Then Exit Sub
        ' Assigning Nothing through the mStatus setter removes the DataStatusManage handlers. That
        ' setter drops a contract binding only for a non-Nothing value, so the old contract is
        ' unbound explicitly next.
        If _StatusManager IsNot Nothing Then mStatus = Nothing
        unbindStatusContract()
        _StatusContract = pStatus
        ' The reader is replaced even when pStatus is Nothing; showValue and statusChanged then
        ' depend on its isEmpty check.
        _Reader = New DataStatusReader(pStatus)
        If _StatusContract IsNot Nothing Then
            AddHandler _StatusContract.eStatusChanged, AddressOf statusChanged
            Me.mOvertimeMinute = CInt(_StatusContract.mOvertimeSecond / 60)
            If pAutoUpdateValue Then
                ' Keeps the detaching Action for unbindStatusContract, then has the contract raise
                ' its current value so the box fills at once.
                _detachContractValue = DataStatusReader.attachValueChanged(_StatusContract, AddressOf contractValueChanged)
                _StatusContract.raiseEventsValueChanged()
            End If
        End If
        ' Paints the borders, icons and time for the new binding right away; statusChanged posts
        ' itself to the UI thread if it needs to.
        statusChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Each step tests or clears its own field, so a call with nothing bound does nothing, and
    ''' disposeMe can call it unconditionally.
    ''' </summary>
    Private Sub unbindStatusContract()
        If _StatusContract IsNot Nothing Then
            RemoveHandler _StatusContract.eStatusChanged, AddressOf statusChanged
        End If
        If _detachContractValue IsNot Nothing Then _detachContractValue()
        _detachContractValue = Nothing
        _StatusContract = Nothing
    End Sub

    ''' <summary>
    ''' Reads value and time from _Reader, not from the event arguments, so contract and manager
    ''' bindings share one conversion.
    ''' </summary>
    Private Sub contractValueChanged(sender As Object, e As EventArgs)
        If Me.DesignMode OrElse mHalt Then Exit Sub
        If Me.InvokeRequired Then
            ' Posts the same call to the UI thread without waiting and returns; the posted call
            ' then takes the branch below.
            Me.BeginInvoke(New EventHandler(AddressOf contractValueChanged), sender, e)
            Exit Sub
        End If
        Me.mValue = _Reader.contractValue
        Me.mTime = _Reader.valueTime
    End Sub

    ''' <summary>
    ''' Formats with the unit settings of the given module instead of the common ones.
    ''' </summary>
    Public Sub setGlobalBase(pModule As ICommander)
        ' A Nothing module keeps the current unit manager.
        If pModule Is Nothing Then Return
        ' Only later formatting uses the new manager; the unit label keeps its text until
        ' mUnitClass is set again.
        mUnitManager = New UnitManagerBase(pModule.getExtendKey())
    End Sub

    ''' <summary>
    ''' True: limit alarms draw no borders; the alert icon and its tooltip alone tell of them.
    ''' </summary>
    <DisplayName("简单报警"), CategoryAttribute("MAX Member"), DefaultValue(False)>
    Public Property mAlertSimpleMode As Boolean

    ''' <summary>
    ''' True: the alert icon is never shown (borders still mark the limits unless
    ''' mAlertSimpleMode).
    ''' </summary>
    <DisplayName("不显示报警图标"), CategoryAttribute("MAX Member"), DefaultValue(False)>
    Public Property mNotShowAlertIcon As Boolean

    ''' <summary>
    ''' True: a value moving to a new target (changeOver) also shows the alert icon; False: it
    ''' only sets the icon's tooltip.
    ''' </summary>
    <DisplayName("显示变化目标"), CategoryAttribute("MAX Member"), DefaultValue(True)>
    Public Property mShowChangeTarget As Boolean = True

    Public Sub setValue(pValue As Nullable(Of Double))
        ' The mValue setter repaints, stamps the time when mAutoTime is on and adds a chart point;
        ' the stored time is otherwise left as it is.
        mValue = pValue
    End Sub
    ''' <summary>
    ''' 设置数值，如时间设置为更新时间时，会自动设置时间为现在
    ''' </summary>
    ''' <param name="pValue"></param>
    ''' <remarks></remarks>
    Public Sub setValue(pValue As Double)
        mValue = pValue
    End Sub
    ''' <summary>
    ''' 设置时间，如时间不为空，且内容显示为更新时间，则会自动设置
    ''' </summary>
    ''' <param name="pTime"></param>
    ''' <remarks></remarks>
    Public Sub setTime(pTime As Nullable(Of DateTime))
        ' mTime is a plain field, so the display is repainted here by hand.
        mTime = pTime
        showValue()
    End Sub
    ''' <summary>
    ''' 设置时间，如内容显示为更新时间，则会自动显示时间
    ''' </summary>
    ''' <param name="pTime"></param>
    ''' <remarks></remarks>
    Public Sub setTime(pTime As DateTime)
        mTime = pTime
        showValue()
    End Sub
    ''' <summary>
    ''' 设置显示的值，并设置时间为更新时间
    ''' </summary>
    ''' <param name="pMessage"></param>
    ''' <param name="pTime"></param>
    ''' <remarks></remarks>
    Public Sub setText(pMessage As String, pTime As DateTime)
        ' Time is set before the text so that the single showValue call shows both.
        mTime = pTime
        mText = pMessage
        showValue()
    End Sub
    ''' <summary>
    ''' 设置时间，并设置显示的值
    ''' </summary>
    ''' <param name="pMessage"></param>
    ''' <param name="pTime"></param>
    ''' <remarks></remarks>
    Public Sub setText(pMessage As String, pTime As Nullable(Of DateTime))
        mTime = pTime
        mText = pMessage
        showValue()
    End Sub
    ''' <summary>
    ''' 设置要显示的默认起，如果当时没值显示，则一直显示这个值
    ''' </summary>
    ''' <param name="pMessage"></param>
    ''' <remarks></remarks>
    Public Sub setText(pMessage As String)
        mText = pMessage
        showValue()
    End Sub
    Public Sub setUnit(pUnitManager As UnitManagerBase, pUnitClass As EMUnitClass)
        ' The manager is assigned first so that the mUnitClass setter reads the unit label from
        ' it.
        mUnitManager = pUnitManager
        mUnitClass = pUnitClass
    End Sub
    Public Sub setUnit(pUnitManager As UnitManagerBase)
        ' This overload neither repaints nor updates the unit label.
        mUnitManager = pUnitManager
    End Sub
    <Description("显示的数据,一般在程序执行时显示"), Browsable(False)> _
    Protected Property mValue As Nullable(Of Double)
        Get
            Return _Value
        End Get
        Set(value As Nullable(Of Double))
            ' Design-time values are dropped, so the designer never stores data or starts the
            ' timer.
            If Me.DesignMode Then Exit Property
            ' Nullable Equals treats two Nothings as equal, so only a real change raises the
            ' counter and starts the tint. An unchanged value still repaints, still stamps the
            ' time and still adds a chart point.
            If _Value.Equals(value) = False Then
                ' Each change adds 4 and wraps at 10: 0 becomes 4, 4 becomes 8, and 8 becomes 12,
                ' which resets to 0. A third quick change therefore clears the tint instead of
                ' deepening it.
                _changedCounter += 4
                If _changedCounter >= 10 Then _changedCounter = 0
                startColorTimer()
                _Value = value
            End If
            ' Only a non-null value is stamped with the current time.
            If _Value.HasValue AndAlso _AutoTime Then
                mTime = DateTime.Now
            End If
            showValue()
            If mShowChart Then
                ' addChartData stores a Nothing value as 0.
                addChartData(_Value)
            End If
        End Set
    End Property
    Protected _Value As Nullable(Of Double)
    ''' <summary>
    ''' Shared by value changes, status changes and the one-second timer; showBackColor maps 2 to 9
    ''' to shades of yellow and any other value to the default color.
    ''' </summary>
    Protected _changedCounter As Integer
    Protected _StatusManager As DataStatusManage
    <Browsable(False), Description("要显示的状态信息,一般在程序执行时赋值")> _
    Protected Property mStatus As DataStatusManage
        Get
            Return _StatusManager
        End Get
        Set(value As DataStatusManage)
            If Me.DesignMode Then Exit Property
            ' Both handlers are removed, so a manager that is replaced or cleared stops feeding
            ' this control.
            If _StatusManager IsNot Nothing Then
                RemoveHandler _StatusManager.eStatusChanged, AddressOf statusChanged
                RemoveHandler _StatusManager.eValueChanged, AddressOf valueChanged
            End If
            ' Only a real manager replaces a contract binding; assigning Nothing leaves the
            ' contract alone, and the contract bindStatusX unbinds it itself.
            If value IsNot Nothing Then unbindStatusContract()
            _StatusManager = value
            ' The reader is rebuilt even for Nothing, so _Reader is not Nothing after this setter
            ' runs.
            _Reader = New DataStatusReader(_StatusManager)
            If _StatusManager IsNot Nothing Then
                AddHandler _StatusManager.eStatusChanged, AddressOf statusChanged
                ' CInt rounds half to even, so 90 seconds give 2 and 150 seconds also give 2.
                Me.mOvertimeMinute = CInt(_StatusManager.mOvertimeSecond / 60)
            End If
            ' Runs statusChanged directly so that borders and icons match the new manager at once.
            statusChanged(Me, EventArgs.Empty)
        End Set
    End Property
    ''' <summary>
    ''' Assigning this does not repaint. statusChanged overwrites it with the reader's value time
    ''' whenever that time has a value.
    ''' </summary>
    Protected mTime As Nullable(Of Date)
    Protected _TimeFormat As String = "MM-dd HH:mm:ss"
    ''' <summary>
    ''' 时间显示格式，默认为MM-dd HH:mm:ss
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <CategoryAttribute("MAX Member")> _
    <Description("时间显示格式,默认为MM-dd HH:mm:ss")> _
    <DisplayName("时间显示格式")> _
    Public Property mTimeFormat As String
        Get
            Return _TimeFormat
        End Get
        Set(value As String)
            ' An unchanged format skips the repaint.
            If _TimeFormat.Equals(value) = False Then
                _TimeFormat = value
                If Me.DesignMode = False Then
                    Me.showValue()
                End If
            End If
        End Set
    End Property
    Private _showWidth As Integer

    ''' <summary>
    ''' 显示数值的宽度
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <CategoryAttribute("MAX Member")> _
    <Description("内容显示框的宽度,默认为150")> _
    <DisplayName("内容框长度")> _
    Public Property mShowWidth As Integer
        Get
            Return _showWidth
        End Get
        Set(value As Integer)
            _showWidth = value
            ' The chart is kept the same width as the text box, so switching modes does not shift
            ' the layout.
            xShow.Width = _showWidth
            ' run applies _showWidth to the text box again after its own layout.
            Me.xMicroChart.ChartWidth = _showWidth
            If Me.DesignMode Then
                Me.xItemPanel.Refresh()
            End If
        End Set
    End Property
    Private _captionWidth As Integer = 80
    ''' <summary>
    ''' 标题栏的宽度，默认为80
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <CategoryAttribute("MAX Member")> _
    <Description("抬对框的宽度,默认为80")> _
    <DisplayName("抬头框长度")> _
    Public Property mCaptionWidth As Integer
        Get
            Return _captionWidth
        End Get
        Set(value As Integer)
            _captionWidth = value
            ' run narrows this width by 13 when only one mode is offered.
            xCaption.FixedSize = New Size(_captionWidth, xCaption.FixedSize.Height)
            If Me.DesignMode Then
                Me.xItemPanel.Refresh()
            End If
        End Set
    End Property

    <CategoryAttribute("MAX Member")> _
    <Description("是否显示内容,默认为true")> _
    <DisplayName("显示数值")> _
    Public Property mShowValue As Boolean
        Get
            ' Each mode is one bit of _ShowType. The setters add or subtract a bit only when its
            ' state differs, so the arithmetic acts like OR and AND NOT: with value and time
            ' offered (5), enabling status gives 7 and disabling it gives 5 again.
            Return (_ShowType And EMSDVShowValue.eValue) > 0
        End Get
        Set(value As Boolean)
            If value Then
                If (_ShowType And EMSDVShowValue.eValue) = 0 Then
                    _ShowType += EMSDVShowValue.eValue
                End If
                If Me.DesignMode = False Then
                    showValue()
                End If
            Else
                If (_ShowType And EMSDVShowValue.eValue) > 0 Then
                    _ShowType -= EMSDVShowValue.eValue
                End If
                If Me.DesignMode = False Then
                    showValue()
                End If
            End If
            ' The sub-item's visibility is what showValue counts to decide whether the caption
            ' drop-down is shown.
            xBtnValue.Visible = value
            xItemPanel.Refresh()
        End Set
    End Property
    <CategoryAttribute("MAX Member")> _
    <Description("是否显示状态,默认为false")> _
    <DisplayName("显示状态")> _
    Public Property mShowStatus As Boolean
        Get
            Return (_ShowType And EMSDVShowValue.eStatus) > 0
        End Get
        Set(value As Boolean)
            If value Then
                If (_ShowType And EMSDVShowValue.eStatus) = 0 Then
                    _ShowType += EMSDVShowValue.eStatus
                End If
                If Me.DesignMode = False Then
                    showValue()
                End If
            Else
                If (_ShowType And EMSDVShowValue.eStatus) > 0 Then
                    _ShowType -= EMSDVShowValue.eStatus
                End If
                If Me.DesignMode = False Then
                    showValue()
                End If
            End If
            ' Hiding the sub-item also takes the mode out of the caption click cycle, which skips
            ' invisible items.
            xStatus.Visible = value
            xItemPanel.Refresh()
        End Set
    End Property
    <CategoryAttribute("MAX Member")> _
    <Description("是否显示时间,默认为false")> _
    <DisplayName("显示时间")> _
    Public Property mShowTime As Boolean
        Get
            Return (_ShowType And EMSDVShowValue.eTime) > 0
        End Get
        Set(value As Boolean)
            If value Then
                If (_ShowType And EMSDVShowValue.eTime) = 0 Then
                    _ShowType += EMSDVShowValue.eTime
                End If
                If Me.DesignMode = False Then
                    showValue()
                End If
            Else
                If (_ShowType And EMSDVShowValue.eTime) > 0 Then
                    _ShowType -= EMSDVShowValue.eTime
                End If
                If Me.DesignMode = False Then
                    showValue()
                End If
            End If
            ' The time mode bit also enables the background tint in showBackColor, whichever mode
            ' is checked.
            xTime.Visible = value
            xItemPanel.Refresh()
        End Set
    End Property

    <CategoryAttribute("MAX Member")> _
    <Description("是否显示趋势图表,默认为false")> _
    <DisplayName("显示趋势图")> _
    Public Property mShowChart As Boolean
        Get
            Return (_ShowType And EMSDVShowValue.eChart) > 0
        End Get
        Set(value As Boolean)
            If value Then
                If (_ShowType And EMSDVShowValue.eChart) = 0 Then
                    _ShowType += EMSDVShowValue.eChart
                End If
                If Me.DesignMode = False Then
                    ' Enabled after run, the trend gets the chart queue and lock that run made only
                    ' for a trend enabled before it.
                    If Me.Created AndAlso _DataList Is Nothing Then _DataList = New Queue(Of Double) : _RWLockDataList = New ReaderWriterLockSlim
                    showValue()
                End If
            Else
                If (_ShowType And EMSDVShowValue.eChart) > 0 Then
                    _ShowType -= EMSDVShowValue.eChart
                End If
                If Me.DesignMode = False Then
                    showValue()
                End If
            End If
            ' xChart is the caption sub-item; the chart control itself is xMicroChart, which the
            ' click handlers show or hide.
            xChart.Visible = value
            xItemPanel.Refresh()
        End Set
    End Property
    ''' <summary>
    ''' Bit set of the offered modes; run checks the first offered one, in the order value, status,
    ''' time, chart.
    ''' </summary>
    Private _ShowType As EMSDVShowValue
    Private _ShowColor As Color
    ''' <summary>
    ''' Trend points, guarded by _RWLockDataList because mValue can be set from any thread while
    ''' showValue reads on the UI thread. A point is dropped once the count is over 100, so at most
    ''' 101 are kept: at 101, one is removed and one is added.
    ''' </summary>
    Protected _DataList As Queue(Of Double)
    Protected _RWLockDataList As System.Threading.ReaderWriterLockSlim
    Protected Sub showBackColor()
        ' The tint is applied only when the time mode is offered and the notChangeBackColor
        ' setting is off.
        If Me.mShowTime AndAlso _notChangeBackColor = False Then
            Select Case _changedCounter
                ' After a change the counter is 4, which gives (255,255,195). Timer ticks take it
                ' to 3 (215) and 2 (235), then to 1, which falls to the default color; at 0 the
                ' timer stops.
                Case 2
                    xShow.BackColor = Color.FromArgb(255, 255, 235)
                Case 3
                    xShow.BackColor = Color.FromArgb(255, 255, 215)
                Case 4
                    xShow.BackColor = Color.FromArgb(255, 255, 195)
                Case 5
                    xShow.BackColor = Color.FromArgb(255, 255, 175)
                Case 6
                    xShow.BackColor = Color.FromArgb(255, 255, 155)
                Case 7
                    xShow.BackColor = Color.FromArgb(255, 255, 135)
                Case 8
                    xShow.BackColor = Color.FromArgb(255, 255, 115)
                Case 9
                    xShow.BackColor = Color.FromArgb(255, 255, 95)
                Case Else
                    xShow.BackColor = System.Windows.Forms.Control.DefaultBackColor
            End Select
        Else
            ' Resets only when needed, which avoids repainting the box on each timer tick.
            If xShow.BackColor <> System.Windows.Forms.Control.DefaultBackColor Then
                xShow.BackColor = System.Windows.Forms.Control.DefaultBackColor
            End If
        End If
    End Sub
    Public Sub showTextColor()
        ' Only a DataStatusManage binding changes the text color; with a contract binding,
        ' _StatusManager is Nothing and the color stays as it was.
        If _StatusManager Is Nothing Then
            Exit Sub
        End If
        ' Red marks a missing value or a status with exceptionValue or fault.
        If Not _Value.HasValue OrElse _StatusManager.containStatus(EMDataStatus.exceptionValue) OrElse _StatusManager.containStatus(EMDataStatus.fault) Then
            xShow.ForeColor = Color.Red
        Else
            xShow.ForeColor = System.Windows.Forms.Control.DefaultForeColor
        End If
    End Sub
    Protected Sub showValue()
        ' Central repaint. It returns early in the designer, after disposal and once disposeMe has
        ' cleared the unit manager.
        If Me.DesignMode Then
            Exit Sub
        End If
        If Me.IsDisposed Then Exit Sub
        If mUnitManager Is Nothing Then
            Exit Sub
        End If
        If Me.InvokeRequired Then
            ' Posts itself to the UI thread, so any thread can call it; the posted call repaints
            ' later.
            Dim d As New CommHandlerNoArgs(AddressOf showValue)
            Me.BeginInvoke(d)
            Exit Sub
        End If
        '根据显示的要求进行显示二值的操作
        Dim bNum As Integer = 0
        ' With one visible sub-item or none there is nothing to switch between, so the drop-down
        ' arrow is hidden and the unit label takes its 13 pixels, matching the 13 that run takes
        ' from the caption.
        For Each item As DevComponents.DotNetBar.BaseItem In xCaption.SubItems
            If item.Visible Then bNum += 1
        Next
        If bNum <= 1 Then
            xCaption.ShowSubItems = False
            xLabUnit.Width = mUnitWidth + 13
        Else
            xCaption.ShowSubItems = True
        End If
        ' The tint is applied in every mode, before the mode chooses the text.
        showBackColor()
        Dim dValue As Double
        ' The first checked sub-item decides, in the order value, status, time, chart. When none
        ' is checked, mText is shown on a silver background.
        If Me.mShowValue AndAlso xBtnValue.Checked Then
            ' Value mode needs a bound status with data. With no reader or an empty one, the
            ' method returns before writing the text and repainting the panel.
            If _Reader Is Nothing OrElse _Reader.isEmpty Then
                Exit Sub
            End If
            showTextColor()
            ' A noneValue status or a null value shows the null text instead of a number.
            If _Reader.notContains(EMDataStatus.noneValue) AndAlso _Value.HasValue Then

                dValue = _Value.Value
                ' The maximum is applied before the minimum, so the minimum wins if the two
                ' overlap: a value of 7 with maximum 5 and minimum 10 becomes 5 and then 10.
                If _MaxValue.HasValue Then
                    dValue = Math.Min(dValue, _MaxValue.Value)
                End If
                If _MinValue.HasValue Then
                    dValue = Math.Max(dValue, _MinValue.Value)
                End If
                If mUnitClass = EMUnitClass.none Then
                    ' With no unit, a value of 3.14159 and 2 decimal places gives the format "F2"
                    ' and the text "3.14".
                    xShow.Text = dValue.ToString("F" & mDecimalPlace)
                Else
                    xShow.Text = mUnitManager.formatByUnitClass(mUnitClass, dValue, False)
                End If
            Else
                xShow.Text = mNullValueInfo
            End If
        ElseIf Me.mShowStatus AndAlso xStatus.Checked Then
            ' Unlike the other modes, status mode without data falls back to mText instead of
            ' returning.
            If _Reader IsNot Nothing AndAlso Not _Reader.isEmpty Then
                showTextColor()
                xShow.Text = _Reader.statusText
            Else
                xShow.Text = mText
            End If
        ElseIf Me.mShowTime AndAlso xTime.Checked Then
            If _Reader Is Nothing OrElse _Reader.isEmpty Then
                Exit Sub
            End If
            ' The stored time has priority. The status manager's value time is the fallback.
            If Me.mTime.HasValue Then
                xShow.Text = Me.mTime.Value.ToString(mTimeFormat)
            ElseIf _Reader.valueTime.HasValue Then
                xShow.Text = _Reader.valueTime.Value.ToString(mTimeFormat)
            Else
                xShow.Text = mNullValueInfo
            End If
        ElseIf Me.mShowChart AndAlso xChart.Checked Then
            If _Reader Is Nothing OrElse _Reader.isEmpty Then
                Exit Sub
            End If
            If Me.DesignMode = False Then
                ' Waits up to one second for the read lock; on a timeout the chart keeps its old
                ' points. ToList copies the queue, so the chart does not hold the queue after the
                ' lock is released.
                If _RWLockDataList.TryEnterReadLock(1000) Then
                    Try
                        xMicroChart.DataPoints = _DataList.ToList
                        xMicroChart.Refresh()
                    Finally
                        _RWLockDataList.ExitReadLock()
                    End Try
                End If
            End If
        Else
            xShow.Text = Me.mText
            ' The silver background marks that no mode is checked.
            xShow.BackColor = Color.Silver
        End If
        Me.xItemPanel.Refresh()
    End Sub
    Protected Sub addChartData(pPoint As Nullable(Of Double))
        ' Before run or the chart setter has created the queue, and after disposeMe, points are
        ' dropped.
        If _DataList Is Nothing Then Exit Sub
        ' Waits up to one second; on a timeout the point is lost.
        If _RWLockDataList.TryEnterWriteLock(1000) Then
            Try
                If _DataList.Count > 100 Then
                    _DataList.Dequeue()
                End If
                _DataList.Enqueue(pPoint.GetValueOrDefault(0))
            Finally
                _RWLockDataList.ExitWriteLock()
            End Try
        End If

    End Sub
    Private Sub xBtnValue_Click(sender As System.Object, e As System.EventArgs) Handles xBtnValue.Click
        ' The value, status and time modes share the text box, so each of their clicks hides the
        ' chart, shows the box and repaints it.
        Me.xMicroChart.Visible = False
        xShow.Visible = True
        xShowContainer.Visible = True
        xItemPanel.Refresh()
        showValue()
    End Sub

    Private Sub xStatus_Click(sender As System.Object, e As System.EventArgs) Handles xStatus.Click
        Me.xMicroChart.Visible = False
        xShow.Visible = True
        xShowContainer.Visible = True
        xItemPanel.Refresh()
        showValue()
    End Sub

    Private Sub xTime_Click(sender As System.Object, e As System.EventArgs) Handles xTime.Click
        Me.xMicroChart.Visible = False
        xShow.Visible = True
        xShowContainer.Visible = True
        xItemPanel.Refresh()
        showValue()
    End Sub

    Private Sub xChart_Click(sender As System.Object, e As System.EventArgs) Handles xChart.Click
        ' The chart mode swaps the box for the micro chart; showValue then loads the queued points
        ' into it.
        Me.xMicroChart.Visible = True
        xShow.Visible = False
        xShowContainer.Visible = False
        xItemPanel.Refresh()
        showValue()
    End Sub

    Private Sub UCSingleDataView_ClientSizeChanged(sender As System.Object, e As System.EventArgs) Handles Me.ClientSizeChanged
        ' The caption keeps its width and follows the control's height, minus 4.
        xCaption.FixedSize = New Size(xCaption.FixedSize.Width, Me.Size.Height - 4)
    End Sub

    Private Sub UCSingleDataView_Disposed(sender As System.Object, e As System.EventArgs) Handles Me.Disposed
        ' Ties clean-up to disposal, so handlers, the timer and the lock are released even when
        ' the owner never calls disposeMe.
        Me.disposeMe()
    End Sub


    Private Sub UCSingleDataView_HandleDestroyed(sender As System.Object, e As System.EventArgs) Handles Me.HandleDestroyed
        ' The chart is disposed when the handle goes, before the control itself is disposed.
        If xMicroChart.IsDisposed = False Then
            xMicroChart.Dispose()
        End If
    End Sub

    Private Sub UCSingleDataView_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Layout, settings and the chart queue are set up on first load, so these depend on the
        ' designer properties already being set by then.
        Me.run()
    End Sub

    Private Sub colorTimerElapsed(sender As System.Object, e As System.Timers.ElapsedEventArgs)
        ' The timer runs on the UI thread; each tick lowers the counter by one until it reaches 0,
        ' then stops the timer and repaints.
        If Me.mHalt Then Exit Sub
        If _changedCounter > 0 Then
            _changedCounter -= 1
        Else
            _changedCounter = 0
            If _ColorTimer IsNot Nothing Then
                _ColorTimer.Stop()
            End If
        End If
        showValue()
    End Sub

    Private Sub xCaption_Click(sender As System.Object, e As System.EventArgs) Handles xCaption.Click
        ' Cycles the mode: finds the visible sub-item after the checked one, wraps to the first
        ' visible one when there is none, and raises its Click so that its handler switches the
        ' display. With value and time visible and time checked, it selects value.
        Dim itemChecked As DevComponents.DotNetBar.ButtonItem = Nothing
        Dim nextItem As DevComponents.DotNetBar.ButtonItem = Nothing
        For Each item As DevComponents.DotNetBar.ButtonItem In xCaption.SubItems
            If item.Visible = False Then Continue For
            If item.Checked Then
                itemChecked = item
            ElseIf itemChecked IsNot Nothing Then
                nextItem = item
                Exit For
            End If
        Next
        If nextItem Is Nothing Then
            For Each item As DevComponents.DotNetBar.ButtonItem In xCaption.SubItems
                If item.Visible = False Then Continue For
                nextItem = item
                Exit For
            Next

        End If
        If nextItem IsNot Nothing Then
            nextItem.RaiseClick()
        End If
    End Sub
    Public Sub New()
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Read from settings in run; when true, a manual value sets only the hand icon's tooltip and
    ''' never shows the icon.
    ''' </summary>
    Private _notShowHandIcon As Boolean
    ''' <summary>
    ''' Read from settings in run; when true, no color timer starts and the background stays at its
    ''' default. If the first setting fails to parse, this one is not read and stays False.
    ''' </summary>
    Private _notChangeBackColor As Boolean
    Private Sub statusChanged(sender As Object, e As EventArgs)
        If Me.DesignMode Then Exit Sub
        If mHalt Then Exit Sub
        If Me.InvokeRequired Then
            Dim d As New EventHandler(AddressOf statusChanged)
            Me.BeginInvoke(d, sender, e)
            Exit Sub
        End If
        ' A status change raises the tint the same way a value change does, wrapping at 10.
        _changedCounter += 4
        If _changedCounter >= 10 Then _changedCounter = 0
        startColorTimer()

        If _Reader IsNot Nothing AndAlso Not _Reader.isEmpty Then
            ' The changeOver text is set first, so any limit text below replaces it.
            If _Reader.contains(EMDataStatus.changeOver) Then
                xBtnAlert.Tooltip = _Reader.singleText(EMDataStatus.changeOver)
            End If
            ' Simple mode leaves the borders as they are and only sets the tooltip, the hard limit
            ' hh taking priority over ha.
            If mAlertSimpleMode Then
                ' No borders in simple mode; the icon below tells of the limits.
                If _Reader.contains(EMDataStatus.hh) Then
                    xBtnAlert.Tooltip = _Reader.singleText(EMDataStatus.hh)
                ElseIf _Reader.contains(EMDataStatus.ha) Then
                    xBtnAlert.Tooltip = _Reader.singleText(EMDataStatus.ha)
                End If
            ElseIf _Reader.contains(EMDataStatus.hh) Then
                ' High limits mark the right border and low limits the left one; hard limits (hh,
                ' ll) use width 7 with a red background, soft limits (ha, la) use width 5.
                xShow.Border.BorderRightColor = Color.Red
                xShow.Border.BorderRightWidth = 7
                xShow.Border.BackColor = Color.Red
                xBtnAlert.Tooltip = _Reader.singleText(EMDataStatus.hh)
            Else
                ' The border background is restored only when the low side has no hard limit, so
                ' it does not clear the red that ll sets below.
                If _Reader.notContains(EMDataStatus.ll) = True Then
                    xShow.Border.BackColor = _oldBorderBackColor
                End If
                If _Reader.contains(EMDataStatus.ha) Then
                    xShow.Border.BorderRightColor = Color.Red
                    xShow.Border.BorderRightWidth = 5
                    xBtnAlert.Tooltip = _Reader.singleText(EMDataStatus.ha)
                Else
                    ' _oldBorderColor is captured in run before any status paints, so clearing a
                    ' limit returns the border to its starting look.
                    xShow.Border.BorderRightColor = _oldBorderColor
                    xShow.Border.BorderRightWidth = 0
                End If
            End If

            If mAlertSimpleMode Then
                If _Reader.contains(EMDataStatus.ll) Then
                    xBtnAlert.Tooltip = _Reader.singleText(EMDataStatus.ll)
                ElseIf _Reader.contains(EMDataStatus.la) Then
                    xBtnAlert.Tooltip = _Reader.singleText(EMDataStatus.la)
                End If
            ElseIf _Reader.contains(EMDataStatus.ll) Then
                xShow.Border.BorderLeftColor = Color.Red
                xShow.Border.BorderLeftWidth = 7
                xShow.Border.BackColor = Color.Red
                xBtnAlert.Tooltip = _Reader.singleText(EMDataStatus.ll)
            Else
                ' This mirrors the high side: the background is kept red while hh is present.
                If _Reader.notContains(EMDataStatus.hh) = True Then
                    xShow.Border.BackColor = _oldBorderBackColor
                End If
                If _Reader.contains(EMDataStatus.la) Then
                    xShow.Border.BorderLeftColor = Color.Red
                    xShow.Border.BorderLeftWidth = 5
                    xBtnAlert.Tooltip = _Reader.singleText(EMDataStatus.la)
                Else
                    xShow.Border.BorderLeftColor = _oldBorderColor
                    xShow.Border.BorderLeftWidth = 0
                End If
            End If
            ' The icon shows for any limit, and for changeOver only when mShowChangeTarget is set;
            ' mNotShowAlertIcon hides it in every case.
            If Not mNotShowAlertIcon AndAlso (_Reader.contains(EMDataStatus.ha) OrElse _
                _Reader.contains(EMDataStatus.hh) OrElse _
                _Reader.contains(EMDataStatus.la) OrElse _
                _Reader.contains(EMDataStatus.ll) OrElse _
                (mShowChangeTarget AndAlso _Reader.contains(EMDataStatus.changeOver))) Then
                If xBtnAlert.Visible = False Then
                    xBtnAlert.Visible = True
                End If
            Else
                If xBtnAlert.Visible Then
                    xBtnAlert.Visible = False
                    ' The tooltip is cleared only when the icon is hidden, so stale limit text
                    ' does not survive to the next time it appears.
                    xBtnAlert.Tooltip = ""
                End If
            End If
            If _Reader.contains(EMDataStatus.manualValue) Then
                ' The hand icon appears for manual values unless the notShowHandIcon setting is
                ' on; its tooltip is updated either way.
                If Not xHand.Visible AndAlso _notShowHandIcon = False Then
                    xHand.Visible = True
                End If
                If _Reader.contains(EMDataStatus.manualValue) Then
                    xHand.Tooltip = _Reader.singleText(EMDataStatus.manualValue)
                End If
            Else
                If xHand.Visible Then
                    xHand.Visible = False
                    xHand.Tooltip = ""
                End If

            End If
            If _Reader.contains(EMDataStatus.overtime) Then
                ' The timeout tooltip is set only when the icon appears, so its text stays the
                ' same while the icon remains visible.
                If Not xBtnTimeout.Visible Then
                    xBtnTimeout.Visible = True
                    xBtnTimeout.Tooltip = _Reader.singleText(EMDataStatus.overtime)
                End If
            Else
                If xBtnTimeout.Visible Then
                    xBtnTimeout.Visible = False
                    xBtnTimeout.Tooltip = ""
                End If
            End If
            ' The reader's value time replaces the stored time whenever it has a value.
            If _Reader.valueTime.HasValue Then
                mTime = _Reader.valueTime
            End If
        End If
        Me.xItemPanel.Refresh()
    End Sub
    ''' <summary>
    ''' Takes value and time from the event arguments; bindStatusX with pAutoUpdateValue subscribes
    ''' it to the manager.
    ''' </summary>
    Private Sub valueChanged(sender As Object, e As ValueEventArgs(Of Double?))
        If Me.DesignMode Then Exit Sub
        If mHalt Then Exit Sub
        If Me.InvokeRequired Then
            Dim d As New EventHandler(Of ValueEventArgs(Of Double?))(AddressOf valueChanged)
            Me.BeginInvoke(d, sender, e)
            Exit Sub
        End If
        ' The mValue setter repaints and adds the chart point; the time follows from the event.
        Me.mValue = e.mValue
        Me.mTime = e.mValueTime
    End Sub
    ''' <summary>
    ''' Powers of two, so that the modes combine as bits in _ShowType.
    ''' </summary>
    Enum EMSDVShowValue
        eValue = 1
        eStatus = 2
        eTime = 4
        eChart = 8
    End Enum
    Public Property mLoaded As Boolean Implements IUCRun.mLoaded
        Get
            Return _mLoaded
        End Get
        Set(ByVal Value As Boolean)
            _mLoaded = Value
        End Set
    End Property
    Private _mLoaded As Boolean
    Public Sub bindEvent() Implements IUCRun.bindEvent
    End Sub

    Public Sub breakEvent() Implements IUCRun.breakEvent
    End Sub

    Public Sub disposeMe() Implements IUCRun.disposeMe
        ' Set first, so that events and timer ticks arriving during teardown return early.
        Me.mHalt = True
        If _StatusManager IsNot Nothing Then
            RemoveHandler _StatusManager.eStatusChanged, AddressOf statusChanged
            RemoveHandler _StatusManager.eValueChanged, AddressOf valueChanged
        End If
        ' The global property handler is added in run; it is removed here so that the shared
        ' object no longer holds this control.
        If MyHub.mBase.mGlobalProperty IsNot Nothing Then
            RemoveHandler MyHub.mBase.mGlobalProperty.PropertyChanged, AddressOf globalPropertyChanged
        End If
        If _RWLockDataList IsNot Nothing Then
            _RWLockDataList.Dispose()
        End If
        If _ColorTimer IsNot Nothing Then
            RemoveHandler _ColorTimer.Elapsed, AddressOf colorTimerElapsed
            _ColorTimer.Dispose()
        End If
        If _DataList IsNot Nothing Then
            _DataList.Clear()
        End If
        ' Fields are set to Nothing after clean-up; addChartData and showValue test them before
        ' use.
        _DataList = Nothing
        _ColorTimer = Nothing
        _RWLockDataList = Nothing
        mUnitManager = Nothing
        _StatusManager = Nothing
        ' The contract binding is dropped last, through the same path a rebinding uses.
        unbindStatusContract()
    End Sub

    Public Property mHalt As Boolean Implements IUCRun.mHalt
        Get
            Return _mHalt
        End Get
        Set(ByVal Value As Boolean)
            _mHalt = Value
        End Set
    End Property

    Public Sub run() Implements IUCRun.run
        If Me.DesignMode Then Exit Sub
        ' Checks the first offered mode, so that showValue has a mode to display.
        If Me.mShowValue Then
            xBtnValue.Checked = True
        ElseIf Me.mShowStatus Then
            xStatus.Checked = True
        ElseIf Me.mShowTime Then
            xTime.Checked = True
        ElseIf Me.mShowChart Then
            xChart.Checked = True
        End If
        _NullValueInfo = MyHub.mBase.mAppSetting.getModuleSettingValue(ExtendModuleEnum.common, "NullValueShow", "??????")
        ' The starting border colors are saved before any status paints, and statusChanged
        ' restores them when a limit clears.
        _oldBorderColor = xShow.Border.BorderColor
        _oldBorderBackColor = xShow.Border.BackColor

        xShow.BorderStyle = Windows.Forms.BorderStyle.FixedSingle
        xShow.Height = xItemPanel.Height - 8
        xShow.ReadOnly = True
        xShow.Width = _showWidth
        ' A clone of the design font is kept, so each font-size adjustment scales from it rather
        ' than from the last adjusted size.
        _baseFont = CType(xShow.Font.Clone, Font)
        xShow.Font = FontHelper.adjustFontSize(_baseFont, MyHub.mBase.mGlobalProperty.fontSizeAdjust)
        AddHandler MyHub.mBase.mGlobalProperty.PropertyChanged, AddressOf globalPropertyChanged
        xLabUnit.Width = _UnitWidth
        ' With exactly one mode offered, the caption gives up the 13 pixels that the unit label
        ' gains in showValue.
        If _ShowType = EMSDVShowValue.eChart OrElse _ShowType = EMSDVShowValue.eStatus OrElse _
           _ShowType = EMSDVShowValue.eTime OrElse _ShowType = EMSDVShowValue.eValue Then
            xCaption.FixedSize = New Size(_captionWidth - 13, xCaption.FixedSize.Height)
        Else
            xCaption.FixedSize = New Size(_captionWidth, xCaption.FixedSize.Height)
        End If
        If Me.DesignMode = False Then
            ' The chart queue and lock are created here if trend mode is enabled at this point. If
            ' trend mode is enabled later, its setter creates them.
            If Me.mShowChart Then
                _DataList = New Queue(Of Double)
                _RWLockDataList = New ReaderWriterLockSlim
            End If
            Try
                ' A value that Boolean.Parse rejects is logged, and the setting keeps its False
                ' default.
                _notShowHandIcon = Boolean.Parse(MyHub.mBase.mAppSetting.getModuleSettingValue(ExtendModuleEnum.common, "notShowHandIcon", "False"))
                _notChangeBackColor = Boolean.Parse(MyHub.mBase.mAppSetting.getModuleSettingValue(ExtendModuleEnum.common, "notChangeBackColor", "False"))
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writerError(Me, ex, "UCSingleDataView._notShowHandIcon", Nothing)
            End Try

        End If


    End Sub

    Protected ReadOnly Property DesignMode As Boolean
        Get
            ' Also reports design time under the LicenseManager and inside the DEVENV process,
            ' because the base property alone can report False in constructors and nested
            ' controls.
            If (LicenseManager.UsageMode = LicenseUsageMode.Designtime) Then
                Return True
            End If
            If System.Diagnostics.Process.GetCurrentProcess().ProcessName.Equals("DEVENV", StringComparison.OrdinalIgnoreCase) Then
                Return True
            End If
            Return MyBase.DesignMode
        End Get
    End Property
    Private _oldBorderColor As Color
    Private _oldBorderBackColor As Color
    Private _ColorTimer As System.Timers.Timer
    Private _mHalt As Boolean

    Private Sub globalPropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs)
        ' Only fontSizeAdjust is handled, compared without regard to case; the new size is applied
        ' to _baseFont on the UI thread.
        If String.Compare(e.PropertyName, "fontSizeAdjust", True) = 0 Then
            If Me.InvokeRequired Then
                Me.BeginInvoke(New EventHandler(Of PropertyChangedEventArgs)(AddressOf globalPropertyChanged), sender, e)
            Else
                xShow.Font = FontHelper.adjustFontSize(_baseFont, MyHub.mBase.mGlobalProperty.fontSizeAdjust)
            End If
        End If
    End Sub
    ''' <summary>
    ''' The unscaled font clone from run that each font-size adjustment starts from.
    ''' </summary>
    Dim _baseFont As Font
End Class
