' A WinForms user control that shows a caption, a numeric input box and a unit label, and converts
' values between a default unit and the unit currently on screen. All conversion goes through
' mUnitManager. The mValue setter converts an incoming value to the display unit, clamps it to the
' box's limits and writes it to the box, and the getter converts the box value back. The setUnit
' overloads swap the manager or the unit class, then refresh the unit label and decimal places
' from the manager. Outside design time, Load scales the input font by a global adjustment and
' subscribes to its changes, and Disposed unsubscribes.
Imports System.ComponentModel

Public Class UCDoubleInput

    Protected _Caption As String
    Protected _NoneUnitText As String
    Private _HelpText As String
    ''' <summary>
    ''' The control starts with a manager for the common module. Once setUnit(pUnitManager, ...)
    ''' replaces it, conversions, the unit label and decimal places all come from the new manager.
    ''' </summary>
    Private mUnitManager As New UnitManagerBase(ExtendModuleEnum.common)
    ''' <summary>
    ''' While this is none, the mUnitClass setter skips setUnit, so the label keeps mNoneUnitText
    ''' and mDecimalPlace keeps its manually set value.
    ''' </summary>
    Private _UnitClass As EMUnitClass = EMUnitClass.none
    Private _DecimalPlace As Integer = 0
    Private _MaxValue As Double?
    Private _MinValue As Double?
    Protected _SpaceBeforeValue As Integer = 10
    ''' <summary>
    ''' The mValue setter stores the caller's default-unit value here, and the getter overwrites it
    ''' with the raw box value before converting.
    ''' </summary>
    Protected _Value As Double?

    <Category("MAX Member"), DisplayName("标题"), Description("显示的抬头文字")> _
    Public Property mCaption() As String
        Get
            Return _Caption
        End Get
        Set(ByVal value As String)
            _Caption = value
            xCaption.Text = _Caption
            Me.xItemPanel.Refresh()
        End Set
    End Property

    <Category("MAX Member"), DisplayName("指定计量单位"), Description("当没有符合的计量单位类型时，手动在此指定计量单位")> _
    Public Property mNoneUnitText() As String
        Get
            Return _NoneUnitText
        End Get
        Set(value As String)
            _NoneUnitText = value
            xLabUnit.Text = _NoneUnitText
            Me.xItemPanel.Refresh()
        End Set
    End Property

    <Category("MAX Member"), DisplayName("帮助提示"), Description("鼠标放在控件上时，会显示此帮助")> _
    Public Property mHelpText() As String
        Get
            Return _HelpText
        End Get
        Set(ByVal value As String)
            _HelpText = value
            If Not String.IsNullOrEmpty(_HelpText) Then
                ' An empty value attaches nothing and leaves any tooltip set earlier in place.
                xSuperTooltip.SetSuperTooltip(Me.xItemPanel, New DevComponents.DotNetBar.SuperTooltipInfo(String.Empty, String.Empty, _HelpText, Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Default))
            End If
            Me.xItemPanel.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' 计量单位类型
    ''' </summary>
    <Category("MAX Member"), DisplayName("计量单位类型"), Description("计量单位类型")> _
    Public Property mUnitClass() As EMUnitClass
        Get
            Return _UnitClass
        End Get
        Set(ByVal value As EMUnitClass)
            _UnitClass = value
            ' Setting none stores the class but keeps the label text and decimal places of the
            ' class applied before.
            If Not IsNothing(mUnitManager) AndAlso _UnitClass <> EMUnitClass.none Then
                setUnit(_UnitClass)
                Me.xItemPanel.Refresh()
            End If
        End Set
    End Property

    ''' <summary>
    ''' 小数位
    ''' </summary>
    <Category("MAX Member"), DisplayName("无计量单位小数位"), Description("当计量单位选择为None时，需要手动指定显示数据的小数位,如指定了非None的计量单位，则此小数位无效")> _
    Public Property mDecimalPlace() As Integer
        Get
            Return _DecimalPlace
        End Get
        Set(ByVal value As Integer)
            _DecimalPlace = value
            ' setUnit also assigns this property with the manager's decimal places, so applying a
            ' unit class replaces a hand-set value.
            xDoubleInput.DecimalPlaces = _DecimalPlace
        End Set
    End Property

    ''' <summary>
    ''' 限定值的最大值
    ''' </summary>
    <Category("MAX Member"), DisplayName("最大值"), Description("最大值,当值大于此最大值时,就显示此最大值")> _
    Public Property mMaxValue() As Double?
        Get
            Return _MaxValue
        End Get
        Set(ByVal value As Double?)
            _MaxValue = value
            xDoubleInput.Maximum = _MaxValue
        End Set
    End Property

    ''' <summary>
    ''' 指定显示值的最小值
    ''' </summary>
    <Category("MAX Member"), DisplayName("最小值"), Description("最小值,当值低于此最小值时,就显示此最小值")> _
    Public Property mMinValue() As Double?
        Get
            Return _MinValue
        End Get
        Set(ByVal value As Double?)
            _MinValue = value
            xDoubleInput.Minimum = _MinValue
        End Set
    End Property

    ''' <summary>
    ''' 设置抬头和内容显示之间的间隔，方便控件显示时内容对齐
    ''' </summary>
    <Category("MAX Member"), DisplayName("抬头和内容间隔"), Description("抬头和内容显示之间的间隔,方便内容对齐")> _
    Public Property mSpaceBeforeValue() As Integer
        Get
            Return _SpaceBeforeValue
        End Get
        Set(ByVal value As Integer)
            _SpaceBeforeValue = value
            xLabEmpty.Width = _SpaceBeforeValue
            Me.xItemPanel.Refresh()
        End Set
    End Property

    <Browsable(True), Category("MAX Member"), DisplayName("默认值"), Description("默认数据,一般不需要设置")> _
    Public Property mDefaultValue() As Double?
        Get
            Return xDoubleInput.Value
        End Get
        Set(ByVal value As Double?)
            ' This writes to the box without unit conversion, so the value is in the displayed
            ' unit, and Nothing becomes 0.
            xDoubleInput.Value = CDec(value.GetValueOrDefault(0))
        End Set
    End Property

    ''' <summary>
    ''' 实际的值，会自动进行单位的转化
    ''' </summary>
    <Browsable(False), DisplayName("值"), Description("能够自动进行单位的转化")> _
    Public Property mValue() As Double?
        Get
            _Value = xDoubleInput.Value
            ' The box holds the displayed unit, so the value is converted back by class and
            ' callers get the default unit whatever is shown.
            Return mUnitManager.changeToDefaultByClass(_UnitClass, _Value)
        End Get
        Set(ByVal value As Double?)
            _Value = value
            ' The value is first converted to the display unit, and Nothing becomes 0. It is then
            ' clamped: with Minimum 0 and Maximum 100, a converted 150 shows as 100.
            xDoubleInput.Value = Math.Min(xDoubleInput.Maximum, Math.Max(xDoubleInput.Minimum, CDec(mUnitManager.changeToCurrentByClass(_UnitClass, _Value).GetValueOrDefault)))
        End Set
    End Property

    <Category("MAX Member"), DisplayName("内容框长度"), Description("内容显示框的宽度,默认为150")> _
    Public Property mShowControlLength() As Integer
        Get
            Return xDoubleInput.Width
        End Get
        Set(value As Integer)
            xDoubleInput.Width = value
            Me.xItemPanel.Refresh()
        End Set
    End Property

    Public Sub setUnit(pUnitManager As UnitManagerBase, pUnitClass As EMUnitClass)
        ' The manager must be replaced before setUnit(pUnitClass) runs so that the label and
        ' decimals are read from the new one.
        mUnitManager = pUnitManager
        setUnit(pUnitClass)
    End Sub

    Public Sub setUnit(ByVal pUnitManager As UnitManagerBase)
        ' This keeps the current unit class and re-reads its unit text and decimal places from the
        ' new manager.
        setUnit(pUnitManager, _UnitClass)
    End Sub

    ''' <summary>
    ''' Unlike the mUnitClass setter, this overload also applies none, and passes _NoneUnitText as
    ''' the fallback label text.
    ''' </summary>
    Private Sub setUnit(pUnitClass As EMUnitClass)
        _UnitClass = pUnitClass
        xLabUnit.Text = mUnitManager.getCurrentViewUnitText(_UnitClass, _NoneUnitText)
        ' The value goes through the property rather than the field so the box's DecimalPlaces
        ' updates as well.
        mDecimalPlace = mUnitManager.getCurrentDecimalPlace(pUnitClass)
    End Sub

    <Category("MAX Events"), DisplayName("输入框值变化"), Description("输入框值变化")> _
    Public Event eValueChanged As EventHandler

    Private Sub xDoubleInput_ValueChanged(sender As System.Object, e As System.EventArgs) Handles xDoubleInput.ValueChanged
        ' The event is re-raised with this control as sender, so subscribers see the control
        ' instead of the inner box.
        RaiseEvent eValueChanged(Me, e)
    End Sub

    ''' <summary>
    ''' The unscaled font is cloned at Load, and each fontSizeAdjust change scales from it, so
    ''' adjustments never compound.
    ''' </summary>
    Private _baseFont As Font

    Protected ReadOnly Property DesignMode() As Boolean
        Get
            ' Base DesignMode is unreliable in constructors and nested user controls, so the
            ' LicenseManager and host-process checks are added.
            If (LicenseManager.UsageMode = LicenseUsageMode.Designtime) Then
                Return True
            End If
            If (Process.GetCurrentProcess().ProcessName.Equals("DEVENV", StringComparison.OrdinalIgnoreCase)) Then
                Return True
            End If
            Return MyBase.DesignMode
        End Get
    End Property

    Private Sub UCDoubleInput_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        If DesignMode Then
            Return
        End If
        _baseFont = xDoubleInput.Font.Clone
        xDoubleInput.Font = FontHelper.adjustFontSize(_baseFont, MyHub.mBase.mGlobalProperty.fontSizeAdjust)
        ' The global property object holds a reference to this control through the handler until
        ' Disposed removes it.
        AddHandler MyHub.mBase.mGlobalProperty.PropertyChanged, AddressOf globalPropertyChanged
    End Sub

    Private Sub globalPropertyChanged(sender As Object, e As System.ComponentModel.PropertyChangedEventArgs)
        If String.Compare(e.PropertyName, "fontSizeAdjust", True) = 0 Then
            If Me.InvokeRequired Then
                ' The notification may arrive on another thread. BeginInvoke re-posts the same
                ' handler on the UI thread, where InvokeRequired is false and the font is applied.
                Me.BeginInvoke(New EventHandler(Of [System].ComponentModel.PropertyChangedEventArgs)(AddressOf globalPropertyChanged), sender, e)
            Else
                xDoubleInput.Font = FontHelper.adjustFontSize(_baseFont, MyHub.mBase.mGlobalProperty.fontSizeAdjust)
            End If
        End If
    End Sub

    Private Sub UCDoubleInput_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        ' _baseFont is only set when Load subscribed to the global property.
        If _baseFont IsNot Nothing Then
            ' Removal uses the same method reference as the AddHandler in Load, so it matches that
            ' subscription.
            RemoveHandler MyHub.mBase.mGlobalProperty.PropertyChanged, AddressOf globalPropertyChanged
        End If
    End Sub

End Class
