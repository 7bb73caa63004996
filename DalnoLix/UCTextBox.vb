' Shows one measured value in a bordered text box, with an optional caption and unit label, and
' colours the text, side bars and tooltip by the alarm status of a bound data source. A value
' reaches the box through mValue or mInfo. Both write the shared _showValue text, and showValue
' then moves it into the box on the UI thread. Status comes from one source at a time, either a
' DataStatusManage or a contracts IDataStatusManage, and is read through _Reader. statusChanged
' restyles the box whenever that source reports a change. run is called on Load and records the
' original border colours and font that later restyling and font scaling fall back to.
Imports System.ComponentModel
Imports Lorvinix.ShareModel
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
''' <summary>
''' Implements IUCRun, so a host can start the control with run, detach it with breakEvent and
''' release it with disposeMe; mLoaded turns true once Load has run.
''' </summary>
Public Class UCTextBox
    Implements IUCRun

    Private _showCaption As Boolean = False
    <CategoryAttribute("MAX Member"), DescriptionAttribute("显示抬头"), DisplayName("显示抬头")>
    Public Property mShowCaption() As Boolean
        Get
            Return _showCaption
        End Get
        Set(ByVal value As Boolean)
            _showCaption = value
            ' The caption and the spacer label that pads it from the value are always shown or
            ' hidden together.
            If _showCaption Then
                xLabEmpty.Visible = True
                xCaption.Visible = True
                xCaption.BackColor = Color.Transparent
                xLabEmpty.BackColor = Color.Transparent
            Else
                xLabEmpty.Visible = False
                xCaption.Visible = False
            End If
            xText.Refresh()
        End Set
    End Property

    Private _foreColor As Color = Color.FromKnownColor(KnownColor.Yellow)
    <DescriptionAttribute("文本框字体颜色"), DisplayName("字体颜色"), CategoryAttribute("MAX Member")> _
    Public Property mForeColor As Color
        Get
            Return _foreColor
        End Get
        Set(ByVal value As Color)
            _foreColor = value
            ' A colour equal to the system default text colour is stored but not applied, so the
            ' box keeps its current text colour.
            If Not _foreColor = Control.DefaultForeColor Then
                xText.ForeColor = _foreColor
            End If
            xText.Refresh()
        End Set
    End Property

    Private _backColor As Color = Color.FromKnownColor(KnownColor.WindowText)
    <CategoryAttribute("MAX Member"), DescriptionAttribute("文本框背景颜色"), DisplayName("背景色")>
    Public Property mBackColor() As Color
        Get
            Return _backColor
        End Get
        Set(ByVal value As Color)
            _backColor = value
            ' A colour equal to the system default back colour is stored but not applied to the
            ' box.
            If Not _backColor = Control.DefaultBackColor Then
                xText.BackColor = _backColor
            End If
            xText.Refresh()
        End Set
    End Property

    Private _Caption As String
    <DescriptionAttribute("显示的抬头文字"), CategoryAttribute("MAX Member"), DisplayName("标题")>
    Public Property mCaption As String
        Get
            Return _Caption
        End Get
        Set(ByVal value As String)
            _Caption = value
            xCaption.Text = _Caption
            xCaption.Refresh()
        End Set
    End Property

    Protected _NoneUnitText As String = String.Empty

    Private _HelpText As String
    <DescriptionAttribute("鼠标放在控件上时，会显示此帮助"), CategoryAttribute("MAX Member"), DisplayName("帮助提示")>
    Public Property mHelpText As String
        Get
            Return _HelpText
        End Get
        Set(ByVal value As String)
            _HelpText = value
            ' An empty or null help text leaves any tooltip set earlier on the box in place.
            If (Not DesignMode) AndAlso (Not String.IsNullOrEmpty(_HelpText)) Then
                xSuperTooltip.SetSuperTooltip(xText, New DevComponents.DotNetBar.SuperTooltipInfo(String.Empty, String.Empty, _HelpText, Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Default))
            End If
            Me.Refresh()
        End Set
    End Property

    Private mUnitManager As UnitManagerBase = New UnitManagerBase(ExtendModuleEnum.common)
    Private _UnitClass As EMUnitClass = EMUnitClass.none
    <DescriptionAttribute("计量单位类型"), CategoryAttribute("MAX Member"), DisplayName("计量单位类型")>
    Public Property mUnitClass As EMUnitClass
        Get
            Return _UnitClass
        End Get
        Set(ByVal value As EMUnitClass)
            _UnitClass = value
            ' Unit text is looked up only at run time, for a real unit class and with a unit
            ' manager present; setting none stores the value and leaves the unit label as it is.
            If (Not DesignMode) AndAlso (Not mUnitManager Is Nothing) AndAlso (Not _UnitClass = EMUnitClass.none) Then
                setUnit(_UnitClass)
                Me.Refresh()
            End If
        End Set
    End Property

    Protected _SpaceBeforeValue As Integer = 10
    <DescriptionAttribute("抬头和内容显示之间的间隔,方便内容对齐"), CategoryAttribute("MAX Member"), DisplayName("抬头和内容间隔")>
    Public Property mSpaceBeforeValue As Integer
        Get
            Return _SpaceBeforeValue
        End Get
        Set(ByVal value As Integer)
            _SpaceBeforeValue = value
            ' The empty label acts as a spacer, and its width is the gap between caption and
            ' value.
            xLabEmpty.Text = ""
            xLabEmpty.Width = _SpaceBeforeValue
            Me.Refresh()
        End Set
    End Property

    Protected _Value As New Nullable(Of Double)
    Private _showUnitWithValue As Boolean = False
    <CategoryAttribute("MAX Member"), BrowsableAttribute(True), DisplayName("计量单位与值一起显示"),
        DescriptionAttribute("计量单位与值一起显示,如果设置为true,则不显示专门的计量单位框，而与值一起显示")>
    Public Property mShowUnitWithValue As Boolean
        Get
            Return _showUnitWithValue
        End Get
        Set(ByVal value As Boolean)
            _showUnitWithValue = value
            ' With the unit shown alongside the value, the separate unit label is hidden and
            ' setUnit stops writing to it.
            xLabUnit.Visible = Not _showUnitWithValue
            If xLabUnit.Visible Then
                xLabUnit.BackColor = Color.Transparent
            End If
            Me.Refresh()
        End Set
    End Property

    Protected _NullValueInfo As String = "??????"
    <DisplayName("值"), DescriptionAttribute("能够自动进行单位的转化"), BrowsableAttribute(False)>
    Public Property mValue As Nullable(Of Double)
        Get
            Return _Value
        End Get
        Set(ByVal value As Nullable(Of Double))
            ' Values are ignored in the designer. A null value shows the null placeholder text,
            ' which run may replace from the module setting; any other value is formatted by
            ' formatValue into the shared display text.
            If DesignMode Then Return
            If Not value.HasValue Then
                _Value = Nothing
                _showValue = _NullValueInfo
            Else
                If Not value.Equals(_Value) Then
                    _Value = value
                End If
                _showValue = formatValue(_Value)
            End If
            showValue()
        End Set
    End Property

    Private _showValue As String = String.Empty
    <DescriptionAttribute("仅用来显示信息时，就使用此字段赋值"), BrowsableAttribute(False), DisplayName("信息")>
    Public WriteOnly Property mInfo As String
        Set(ByVal value As String)
            If DesignMode Then Return
            ' mInfo writes the same display text as mValue, so whichever was set last is what the
            ' box shows.
            If Not _showValue.Equals(value) Then
                _showValue = value
            End If
            showValue()
        End Set
    End Property

    Protected _Status As DataStatusManage = New DataStatusManage
    ''' <summary>
    ''' Switches the status source to a DataStatusManage. Handlers on the previous one and any
    ''' contract source are removed first, so only one source drives the box. With pAutoUpdateValue
    ''' the value event is also hooked and raised once, so the current value shows at once. The
    ''' closing statusChanged call styles the box for the new source straight away.
    ''' </summary>
    Public Sub bindStatusX(pStatus As DataStatusManage, Optional pAutoUpdateValue As Boolean = False)
        If DesignMode Then Return
        If Not _Status Is Nothing Then
            RemoveHandler _Status.eStatusChanged, AddressOf statusChanged
            RemoveHandler _Status.eValueChanged, AddressOf valueChanged
        End If
        unbindStatusContract()
        _Status = pStatus
        _Reader = New DataStatusReader(_Status)
        If Not _Status Is Nothing Then
            AddHandler _Status.eStatusChanged, AddressOf statusChanged
            If pAutoUpdateValue Then
                AddHandler _Status.eValueChanged, AddressOf valueChanged
                _Status.raiseValueEvents()
            End If
        End If
        statusChanged(Me, EventArgs.Empty)
    End Sub

    Private Sub valueChanged(sender As Object, e As ValueEventArgs(Of Double?))
        ' A null value in the event shows the null placeholder, as with mValue.
        mValue = e.mValue
    End Sub

    ''' <summary>
    ''' Fields initialise in declaration order, so this reader wraps the default DataStatusManage
    ''' created above.
    ''' </summary>
    Private _Reader As DataStatusReader = New DataStatusReader(_Status)
    Private _StatusContract As DalnoLix.Contracts.Base.IDataStatusManage
    Private _detachContractValue As Action

    ''' <summary>
    ''' Binds a status known through the contracts' interface (the entity layer's tank and gauge
    ''' data); it is shown the same way as this assembly's DataStatusManage.
    ''' </summary>
    Public Sub bindStatusX(pStatus As DalnoLix.Contracts.Base.IDataStatusManage, Optional pAutoUpdateValue As Boolean = False)
        If DesignMode Then Return
        If Not _Status Is Nothing Then
            RemoveHandler _Status.eStatusChanged, AddressOf statusChanged
            RemoveHandler _Status.eValueChanged, AddressOf valueChanged
            ' Clearing _Status keeps breakEvent and a later rebind from touching the old source
            ' again.
            _Status = Nothing
        End If
        unbindStatusContract()
        _StatusContract = pStatus
        _Reader = New DataStatusReader(pStatus)
        If _StatusContract IsNot Nothing Then
            AddHandler _StatusContract.eStatusChanged, AddressOf statusChanged
            If pAutoUpdateValue Then
                ' attachValueChanged returns the action that removes this subscription; it is kept
                ' so unbindStatusContract can undo it.
                _detachContractValue = DataStatusReader.attachValueChanged(_StatusContract, AddressOf contractValueChanged)
                ' Raising the value event once shows the current value straight away.
                _StatusContract.raiseEventsValueChanged()
            End If
        End If
        statusChanged(Me, EventArgs.Empty)
    End Sub

    Private Sub unbindStatusContract()
        If _StatusContract IsNot Nothing Then
            RemoveHandler _StatusContract.eStatusChanged, AddressOf statusChanged
        End If
        ' Running and then clearing the detach action makes a second unbind do nothing.
        If _detachContractValue IsNot Nothing Then _detachContractValue()
        _detachContractValue = Nothing
        _StatusContract = Nothing
    End Sub

    Private Sub contractValueChanged(sender As Object, e As EventArgs)
        ' The value is read back through the reader rather than taken from the event arguments.
        If _Reader IsNot Nothing Then mValue = _Reader.contractValue
    End Sub

    Private _textWidth As Integer = 150
    <DescriptionAttribute("内容显示框的宽度,默认为150"), CategoryAttribute("MAX Member"), DisplayName("内容框长度")>
    Public Property mShowControlWidth As Integer
        Get
            Return _textWidth
        End Get
        Set(ByVal value As Integer)
            _textWidth = value
            xText.Width = _textWidth
            Me.Refresh()
        End Set
    End Property

    Protected _changedCounter As Integer

    Public Sub setUnit(pUnitManager As UnitManagerBase, pUnitClass As EMUnitClass)
        mUnitManager = pUnitManager
        setUnit(pUnitClass)
    End Sub

    Public Sub setUnit(pUnitManager As UnitManagerBase)
        setUnit(pUnitManager, _UnitClass)
    End Sub

    Private Sub setUnit(pUnitClass As EMUnitClass)
        _UnitClass = pUnitClass
        ' The unit text comes from the unit manager's current view unit for the class, with
        ' _NoneUnitText passed along; the label is not written while the unit is shown with the
        ' value.
        If Not _showUnitWithValue Then
            xLabUnit.Text = mUnitManager.getCurrentViewUnitText(_UnitClass, _NoneUnitText)
        End If
    End Sub

    ''' <summary>
    ''' Writes the shared display text into the box and re-posts itself to the UI thread when called
    ''' from another thread. A hidden or disposed control is left unchanged, so a value set while
    ''' hidden shows only on the next call after the control becomes visible.
    ''' </summary>
    Protected Sub showValue()
        If DesignMode Then Return
        If Not Me.Visible Then Return
        If Me.IsDisposed Then Return
        If Me.InvokeRequired Then
            Dim d As New CommHandlerNoArgs(AddressOf showValue)
            Me.BeginInvoke(d, Nothing)
            Return
        End If
        xText.Text = _showValue
    End Sub

    Private _oldBorderColor As Color
    Private _oldBorderBackColor As Color
    ''' <summary>
    ''' Restyles the box from the reader. Normal status gives yellow text, no side bars, the
    ''' original border background, and the normal status text as tooltip. Otherwise high alarms
    ''' draw a right bar and low alarms a left bar in the alarm colour: width 7 with a red border
    ''' background for hh or ll, and width 5 for ha or la. For example, ha together with ll gives a
    ''' width-5 right bar, a width-7 left bar and a red background.
    ''' </summary>
    Private Sub statusChanged(sender As Object, e As EventArgs)
        If DesignMode Then Return
        ' Status events can arrive on another thread, so the handler re-posts itself with the same
        ' arguments to the UI thread.
        If Me.InvokeRequired Then
            Dim d As New EventHandler(AddressOf statusChanged)
            Me.BeginInvoke(d, sender, e)
            Return
        End If
        ' When the reader is empty the box keeps its current styling and is only refreshed.
        If _Reader IsNot Nothing AndAlso Not _Reader.isEmpty Then
            If _Reader.isNormal() Then
                mHelpText = _Reader.singleText(EMDataStatus.normal)
                mForeColor = Color.FromKnownColor(KnownColor.Yellow)
                xText.Border.BorderRightWidth = 0
                xText.Border.BorderLeftWidth = 0
                ' _oldBorderBackColor is captured in run; before Load it still holds Color.Empty.
                xText.Border.BackColor = _oldBorderBackColor
            Else
                If _HideAlert Then
                    ' The control is set to show no alarms: only the text colour tells of them.
                ElseIf _Reader.contains(EMDataStatus.hh) Then
                    xText.Border.BorderRightColor = _ForeAlarmColor
                    xText.Border.BorderRightWidth = 7
                    xText.Border.BackColor = Color.Red
                Else
                    ' The right side and background are reset before ha is checked, so an earlier
                    ' hh style does not linger.
                    xText.Border.BorderRightColor = _oldBorderColor
                    xText.Border.BorderRightWidth = -1
                    xText.Border.BackColor = _oldBorderBackColor
                    If _Reader.contains(EMDataStatus.ha) Then
                        xText.Border.BorderRightColor = _ForeAlarmColor
                        xText.Border.BorderRightWidth = 5
                    Else
                        xText.Border.BorderRightColor = _oldBorderColor
                        xText.Border.BorderRightWidth = -1
                    End If
                End If

                If _HideAlert Then
                ElseIf _Reader.contains(EMDataStatus.ll) Then
                    xText.Border.BorderLeftColor = _ForeAlarmColor
                    xText.Border.BorderLeftWidth = 7
                    xText.Border.BackColor = Color.Red
                Else
                    xText.Border.BorderLeftColor = _oldBorderColor
                    xText.Border.BorderLeftWidth = -1
                    ' The background is reset only when hh is absent, so the red set by the
                    ' right-side hh branch survives.
                    If _Reader.notContains(EMDataStatus.hh) Then
                        xText.Border.BackColor = _oldBorderBackColor
                    End If
                    If _Reader.contains(EMDataStatus.la) Then
                        xText.Border.BorderLeftColor = _ForeAlarmColor
                        xText.Border.BorderLeftWidth = 5
                    Else
                        xText.Border.BorderLeftColor = _oldBorderColor
                        xText.Border.BorderLeftWidth = -1
                    End If
                End If

                ' Text turns to the fail colour only when no alarm flag is present; with any alarm
                ' it keeps the colour it had.
                If _Reader.notContains(EMDataStatus.hh) AndAlso
                    _Reader.notContains(EMDataStatus.ha) AndAlso
                    _Reader.notContains(EMDataStatus.la) AndAlso
                    _Reader.notContains(EMDataStatus.ll) Then
                    mForeColor = _ForeFailColor
                End If
                mHelpText = _Reader.statusText()
            End If
        End If
        Me.Refresh()
    End Sub

    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
    End Sub
    Private Sub UCTextBox_AutoSizeChanged(sender As Object, e As EventArgs) Handles Me.AutoSizeChanged
        ' Keeps the text box the same height as the control when auto-size changes.
        xText.Height = Me.Height
    End Sub

    Private Sub UCTextBox_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        disposeMe()
    End Sub

    Private Sub UCTextBox_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' run comes first so the original border colours and the base font exist before any later
        ' restyling.
        run()
        mLoaded = True
    End Sub

    Private _mLoaded As Boolean
    Public Property mLoaded() As Boolean Implements IUCRun.mLoaded
        Get
            Return _mLoaded
        End Get
        Set(ByVal value As Boolean)
            _mLoaded = value
        End Set
    End Property

    Public Sub bindEvent() Implements IUCRun.bindEvent

    End Sub

    ''' <summary>
    ''' Detaches from whichever status source is bound: the contract source through
    ''' unbindStatusContract, and the DataStatusManage by removing both handlers and dropping it.
    ''' </summary>
    Public Sub breakEvent() Implements IUCRun.breakEvent
        unbindStatusContract()
        If Not _Status Is Nothing Then
            RemoveHandler _Status.eStatusChanged, AddressOf statusChanged
            RemoveHandler _Status.eValueChanged, AddressOf valueChanged
            _Status = Nothing
        End If
    End Sub

    Sub disposeMe() Implements IUCRun.disposeMe
        breakEvent()
        ' The global property handler is added only in run, so it is removed here when the global
        ' property object exists.
        If MyHub.mBase.mGlobalProperty IsNot Nothing Then
            RemoveHandler MyHub.mBase.mGlobalProperty.PropertyChanged, AddressOf globalPropertyChanged
        End If
        mUnitManager = Nothing
    End Sub

    Private _Halt As Boolean
    Public Property mHalt() As Boolean Implements IUCRun.mHalt
        Get
            Return _Halt
        End Get
        Set(ByVal value As Boolean)
            _Halt = value
        End Set
    End Property

    Private _baseFont As Font
    Sub run() Implements IUCRun.run
        If DesignMode Then Return
        ' A null text set on the control (mUDNullValueInfo) stays; otherwise the setting gives it.
        If Not _NullValueInfoSet Then _NullValueInfo = MyHub.mBase.mAppSetting.getModuleSettingValue(ExtendModuleEnum.common, "NullValueShow", "------")
        ' The original border colour and background are remembered here; statusChanged restores
        ' them when an alarm clears.
        _oldBorderColor = xText.Border.BorderColor
        _oldBorderBackColor = xText.Border.BackColor

        ' The unit label shows only when units are enabled and not shown together with the value.
        xLabUnit.Visible = _showUnite AndAlso Not _showUnitWithValue
        ' A copy of the starting font is kept, and every size adjustment starts from it, so
        ' repeated adjustments do not compound on an already adjusted font.
        _baseFont = xText.Font.Clone
        xText.Font = FontHelper.adjustFontSize(_baseFont, MyHub.mBase.mGlobalProperty.fontSizeAdjust)
        AddHandler MyHub.mBase.mGlobalProperty.PropertyChanged, AddressOf globalPropertyChanged

        If xLabUnit.Visible Then
            xLabUnit.BackColor = Color.Transparent
        End If

        If _showCaption Then
            xLabEmpty.Visible = True
            xLabEmpty.Text = ""
            xLabEmpty.Width = _SpaceBeforeValue
        Else
            xLabEmpty.Visible = False
        End If
        bindEvent()
    End Sub

    ''' <summary>
    ''' Treats the control as in design mode when the license manager reports design time or the
    ''' process is named devenv, and otherwise falls back to the base DesignMode.
    ''' </summary>
    Protected Shadows ReadOnly Property DesignMode() As Boolean
        Get
            If LicenseManager.UsageMode = LicenseUsageMode.Designtime Then Return True
            If System.Diagnostics.Process.GetCurrentProcess().ProcessName.Equals("DEVENV", StringComparison.OrdinalIgnoreCase) Then
                Return True
            Else
                Return MyBase.DesignMode
            End If
        End Get
    End Property

    Private Sub globalPropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs)
        ' Only the fontSizeAdjust property is handled, compared without regard to case; on another
        ' thread the handler re-posts itself to the UI thread.
        If String.Compare(e.PropertyName, "fontSizeAdjust", True) = 0 Then
            If Me.InvokeRequired Then
                Me.BeginInvoke(New EventHandler(Of System.ComponentModel.PropertyChangedEventArgs)(AddressOf globalPropertyChanged), {sender, e})
            Else
                xText.Font = FontHelper.adjustFontSize(_baseFont, MyHub.mBase.mGlobalProperty.fontSizeAdjust)
            End If
        End If
    End Sub
End Class
