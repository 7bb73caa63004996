Imports System.ComponentModel
Imports Lorvinix.ShareModule

''' <summary>
''' The display and input settings of UCTextBox that the tank monitor's forms set (caption width,
''' decimals, read-only input, fonts and colours), and the value the operator types in: Enter takes
''' it (in the shown unit) as the new value and raises eValueChanged with the old and new one.
''' </summary>
Partial Public Class UCTextBox

    ''' <summary>
    ''' The old and new value (in the stored unit) after the operator typed one and pressed Enter.
    ''' </summary>
    Public Event eValueChanged As EventHandler(Of ValueEventArgs(Of TwoValue(Of Double?)))

    <CategoryAttribute("MAX Member"), DisplayName("抬头宽度")>
    Public Property mCaptionWidth As Integer
        Get
            Return xCaption.Width
        End Get
        Set(ByVal value As Integer)
            xCaption.Width = value
        End Set
    End Property

    Private _DecimalPlace As Integer = -1
    ''' <summary>
    ''' Decimals of the shown value; below 0 the unit manager's places of the shown unit apply.
    ''' </summary>
    <CategoryAttribute("MAX Member"), DisplayName("小数位数")>
    Public Property mDecimalPlace As Integer
        Get
            Return _DecimalPlace
        End Get
        Set(ByVal value As Integer)
            _DecimalPlace = value
        End Set
    End Property

    Private _DisableRoundOff As Boolean
    ''' <summary>
    ''' Shows the value as it is, without rounding to decimals.
    ''' </summary>
    <CategoryAttribute("MAX Member"), DisplayName("不四舍五入")>
    Public Property mDisableRoundOff As Boolean
        Get
            Return _DisableRoundOff
        End Get
        Set(ByVal value As Boolean)
            _DisableRoundOff = value
        End Set
    End Property

    Private _HideAlert As Boolean
    ''' <summary>
    ''' Shows no alarm borders for the bound status.
    ''' </summary>
    <CategoryAttribute("MAX Member"), DisplayName("不显示报警")>
    Public Property mHideAlert As Boolean
        Get
            Return _HideAlert
        End Get
        Set(ByVal value As Boolean)
            _HideAlert = value
        End Set
    End Property

    <CategoryAttribute("MAX Member"), DisplayName("无单位文字")>
    Public Property mNoneUnitText As String
        Get
            Return _NoneUnitText
        End Get
        Set(ByVal value As String)
            _NoneUnitText = value
        End Set
    End Property

    <CategoryAttribute("MAX Member"), DisplayName("只读")>
    Public Property mReadonly As Boolean
        Get
            Return xText.ReadOnly
        End Get
        Set(ByVal value As Boolean)
            xText.ReadOnly = value
        End Set
    End Property

    Private _showUnite As Boolean = True
    ''' <summary>
    ''' Shows the unit label (unless the unit is shown with the value).
    ''' </summary>
    <CategoryAttribute("MAX Member"), DisplayName("显示单位")>
    Public Property mShowUnite As Boolean
        Get
            Return _showUnite
        End Get
        Set(ByVal value As Boolean)
            _showUnite = value
            xLabUnit.Visible = _showUnite AndAlso Not _showUnitWithValue
        End Set
    End Property

    <CategoryAttribute("MAX Member"), DisplayName("内容字体")>
    Public Property mTextFont As Font
        Get
            Return xText.Font
        End Get
        Set(ByVal value As Font)
            If value IsNot Nothing Then xText.Font = value
        End Set
    End Property

    Private _NullValueInfoSet As Boolean
    ''' <summary>
    ''' The text shown while there is no value.
    ''' </summary>
    <CategoryAttribute("MAX Member"), DisplayName("空值提示")>
    Public Property mUDNullValueInfo As String
        Get
            Return _NullValueInfo
        End Get
        Set(ByVal value As String)
            _NullValueInfo = value
            _NullValueInfoSet = Not String.IsNullOrEmpty(value)
        End Set
    End Property

    <CategoryAttribute("MAX Member"), DisplayName("内容对齐")>
    Public Property mValueTextAlign As HorizontalAlignment
        Get
            Return xText.TextAlign
        End Get
        Set(ByVal value As HorizontalAlignment)
            xText.TextAlign = value
        End Set
    End Property

    Private _ForeAlarmColor As Color = Color.Red
    ''' <summary>
    ''' The border colour of a limit alarm (ha, hh, la, ll).
    ''' </summary>
    <CategoryAttribute("MAX Member"), DisplayName("报警颜色")>
    Public Property mForeAlarmColor As Color
        Get
            Return _ForeAlarmColor
        End Get
        Set(ByVal value As Color)
            _ForeAlarmColor = value
        End Set
    End Property

    Private _ForeFailColor As Color = Color.Red
    ''' <summary>
    ''' The text colour of an abnormal status that is no limit alarm.
    ''' </summary>
    <CategoryAttribute("MAX Member"), DisplayName("故障颜色")>
    Public Property mForeFailColor As Color
        Get
            Return _ForeFailColor
        End Get
        Set(ByVal value As Color)
            _ForeFailColor = value
        End Set
    End Property

    ''' <summary>
    ''' A stored value as text in the shown unit: rounded to mDecimalPlace when set, as it is with
    ''' mDisableRoundOff, else with the unit manager's places.
    ''' </summary>
    Private Function formatValue(pValue As Double?) As String
        If Not pValue.HasValue Then Return _NullValueInfo
        If _DecimalPlace < 0 AndAlso Not _DisableRoundOff Then Return mUnitManager.formatByUnitClass(_UnitClass, pValue, _showUnitWithValue)
        Dim lValue As Double = mUnitManager.changeToCurrentByClass(_UnitClass, pValue).Value
        Dim lText As String = If(_DisableRoundOff, lValue.ToString(), lValue.ToString("F" & _DecimalPlace))
        If _showUnitWithValue Then lText &= mUnitManager.getCurrentViewUnitText(_UnitClass)
        Return lText
    End Function

    ''' <summary>
    ''' Enter takes the typed text (in the shown unit) as the value; a text that is no number puts
    ''' the last value back.
    ''' </summary>
    Private Sub xText_KeyDown(sender As Object, e As KeyEventArgs) Handles xText.KeyDown
        If e.KeyCode <> Keys.Enter OrElse xText.ReadOnly Then Return
        e.SuppressKeyPress = True
        Dim lOld As Double? = _Value
        Dim lNew As Double
        If Double.TryParse(xText.Text, lNew) Then
            mValue = mUnitManager.changeToDefaultByClass(_UnitClass, lNew)
            RaiseEvent eValueChanged(Me, New ValueEventArgs(Of TwoValue(Of Double?))(New TwoValue(Of Double?)(lOld, _Value)))
        Else
            mValue = lOld
        End If
    End Sub

End Class
