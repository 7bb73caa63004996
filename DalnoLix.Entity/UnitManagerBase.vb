''' <summary>
''' Converts measured values between the program's internal default units, held in _Default, and the
''' units the user picked for display, held in _ConfigUI, then rounds them and formats them as text
''' with unit suffixes. Values going to the screen pass through the ...ToUI methods or
''' changeToUIByClass, which call the private unit converters and round with getUIDecimalPlace.
''' Values coming back from the screen go through changeUIToDefaultByClass, which rounds with
''' getDefaultDecimalPlace. The format... methods build on these conversions and add suffixes from
''' getUnitText. load replaces _ConfigUI and _CIUUnit with stored records, so display settings only
''' match storage after load has run, and save writes _ConfigUI back. The class is also its own
''' IFormatProvider and ICustomFormatter, so a composite format such as "{0:weight}" reaches
''' formatByUnitClass.
''' </summary>
Public Class UnitManagerBase

    Implements IUnitManager, Lorvinix.ShareModuleV103.ILifecycle.IArm, IFormatProvider, ICustomFormatter

    ''' <summary>
    ''' Display-side settings. Every ...ToUI, format... and getUI... member reads its target units
    ''' and decimal places from this object. load uses this entity's mOwnerGID and mClassName to
    ''' look up the stored record and then replaces the object, so the values built here only apply
    ''' until load succeeds.
    ''' </summary>
    Private _ConfigUI As UnitConfigEntity = New UnitConfigEntity(New Guid("{CCB80763-6CE2-47A8-9C2A-7BBB2EAB027B}"), DalnoLix.ShareModuleV104.ExtendModuleEnum.Pipe)
    ''' <summary>
    ''' Internal default units and the decimal places applied before storage. Every mDefault...
    ''' property reads this object at call time. Nothing in this class reassigns it except Dispose,
    ''' which sets it to Nothing.
    ''' </summary>
    Private _Default As UnitConfigEntity = New UnitConfigEntity
    ''' <summary>
    ''' Second stored configuration, keyed the same way as _ConfigUI. load refreshes it from
    ''' storage. In this class it is read only through mCIUUnit, and no conversion here reads its
    ''' fields.
    ''' </summary>
    Private _CIUUnit As UnitConfigEntity = New UnitConfigEntity(New Guid("{1A9FA338-74E6-4FE2-993D-3978073BA173}"), DalnoLix.ShareModuleV104.ExtendModuleEnum.Pipe)

    ''' <summary>
    ''' Rebuilds all three entities with the same keys and module value as the field initializers,
    ''' so each instance starts with its own fresh objects before load runs.
    ''' </summary>
    Public Sub New()
        _ConfigUI = New UnitConfigEntity(New Guid("{CCB80763-6CE2-47A8-9C2A-7BBB2EAB027B}"), DalnoLix.ShareModuleV104.ExtendModuleEnum.Pipe)
        _CIUUnit = New UnitConfigEntity(New Guid("{1A9FA338-74E6-4FE2-993D-3978073BA173}"), DalnoLix.ShareModuleV104.ExtendModuleEnum.Pipe)
        _Default = New UnitConfigEntity
    End Sub

#Region "字段"
    ''' <summary>
    ''' Returns the live _Default object, not a copy. UnitConfigEntity is a reference type here,
    ''' since it is compared with Is Nothing, so a caller that sets its fields changes the default
    ''' units every converter uses.
    ''' </summary>
    Public ReadOnly Property mDefaultUnit As UnitConfigEntity
        Get
            Return _Default
        End Get
    End Property

    ''' <summary>
    ''' Returns the live display settings object. After load this is the stored record, with length
    ''' forced to meters and three decimals.
    ''' </summary>
    Public ReadOnly Property mUIUnit As UnitConfigEntity
        Get
            Return _ConfigUI
        End Get
    End Property

    Public ReadOnly Property mCIUUnit As UnitConfigEntity
        Get
            Return _CIUUnit
        End Get
    End Property
    ''' <summary>
    ''' Each mDefault... property reads _Default on every call and caches nothing, so a change made
    ''' through mDefaultUnit is seen at once by the conversions that use these properties.
    ''' </summary>
    Public ReadOnly Property mDefaultWeightUnit As EMWeightUnit
        Get
            Return _Default.fWeightUnit
        End Get
    End Property
    Public ReadOnly Property mDefaultWeightFlowUnit As EMWeightFlowUnit
        Get
            Return _Default.fWeightFlowUnit
        End Get
    End Property
    Public ReadOnly Property mDefaultVolumeUnit As EMVolumeUnit
        Get
            Return _Default.fVolumeUnit
        End Get
    End Property
    Public ReadOnly Property mDefaultVolumeFlowUnit As EMVolumeFlowUnit
        Get
            Return _Default.fVolumeFlowUnit
        End Get
    End Property
    ''' <summary>
    ''' 液位流量
    ''' </summary>
    Public ReadOnly Property mDefaultLevelFlowUnit As EMLevelFlowUnit
        Get
            Return _Default.fLevelFlowUnit
        End Get
    End Property
    Public ReadOnly Property mDefaultLengthUnit As EMLengthUnit
        Get
            Return _Default.fLengthUnit
        End Get
    End Property
    Public ReadOnly Property mDefaultDensityUnit As EMDensityUnit
        Get
            Return _Default.fDensityUnit
        End Get
    End Property
    Public ReadOnly Property mDefaultTemperatureUnit As EMTemperatureUnit
        Get
            Return _Default.fTemperatureUnit
        End Get
    End Property
    Public ReadOnly Property mDefaultPressureUnit As EMPressureUnit
        Get
            Return _Default.fPressureUnit
        End Get
    End Property
    ''' <summary>
    ''' 默认时间单位
    ''' </summary>
    Public ReadOnly Property mDefaultTimeSpanUnit As EMTimeSpan
        Get
            Return _Default.fTimeSpanUnit
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Converts from the default weight unit to the UI weight unit, then rounds to the UI weight
    ''' decimal places. A negative place count, which getUIDecimalPlace returns when no setting
    ''' exists, leaves the value unrounded. Math.Round(Double, Integer) rounds midpoints to even, so
    ''' 2.5 with 0 places gives 2. A zero input returns 0 because changeWeightUnit returns early on
    ''' zero.
    ''' </summary>
    Public Function changeWeightToUI(pValue As Double) As Double
        Dim x1 As Double = changeWeightUnit(pValue, mDefaultWeightUnit, _ConfigUI.fWeightUnit)
        Dim x2 As Integer = getUIDecimalPlace(EMUnitClass.weight)
        If x2 >= 0 Then
            Return Math.Round(x1, x2)
        Else
            Return x1
        End If
    End Function

    ''' <summary>
    ''' The Double argument widens to the Double? parameter of changeTimeSpanUnit. A zero value
    ''' returns 0 before any unit check, and the result is then rounded with the UI timeSpan places.
    ''' </summary>
    Public Function changeTimeSpanToUI(pValue As Double) As Double
        Dim x1 As Double = changeTimeSpanUnit(pValue, mDefaultTimeSpanUnit, _ConfigUI.fTimeSpanUnit)
        Dim x2 As Integer = getUIDecimalPlace(EMUnitClass.timeSpan)
        If x2 >= 0 Then
            Return Math.Round(x1, x2)
        Else
            Return x1
        End If
    End Function

    ''' <summary>
    ''' Same path as changeWeightToUI for volume. For example, with litres as the default and cubic
    ''' metres on screen, 2500 becomes 2.5, which is then rounded to the UI volume places.
    ''' </summary>
    Public Function changeVolumeToUI(pValue As Double) As Double
        Dim x1 As Double = changeVolumeUnit(pValue, mDefaultVolumeUnit, _ConfigUI.fVolumeUnit)
        Dim x2 As Integer = getUIDecimalPlace(EMUnitClass.volume)
        If x2 >= 0 Then
            Return Math.Round(x1, x2)
        Else
            Return x1
        End If
    End Function
    ''' <summary>
    ''' 将程序单位把长度转换到界面配置单位，并根据用户在“单位设置”中配置的小数位，设置保留小数
    ''' </summary>
    ''' <param name="pValue">以程序单位设置的长度</param>
    Public Function changeLengthToUI(pValue As Double) As Double
        ' After load the UI length unit is always meters. With a default of millimetres, 1234.5
        ' becomes 1.2345, which is rounded to 3 places and gives 1.234, because the midpoint goes
        ' to the even digit.
        Dim x1 As Double = changeLengthUnit(pValue, mDefaultLengthUnit, _ConfigUI.fLengthUnit)
        Dim x2 As Integer = getUIDecimalPlace(EMUnitClass.length)
        If x2 >= 0 Then
            Return Math.Round(x1, x2)
        Else
            Return x1
        End If
    End Function

    ''' <summary>
    ''' Rounds with the fixed per-unit table in getLengthDecimalPlace, not with the user's setting.
    ''' With meters as the default, 1.23456 to millimetres gives 1234.56, which rounds at 0 places
    ''' to 1235.
    ''' </summary>
    Public Function changeLengtTo(pValue As Double, pToUnit As EMLengthUnit) As Double
        Return Math.Round(changeLengthUnit(pValue, mDefaultLengthUnit, pToUnit), getLengthDecimalPlace(pToUnit))
    End Function

    Public Function changTemperatureToUI(pValue As Double) As Double
        ' Temperature only converts Celsius to Celsius. Any other configured unit makes
        ' changeTemperatureUnit throw UnitChangeException, so this call can only succeed when both
        ' units are Celsius.
        Dim x1 As Double = changeTemperatureUnit(pValue, mDefaultTemperatureUnit, _ConfigUI.fTemperatureUnit)
        Dim x2 As Integer = getUIDecimalPlace(EMUnitClass.temperature)
        If x2 >= 0 Then
            Return Math.Round(x1, x2)
        Else
            Return x1
        End If
    End Function
    ''' <summary>
    ''' 将程序单位的密度转换到界面配置单位，并根据用户在“单位设置”中配置的小数位，设置保留小数
    ''' </summary>
    ''' <param name="pValue">以程序单位设置的密度</param>
    Public Function changDensityToUI(pValue As Double) As Double
        Dim x1 As Double = changeDensityUnit(pValue, mDefaultDensityUnit, _ConfigUI.fDensityUnit)
        Dim x2 As Integer = getUIDecimalPlace(EMUnitClass.density)
        If x2 >= 0 Then
            Return Math.Round(x1, x2)
        Else
            Return x1
        End If
    End Function
    ''' <summary>
    ''' The fixed table gives 4 places for t/m³ and 1 place for everything else. With kg/m³ as the
    ''' default, 850.4 to t/m³ gives 0.8504.
    ''' </summary>
    Public Function changeDensityTo(pValue As Double, pToUnit As EMDensityUnit) As Double
        Return Math.Round(changeDensityUnit(pValue, mDefaultDensityUnit, pToUnit), getDensityDecimalPlace(pToUnit))
    End Function

    Public Function changePressureToUI(pValue As Double) As Double
        ' Throws UnitChangeException if the UI pressure unit is neither Pa nor kPa.
        Dim x1 As Double = changePressureUnit(pValue, mDefaultPressureUnit, _ConfigUI.fPressureUnit)
        Dim x2 As Integer = getUIDecimalPlace(EMUnitClass.pressure)
        If x2 >= 0 Then
            Return Math.Round(x1, x2)
        Else
            Return x1
        End If
    End Function

    ''' <summary>
    ''' Pa values keep 4 decimals and kPa values keep 1, as getPressDecimalPlace decides. With kPa
    ''' as the default, 101.3 to Pa gives 101300.
    ''' </summary>
    Public Function changePressureTo(pValue As Double, pToUnit As EMPressureUnit) As Double
        Return Math.Round(changePressureUnit(pValue, mDefaultPressureUnit, pToUnit), getPressDecimalPlace(pToUnit))
    End Function

    ''' <summary>
    ''' Binds the full weight list, including tons, for choosing program units. DisplayMember and
    ''' ValueMember have to name properties of ValueObject, and they are set before DataSource so
    ''' they are already in place when binding happens.
    ''' </summary>
    Public Sub loadProgramWeightUnit(ByVal x1 As System.Windows.Forms.ListControl)
        Dim x2 As New ArrayList
        With x2
            .Add(New Lorvinix.ShareModuleV103.ValueObject("吨", EMWeightUnit.weTon))
            .Add(New Lorvinix.ShareModuleV103.ValueObject("千克", EMWeightUnit.weKg))
            .Add(New Lorvinix.ShareModuleV103.ValueObject("克", EMWeightUnit.weGram))
            .Add(New Lorvinix.ShareModuleV103.ValueObject("磅", EMWeightUnit.wePound))
        End With
        x1.DisplayMember = "text"
        x1.ValueMember = "theValue"
        x1.DataSource = x2
    End Sub
    ''' <summary>
    ''' Same binding as loadProgramWeightUnit but without tons, so a control filled here never
    ''' offers weTon as a value.
    ''' </summary>
    Public Sub loadWeightUnit(ByVal x1 As System.Windows.Forms.ListControl)
        Dim x2 As New ArrayList
        With x2
            .Add(New Lorvinix.ShareModuleV103.ValueObject("千克", EMWeightUnit.weKg))
            .Add(New Lorvinix.ShareModuleV103.ValueObject("克", EMWeightUnit.weGram))
            .Add(New Lorvinix.ShareModuleV103.ValueObject("磅", EMWeightUnit.wePound))
        End With
        x1.DisplayMember = "text"
        x1.ValueMember = "theValue"
        x1.DataSource = x2
    End Sub

    ''' <summary>
    ''' Volume choices are litres and cubic metres. This list is the same as the one loadVolumeUnit
    ''' builds.
    ''' </summary>
    Public Sub loadProgramVolumeUnit(ByVal x1 As System.Windows.Forms.ListControl)
        Dim x2 As New ArrayList
        With x2
            .Add(New Lorvinix.ShareModuleV103.ValueObject("升", EMVolumeUnit.vL))
            .Add(New Lorvinix.ShareModuleV103.ValueObject("立方", EMVolumeUnit.vM3))

        End With
        x1.DisplayMember = "text"
        x1.ValueMember = "theValue"
        x1.DataSource = x2
    End Sub
    Public Sub loadVolumeUnit(ByVal x1 As System.Windows.Forms.ListControl)
        Dim x2 As New ArrayList
        With x2
            .Add(New Lorvinix.ShareModuleV103.ValueObject("升", EMVolumeUnit.vL))
            .Add(New Lorvinix.ShareModuleV103.ValueObject("立方", EMVolumeUnit.vM3))

        End With
        x1.DisplayMember = "text"
        x1.ValueMember = "theValue"
        x1.DataSource = x2
    End Sub

#Region "小数精度"
    ''' <summary>
    '''根据单位转换时设置的小数位数精确数字，单位请从UnitManager类下的属性中选择，从用户在“单位设置”中设置的精度中选择精确小数
    ''' </summary>
    Public Function roundNumberByUIUnitClass(pUnitClass As EMUnitClass, pValue As Double) As Double
        ' A negative place count leaves the value as it is. It occurs for classes that
        ' getUIDecimalPlace does not list and after Dispose.
        Dim x2 As Integer = getUIDecimalPlace(pUnitClass)
        If x2 >= 0 Then
            Return Math.Round(pValue, x2)
        Else
            Return pValue
        End If
    End Function

    ''' <summary>
    ''' Decimal rounding is exact, so midpoints go to even as written: 2.345 at 2 places gives 2.34,
    ''' and 2.355 gives 2.36.
    ''' </summary>
    Public Function roundNumberByUIUnitClass(pUnitClass As EMUnitClass, pValue As Decimal) As Decimal
        Dim x2 As Integer = getUIDecimalPlace(pUnitClass)
        If x2 >= 0 Then
            Return Math.Round(pValue, x2)
        Else
            Return pValue
        End If
    End Function

    ''' <summary>
    ''' Uses the default-side places, which are meant to apply before values are stored. Classes
    ''' without a default setting return -1 and pass through unchanged.
    ''' </summary>
    Public Function roundNumberByDefaultUnitClass(pUnitClass As EMUnitClass, pValue As Double) As Double
        Dim x2 As Integer = getDefaultDecimalPlace(pUnitClass)
        If x2 >= 0 Then
            Return Math.Round(pValue, x2)
        Else
            Return pValue
        End If
    End Function
    Public Function roundNumberByDefaultUnitClass(pUnitClass As EMUnitClass, pValue As System.Nullable(Of Double)) As System.Nullable(Of Double)
        ' A missing value passes through as Nothing, so callers can round optional fields without
        ' checking them first.
        If Not pValue.HasValue Then
            Return pValue
        End If
        Dim x2 As Integer = getDefaultDecimalPlace(pUnitClass)
        If x2 >= 0 Then
            Return Math.Round(pValue.Value, x2)
        Else
            Return pValue
        End If
    End Function
    Public Function roundNumberByDefaultUnitClass(pUnitClass As EMUnitClass, pValue As Decimal) As Decimal
        Dim x2 As Integer = getDefaultDecimalPlace(pUnitClass)
        If x2 >= 0 Then
            Return Math.Round(pValue, x2)
        Else
            Return pValue
        End If
    End Function
    ''' <summary>
    '''获取用户在“单位设置”中设置的精度中小数位数
    ''' </summary>
    Public Function getUIDecimalPlace(ByVal pUnitClass As EMUnitClass) As Integer
        ' After Dispose, _ConfigUI is Nothing. Returning -1 here makes every rounding helper skip
        ' rounding instead of reading a field of Nothing.
        If _ConfigUI Is Nothing Then
            Return -1
        End If

        Select Case pUnitClass

            Case EMUnitClass.density
                Return _ConfigUI.fDensityDecimalPlace

            Case EMUnitClass.length
                Return _ConfigUI.fLengthDecimalPlace

            Case EMUnitClass.pressure
                Return _ConfigUI.fPressureDecimalPlace

            Case EMUnitClass.temperature
                Return _ConfigUI.fTemperatureDecimalPlace

            Case EMUnitClass.volume
                Return _ConfigUI.fVolumeDecimalPlace

            Case EMUnitClass.weight
                Return _ConfigUI.fWeightDecimalPlace

            Case EMUnitClass.volumeFlow
                Return _ConfigUI.fVolumeFlowDecimalPlace

            Case EMUnitClass.weightFlow
                Return _ConfigUI.fWeightFlowDecimalPlace
            Case EMUnitClass.levelFlow
                Return _ConfigUI.fLevelFlowDecimalPlace
            Case EMUnitClass.mol
                ' Molar mass has no user setting and always gets 4 places.
                Return 4
            Case EMUnitClass.timeSpan
                Return _ConfigUI.fTimeSpanDecimalPlace
            Case EMUnitClass.vcf
                Return _ConfigUI.fVCFDecimalPlace
            Case EMUnitClass.dcf
                Return _ConfigUI.fDCFDecimalPlace
            Case EMUnitClass.heatCoefficient
                Return _ConfigUI.fHeatCoefficientDecimalPlace
            Case Else

                ' Classes such as percent and none land here. The -1 tells every caller to leave
                ' values unrounded and to format them with plain ToString.
                Return -1

        End Select
    End Function
    ''' <summary>
    '''获取默认的小数位数（每种计量单位转换到程序内部统一默认单位时，保存到数据库之前的精度）
    ''' </summary>
    Public Function getDefaultDecimalPlace(ByVal pUnitClass As EMUnitClass) As Integer
        ' Mirrors getUIDecimalPlace but reads _Default. Molar mass is fixed at 4 and unlisted
        ' classes return -1.
        Select Case pUnitClass

            Case EMUnitClass.density
                Return _Default.fDensityDecimalPlace

            Case EMUnitClass.length
                Return _Default.fLengthDecimalPlace

            Case EMUnitClass.pressure
                Return _Default.fPressureDecimalPlace

            Case EMUnitClass.temperature
                Return _Default.fTemperatureDecimalPlace

            Case EMUnitClass.volume
                Return _Default.fVolumeDecimalPlace

            Case EMUnitClass.weight
                Return _Default.fWeightDecimalPlace

            Case EMUnitClass.volumeFlow
                Return _Default.fVolumeFlowDecimalPlace

            Case EMUnitClass.weightFlow
                Return _Default.fWeightFlowDecimalPlace
            Case EMUnitClass.levelFlow
                Return _Default.fLevelFlowDecimalPlace
            Case EMUnitClass.mol
                Return 4
            Case EMUnitClass.timeSpan
                Return _Default.fTimeSpanDecimalPlace
            Case EMUnitClass.vcf
                Return _Default.fVCFDecimalPlace
            Case EMUnitClass.dcf
                Return _Default.fDCFDecimalPlace
            Case EMUnitClass.heatCoefficient
                Return _Default.fHeatCoefficientDecimalPlace
            Case Else
                Return -1
        End Select
    End Function

    ''' <summary>
    ''' Fixed table for display in an explicit length unit. Millimetres and unlisted units get 0
    ''' places.
    ''' </summary>
    Public Function getLengthDecimalPlace(pUnitLength As EMLengthUnit) As Integer
        Select Case pUnitLength
            Case EMLengthUnit.lCM
                Return 1
            Case EMLengthUnit.lMM
                Return 0
            Case EMLengthUnit.lMeter
                Return 3
            Case Else
                Return 0
        End Select
    End Function
    Public Function getDensityDecimalPlace(pUnitDensity As EMDensityUnit) As Integer
        ' Unlisted density units fall back to 1 place, the same as kg/m³.
        Select Case pUnitDensity
            Case EMDensityUnit.dkg_m3
                Return 1
            Case EMDensityUnit.dt_m3
                Return 4
            Case Else
                Return 1
        End Select
    End Function

    Public Function getPressDecimalPlace(pUnit As EMPressureUnit) As Integer
        ' Unlisted pressure units fall back to 1 place, the same as kPa.
        Select Case pUnit
            Case EMPressureUnit.pPa
                Return 4
            Case EMPressureUnit.pKpa
                Return 1
            Case Else
                Return 1
        End Select
    End Function
#End Region


#Region "格式化"
    Public Function getUIFormat(pUnitClass As EMUnitClass) As String
        ' Builds a fixed-point format string from the UI places. Both 0 and the -1 for "no
        ' setting" give "F0", and 3 places give "F3".
        Dim x1 As Integer = getUIDecimalPlace(pUnitClass)
        If x1 <= 0 Then
            Return "F" & 0
        Else
            Return "F" & x1
        End If
    End Function

    Public Function getUIUnitText(pUnitFormat As String, Optional pDefaultUnitText As String = "") As String
        Dim x2 As EMUnitClass = EMUnitClass.none
        ' Enum.Parse accepts a member name or a numeric string. The name match is case-sensitive,
        ' and an unknown name throws ArgumentException.
        x2 = CType([Enum].Parse(GetType(EMUnitClass), pUnitFormat), EMUnitClass)
        Return getUIUnitText(x2, pDefaultUnitText)
    End Function


    Public Function getUIUnitText(pUnit As EMUnitClass, Optional pDefaultUnitText As String = "") As String
        ' Classes with a configurable unit get their text from getUnitText. mol, vcf, dcf and
        ' percent return fixed text, and any other class, heatCoefficient among them, returns the
        ' caller's fallback.
        Select Case pUnit

            Case EMUnitClass.density
                Return getUnitText(EMUnitClass.density, _ConfigUI.fDensityUnit)

            Case EMUnitClass.length
                Return getUnitText(EMUnitClass.length, _ConfigUI.fLengthUnit)

            Case EMUnitClass.pressure
                Return getUnitText(EMUnitClass.pressure, _ConfigUI.fPressureUnit)

            Case EMUnitClass.temperature
                Return getUnitText(EMUnitClass.temperature, _ConfigUI.fTemperatureUnit)

            Case EMUnitClass.volume
                Return getUnitText(EMUnitClass.volume, _ConfigUI.fVolumeUnit)

            Case EMUnitClass.weight
                Return getUnitText(EMUnitClass.weight, _ConfigUI.fWeightUnit)

            Case EMUnitClass.volumeFlow
                Return getUnitText(EMUnitClass.volumeFlow, _ConfigUI.fVolumeFlowUnit)

            Case EMUnitClass.weightFlow
                Return getUnitText(EMUnitClass.weightFlow, _ConfigUI.fWeightFlowUnit)
            Case EMUnitClass.levelFlow
                Return getUnitText(EMUnitClass.levelFlow, _ConfigUI.fLevelFlowUnit)

            Case EMUnitClass.mol
                Return "g/mol"

            Case EMUnitClass.timeSpan
                Return getUnitText(EMUnitClass.timeSpan, _ConfigUI.fTimeSpanUnit)
            Case EMUnitClass.vcf
                Return "vcf"
            Case EMUnitClass.dcf
                Return "dcf"
            Case EMUnitClass.percent
                Return "%"
            Case Else
                Return pDefaultUnitText
        End Select
    End Function

    Public Function getDefaultUnitText(pUnit As EMUnitClass, Optional pDefaultUnitText As String = "") As String
        ' Unlike getUIUnitText, this has no case for vcf, dcf or percent, so those classes return
        ' pDefaultUnitText.
        Select Case pUnit

            Case EMUnitClass.density
                Return getUnitText(EMUnitClass.density, _Default.fDensityUnit)

            Case EMUnitClass.length
                Return getUnitText(EMUnitClass.length, _Default.fLengthUnit)

            Case EMUnitClass.pressure
                Return getUnitText(EMUnitClass.pressure, _Default.fPressureUnit)

            Case EMUnitClass.temperature
                Return getUnitText(EMUnitClass.temperature, _Default.fTemperatureUnit)

            Case EMUnitClass.volume
                Return getUnitText(EMUnitClass.volume, _Default.fVolumeUnit)

            Case EMUnitClass.weight
                Return getUnitText(EMUnitClass.weight, _Default.fWeightUnit)

            Case EMUnitClass.volumeFlow
                Return getUnitText(EMUnitClass.volumeFlow, _Default.fVolumeFlowUnit)

            Case EMUnitClass.weightFlow
                Return getUnitText(EMUnitClass.weightFlow, _Default.fWeightFlowUnit)

            Case EMUnitClass.levelFlow
                Return getUnitText(EMUnitClass.levelFlow, _Default.fLevelFlowUnit)
            Case EMUnitClass.mol
                Return "g/mol"
            Case EMUnitClass.timeSpan
                Return getUnitText(EMUnitClass.timeSpan, _Default.fTimeSpanUnit)
            Case Else
                Return pDefaultUnitText
        End Select
    End Function
    ''' <summary>
    ''' 获取UI上使用的 重量单位 缩写
    ''' </summary>
    Private Function getWeightUIUnitText() As String
        ' Wraps getUnitText for the UI weight unit. It returns "T" only for tons and an empty
        ' string for every other weight unit.
        Return getUnitText(EMUnitClass.weight, _ConfigUI.fWeightUnit)
    End Function
    ''' <summary>
    ''' 获取UI上使用的 体积 单位 缩写
    ''' </summary>
    Private Function getVolumeUIUnitText() As String
        Return getUnitText(EMUnitClass.volume, _ConfigUI.fVolumeUnit)
    End Function
    ''' <summary>
    ''' 获取UI上使用的 长度 单位 缩写
    ''' </summary>
    Private Function getLengthUIUnitText() As String
        Return getUnitText(EMUnitClass.length, _ConfigUI.fLengthUnit)
    End Function
    ''' <summary>
    ''' 获取UI上使用的 温度 单位 缩写
    ''' </summary>
    Private Function getTemperatureUIUnitText() As String
        Return getUnitText(EMUnitClass.temperature, _ConfigUI.fTemperatureUnit)
    End Function
    ''' <summary>
    ''' 获取UI上使用的 密度 单位 缩写
    ''' </summary>
    Private Function getDensityUIUnitText() As String
        Return getUnitText(EMUnitClass.density, _ConfigUI.fDensityUnit)
    End Function
    ''' <summary>
    ''' 获取UI上使用的 压强 单位 缩写
    ''' </summary>
    Private Function getPressureUnitText() As String
        Return getUnitText(EMUnitClass.pressure, _ConfigUI.fPressureUnit)
    End Function
    ''' <summary>
    ''' 强制使用 pUnit 转化 pValue到指定的显示单位
    ''' </summary>
    ''' <param name="pUnit">UnitCharacters.EWeightUnit, UnitCharacters.eVolumeUnit, UnitCharacters.ETemperatureUnit, UnitCharacters.ePressureUnit, UnitCharacters.eLengthUnit, UnitCharacters.eDensityUnit</param>
    Private Function getUnitText(ByVal pUnitClass As EMUnitClass, ByVal pUnit As Integer) As String
        ' pUnit arrives as an Integer and is cast back to the enum of the class. Only some units
        ' have text: for length, lMeter gives "M", lMM gives "㎜", and lCM gives an empty string.
        ' Unlisted units and unlisted classes give an empty string rather than an error.
        Select Case pUnitClass
            Case EMUnitClass.weight
                Dim x2 As EMWeightUnit = CType(pUnit, EMWeightUnit)
                If x2 = EMWeightUnit.weTon Then
                    Return "T"
                Else
                    Return String.Empty
                End If
            Case EMUnitClass.volume
                Dim x2 As EMVolumeUnit = CType(pUnit, EMVolumeUnit)
                If x2 = EMVolumeUnit.vM3 Then
                    Return "㎥"
                Else
                    Return String.Empty
                End If
            Case EMUnitClass.temperature
                Dim x2 As EMTemperatureUnit = CType(pUnit, EMTemperatureUnit)
                If x2 = EMTemperatureUnit.tCelsius Then
                    Return "℃"
                Else
                    Return String.Empty
                End If
            Case EMUnitClass.pressure
                Dim x2 As EMPressureUnit = CType(pUnit, EMPressureUnit)
                If x2 = EMPressureUnit.pKpa Then
                    Return "KPa"
                Else
                    Return String.Empty
                End If
            Case EMUnitClass.length
                Dim x2 As EMLengthUnit = CType(pUnit, EMLengthUnit)
                Select Case x2
                    Case EMLengthUnit.lMeter
                        Return "M"
                    Case EMLengthUnit.lMM
                        Return "㎜"
                    Case Else
                        Return String.Empty
                End Select
            Case EMUnitClass.density
                Dim x2 As EMDensityUnit = CType(pUnit, EMDensityUnit)
                If x2 = EMDensityUnit.dkg_m3 Then
                    Return "㎏/㎥"
                Else
                    Return String.Empty
                End If
            ' The flow classes return fixed text whatever value pUnit has.
            Case EMUnitClass.weightFlow
                Return "T/H"
            Case EMUnitClass.volumeFlow
                Return "㎥/H"
            Case EMUnitClass.levelFlow
                Return "㎜/H"
            Case EMUnitClass.timeSpan
                ' The text for time units comes from EnumProvider.getValueDescription of the cast
                ' enum value.
                Return EnumProvider.getValueDescription(CType(pUnit, EMTimeSpan))
            Case Else
                Return String.Empty
        End Select
    End Function

    Public Function formatWeightToUI(pWeight As Double?, Optional pShowUnit As Boolean = False) As String
        ' Unlike the length, temperature, density and pressure formatters, a missing weight shows
        ' "---" followed by the unit text even when pShowUnit is False.
        If Not pWeight.HasValue Then
            Return "---" & getWeightUIUnitText()
        End If
        Dim x1 As Double = changeWeightToUI(pWeight.Value)
        Dim x2 As String = Nothing
        Dim x3 As Integer = getUIDecimalPlace(EMUnitClass.weight)
        If x3 >= 0 Then
            ' The "F" format pads to the place count after rounding, so 1.5 with 3 places prints
            ' "1.500". The decimal separator follows the current culture.
            x2 = x1.ToString("F" & x3)
        Else
            x2 = x1.ToString
        End If

        If pShowUnit = True Then
            Return x2 & getWeightUIUnitText()
        Else
            Return x2
        End If
    End Function

    Public Function formatVolumeToUI(pVolume As Double?, Optional pShowUnit As Boolean = False) As String
        ' As with weight, the missing-value text carries the volume suffix whatever pShowUnit is.
        If Not pVolume.HasValue Then
            Return "---" & getVolumeUIUnitText()
        End If
        Dim x1 As Double = changeVolumeToUI(pVolume.Value)
        Dim x2 As String = Nothing
        Dim x3 As Integer = getUIDecimalPlace(EMUnitClass.volume)

        If x3 >= 0 Then
            x2 = x1.ToString("F" & x3)
        Else
            x2 = x1.ToString
        End If

        If pShowUnit = True Then
            Return x2 & getVolumeUIUnitText()
        Else
            Return x2
        End If
    End Function

    Public Function formatTimeSpan(pTimeSpan As Double?, pUnit As EMTimeSpan, Optional pShowUnit As Boolean = False) As String
        If Not pTimeSpan.HasValue Then
            If pShowUnit Then
                Return "---" & EnumProvider.getValueDescription(pUnit)
            Else
                Return "---"
            End If
        End If
        ' No unit conversion or configured rounding happens here. The value prints as a whole
        ' number in the caller's pUnit, so 90.6 prints "91".
        Dim x3 As String = pTimeSpan.Value.ToString("F0")
        If pShowUnit Then
            Return x3 & EnumProvider.getValueDescription(pUnit)
        Else
            Return x3
        End If
    End Function

    Public Function formatLengthToUI(pLength As Double?, Optional pShowUnit As Boolean = False) As String
        ' "---" carries a suffix only when pShowUnit is True. The four formatters below follow the
        ' same rule.
        If Not pLength.HasValue Then
            If pShowUnit Then
                Return "---" & getLengthUIUnitText()
            Else
                Return "---"
            End If
        End If
        Dim x1 As Double = changeLengthToUI(pLength.Value)
        Dim x2 As String = Nothing
        Dim x3 As Integer = getUIDecimalPlace(EMUnitClass.length)

        If x3 >= 0 Then
            x2 = x1.ToString("F" & x3)
        Else
            x2 = x1.ToString
        End If

        If pShowUnit = True Then
            Return x2 & getLengthUIUnitText()
        Else
            Return x2
        End If
    End Function

    Public Function formatTemperatureToUI(pTemperature As Double?, Optional pShowUnit As Boolean = False) As String
        If Not pTemperature.HasValue Then
            If pShowUnit Then
                Return "---" & getTemperatureUIUnitText()
            Else
                Return "---"
            End If
        End If
        ' Conversion throws UnitChangeException unless both temperature units are Celsius, and the
        ' exception propagates to the caller.
        Dim x1 As Double = changTemperatureToUI(pTemperature.Value)
        Dim x2 As String = Nothing
        Dim x3 As Integer = getUIDecimalPlace(EMUnitClass.temperature)
        If x3 >= 0 Then
            x2 = x1.ToString("F" & x3)
        Else
            x2 = x1.ToString
        End If

        If pShowUnit = True Then
            Return x2 & getTemperatureUIUnitText()
        Else
            Return x2
        End If
    End Function

    Public Function formatDensityToUI(pDensity As Double?, Optional pShowUnit As Boolean = False) As String
        If Not pDensity.HasValue Then
            If pShowUnit Then
                Return "---" & getDensityUIUnitText()
            Else
                Return "---"
            End If
        End If
        Dim x1 As Double = changDensityToUI(pDensity.Value)
        Dim x2 As String = Nothing
        Dim x3 As Integer = getUIDecimalPlace(EMUnitClass.density)
        If x3 >= 0 Then
            x2 = x1.ToString("F" & x3)
        Else
            x2 = x1.ToString
        End If

        If pShowUnit = True Then
            Return x2 & getDensityUIUnitText()
        Else
            Return x2
        End If
    End Function

    Public Function formatPressureToUI(pPressure As Double?, Optional pShowUnit As Boolean = False) As String
        If Not pPressure.HasValue Then
            If pShowUnit Then
                Return "---" & getPressureUnitText()
            Else
                Return "---"
            End If
        End If
        Dim x1 As Double = changePressureToUI(pPressure.Value)
        Dim x2 As String = Nothing
        Dim x3 As Integer = getUIDecimalPlace(EMUnitClass.pressure)

        If x3 >= 0 Then
            x2 = x1.ToString("F" & x3)
        Else
            x2 = x1.ToString
        End If


        If pShowUnit = True Then
            Return x2 & getPressureUnitText()
        Else
            Return x2
        End If
    End Function
    Public Function formatByUnitClass(pUnitClass As EMUnitClass, pValue As Double?, Optional pShowUnit As Boolean = False, Optional pTempDecimalPlace As Integer = -1) As String Implements IUnitManager.formatByUnitClass
        ' The six classes with dedicated formatters ignore pTempDecimalPlace. Every other class
        ' goes through the generic branch below.
        Select Case pUnitClass
            Case EMUnitClass.density
                Return formatDensityToUI(pValue, pShowUnit)
            Case EMUnitClass.length
                Return formatLengthToUI(pValue, pShowUnit)
            Case EMUnitClass.pressure
                Return formatPressureToUI(pValue, pShowUnit)
            Case EMUnitClass.temperature
                Return formatTemperatureToUI(pValue, pShowUnit)
            Case EMUnitClass.volume
                Return formatVolumeToUI(pValue, pShowUnit)
            Case EMUnitClass.weight
                Return formatWeightToUI(pValue, pShowUnit)
            Case Else
                If Not pValue.HasValue Then
                    If pShowUnit Then
                        Return "---" & getUIUnitText(pUnitClass, "")
                    Else
                        Return "---"
                    End If
                End If

                ' pValue has a value here because of the check above, so the nullable overload
                ' returns a non-null result. changeToUIByClass has already rounded to the UI
                ' places, so a larger pTempDecimalPlace only pads zeros: timeSpan 2.5 with a
                ' temporary 3 prints "2.500".
                Dim x1 As Double = changeToUIByClass(pUnitClass, pValue).Value
                Dim x3 As Integer = pTempDecimalPlace
                ' A negative override falls back to the UI setting. For percent the UI setting is
                ' also -1, so 0.25 becomes 25 and prints "25", or "25%" with pShowUnit.
                If pTempDecimalPlace < 0 Then
                    x3 = getUIDecimalPlace(pUnitClass)
                End If

                Dim x2 As String = Nothing

                If x3 >= 0 Then
                    x2 = x1.ToString("F" & x3)
                Else
                    x2 = x1.ToString
                End If

                If pShowUnit = True Then
                    Return x2 & getUIUnitText(pUnitClass, "")
                Else
                    Return x2
                End If
        End Select
    End Function
#End Region


#Region "数字单位转换"
    Public Function changeUIToDefaultByClass(pUnitClass As EMUnitClass, pValue As Double?) As Double?
        ' Nothing passes through, so optional screen fields can be converted without a check.
        If pValue Is Nothing Then
            Return Nothing
        End If
        Return changeUIToDefaultByClass(pUnitClass, pValue.Value)
    End Function
    ''' <summary>
    ''' 将界面配置单位转换到程序默认单位
    ''' </summary>
    Public Function changeUIToDefaultByClass(pUnitClass As EMUnitClass, pValue As Double) As Double
        ' Assigning Nothing to a Double gives 0. Every branch below overwrites it.
        Dim x1 As Double = Nothing
        Select Case pUnitClass

            Case EMUnitClass.density
                ' Each unit branch converts from the UI unit to the default unit, the reverse of
                ' changeToUIByClass. A unit pair that the private converter does not support
                ' throws UnitChangeException.
                x1 = changeDensityUnit(pValue, _ConfigUI.fDensityUnit, Me.mDefaultDensityUnit)

            Case EMUnitClass.length
                x1 = changeLengthUnit(pValue, _ConfigUI.fLengthUnit, Me.mDefaultLengthUnit)

            Case EMUnitClass.pressure
                x1 = changePressureUnit(pValue, _ConfigUI.fPressureUnit, Me.mDefaultPressureUnit)

            Case EMUnitClass.temperature
                x1 = changeTemperatureUnit(pValue, _ConfigUI.fTemperatureUnit, Me.mDefaultTemperatureUnit)

            Case EMUnitClass.volume
                x1 = changeVolumeUnit(pValue, _ConfigUI.fVolumeUnit, Me.mDefaultVolumeUnit)

            Case EMUnitClass.weight
                x1 = changeWeightUnit(pValue, _ConfigUI.fWeightUnit, Me.mDefaultWeightUnit)
            Case EMUnitClass.timeSpan
                x1 = changeTimeSpanUnit(pValue, _ConfigUI.fTimeSpanUnit, mDefaultTimeSpanUnit)
            Case EMUnitClass.percent
                ' Percent is shown multiplied by 100 and held as a fraction, e.g. 12.5 becomes 0.125.
                x1 = pValue / 100
            Case Else
                ' Flow classes, mol, vcf, dcf and heatCoefficient pass through unchanged, because
                ' no converter here handles their units. Only the default rounding applies.
                x1 = pValue
        End Select
        ' getDefaultDecimalPlace returns -1 for classes it does not list, such as percent, and
        ' those values are returned unrounded, as on the UI path.
        Dim x2 As Integer = getDefaultDecimalPlace(pUnitClass)
        If x2 >= 0 Then
            Return Math.Round(x1, x2)
        Else
            Return x1
        End If
    End Function
    Public Function changeToUIByClass(pUnitClass As EMUnitClass, pValue As Double?) As Double?
        ' Nothing passes through. formatByUnitClass relies on this overload for the generic
        ' classes.
        If pValue Is Nothing Then
            Return Nothing
        End If
        Return changeToUIByClass(pUnitClass, pValue.Value)
    End Function

    Public Function changeToUIByClass(pUnitClass As EMUnitClass, pValue As Double) As Double
        Dim x1 As Double = Nothing
        ' Converts from default units to UI units. With litres as the default and cubic metres on
        ' screen, 2500 becomes 2.5 before rounding.
        Select Case pUnitClass

            Case EMUnitClass.density
                x1 = changeDensityUnit(pValue, Me.mDefaultDensityUnit, _ConfigUI.fDensityUnit)

            Case EMUnitClass.length
                x1 = changeLengthUnit(pValue, Me.mDefaultLengthUnit, _ConfigUI.fLengthUnit)

            Case EMUnitClass.pressure
                x1 = changePressureUnit(pValue, Me.mDefaultPressureUnit, _ConfigUI.fPressureUnit)

            Case EMUnitClass.temperature
                x1 = changeTemperatureUnit(pValue, Me.mDefaultTemperatureUnit, _ConfigUI.fTemperatureUnit)

            Case EMUnitClass.volume
                x1 = changeVolumeUnit(pValue, Me.mDefaultVolumeUnit, _ConfigUI.fVolumeUnit)

            Case EMUnitClass.weight
                x1 = changeWeightUnit(pValue, Me.mDefaultWeightUnit, _ConfigUI.fWeightUnit)
            Case EMUnitClass.timeSpan
                x1 = changeTimeSpanUnit(pValue, mDefaultTimeSpanUnit, _ConfigUI.fTimeSpanUnit)
            Case EMUnitClass.percent
                ' Percent is held as a fraction and shown times 100, so 0.125 becomes 12.5. This
                ' is the inverse of the division on the UI-to-default path.
                x1 = pValue * 100
            Case Else
                x1 = pValue
        End Select

        ' Rounds with the UI places, so a value that goes out and comes back can differ slightly
        ' from the original after both roundings.
        Dim x2 As Integer = getUIDecimalPlace(pUnitClass)
        If x2 >= 0 Then
            Return Math.Round(x1, x2)
        Else
            Return x1
        End If
    End Function

#Region "单位转换"
    Private Function changePressureUnit(pValue As Double, pFrom As EMPressureUnit, pTo As EMPressureUnit) As Double
        ' Supports only Pa and kPa with a factor of 1000. For example, 101.3 kPa becomes 101300
        ' Pa. A target outside these two throws UnitChangeException.
        If pFrom = EMPressureUnit.pKpa Then
            Select Case pTo
                Case EMPressureUnit.pPa
                    Return pValue * 1000
                Case EMPressureUnit.pKpa
                    Return pValue
                Case Else
                    Throw New UnitChangeException("计量单位kpa无法转换为未知的计量单位")
            End Select
        ElseIf pFrom = EMPressureUnit.pPa Then
            Select Case pTo
                Case EMPressureUnit.pPa
                    Return pValue
                Case EMPressureUnit.pKpa
                    Return pValue / 1000
                Case Else
                    Throw New UnitChangeException("计量单位pa无法转换为未知的计量单位")
            End Select
        End If
    End Function

    Private Function changeDensityUnit(pValue As Double, pFrom As EMDensityUnit, pTo As EMDensityUnit) As Double
        ' kg/m³ and t/m³ differ by a factor of 1000, so 850 kg/m³ becomes 0.85 t/m³. An unknown
        ' target throws UnitChangeException.
        If pFrom = EMDensityUnit.dkg_m3 Then
            Select Case pTo
                Case EMDensityUnit.dkg_m3
                    Return pValue
                Case EMDensityUnit.dt_m3
                    Return pValue / 1000
                Case Else
                    Throw New UnitChangeException("计量单位kg/m3无法转换为未知的计量单位")
            End Select
        End If

        If pFrom = EMDensityUnit.dt_m3 Then
            Select Case pTo
                Case EMDensityUnit.dkg_m3
                    Return pValue * 1000
                Case EMDensityUnit.dt_m3
                    Return pValue
                Case Else
                    Throw New UnitChangeException("计量单位t/m3无法转换为未知的计量单位")
            End Select
        End If
    End Function
    Private Function changeTemperatureUnit(pValue As Double, pFrom As EMTemperatureUnit, pTo As EMTemperatureUnit) As Double
        ' Celsius is the only supported unit. Any target other than Celsius throws
        ' UnitChangeException.
        If pFrom = EMTemperatureUnit.tCelsius Then
            Select Case pTo
                Case EMTemperatureUnit.tCelsius
                    Return pValue
                Case Else
                    Throw New UnitChangeException("计量单位℃无法转换为未知的计量单位")
            End Select
        End If
    End Function

    Private Function changeVolumeUnit(ByVal n1 As Double, ByVal eFrom As EMVolumeUnit, ByVal eTo As EMVolumeUnit) As Double
        ' A litre is a thousandth of a cubic metre, so 2500 L becomes 2.5 m³. An unknown target
        ' throws UnitChangeException.
        If eFrom = EMVolumeUnit.vL Then
            Select Case eTo
                Case EMVolumeUnit.vL
                    Return n1
                Case EMVolumeUnit.vM3
                    Return n1 / 1000
                Case Else
                    Throw New UnitChangeException("计量单位升无法转换为未知的计量单位")
            End Select
        End If


        If eFrom = EMVolumeUnit.vM3 Then
            Select Case eTo
                Case EMVolumeUnit.vL
                    Return n1 * 1000
                Case EMVolumeUnit.vM3
                    Return n1
                Case Else
                    Throw New UnitChangeException("计量单位立方米无法转换为未知的计量单位")
            End Select
        End If
    End Function

    Private Function changeWeightUnit(ByVal n1 As Double, ByVal eFrom As EMWeightUnit, ByVal eTo As EMWeightUnit) As Double
        ' Comparing a Double with Nothing compares it with 0, so a zero weight returns 0 before
        ' any unit check and never throws.
        If n1 = Nothing Then
            Return 0
        End If
        If eFrom = EMWeightUnit.weTon Then
            Select Case eTo
                Case EMWeightUnit.weTon
                    Return n1
                Case EMWeightUnit.weKg
                    Return n1 * 1000
                Case EMWeightUnit.weGram
                    Return n1 * 1000 * 1000
                Case EMWeightUnit.wePound
                    ' A pound is taken as 0.4536 kg. So 1 t becomes about 2204.6 lb, and 10 kg
                    ' becomes about 22.05 lb.
                    Return n1 * 1000 / 0.4536
                Case Else
                    Throw New UnitChangeException("无法从吨转化到未知的计量单位")
            End Select

        End If

        If eFrom = EMWeightUnit.weKg Then
            Select Case eTo
                Case EMWeightUnit.weTon
                    Return n1 / 1000
                Case EMWeightUnit.weKg
                    Return n1
                Case EMWeightUnit.weGram
                    Return n1 * 1000
                Case EMWeightUnit.wePound
                    Return n1 / 0.4536
                Case Else
                    Throw New UnitChangeException("无法从公斤转化到未知的计量单位")
            End Select

        End If

        If eFrom = EMWeightUnit.wePound Then
            Select Case eTo
                Case EMWeightUnit.weTon
                    Return n1 * 0.4536 / 1000
                Case EMWeightUnit.weKg
                    Return n1 * 0.4536
                Case EMWeightUnit.weGram
                    Return n1 * 0.4536 * 1000
                Case EMWeightUnit.wePound
                    Return n1
                Case Else
                    Throw New UnitChangeException("无法从磅转化到未知的计量单位")
            End Select

        End If
        If eFrom = EMWeightUnit.weGram Then
            Select Case eTo
                Case EMWeightUnit.weTon
                    Return n1 / 1000 / 1000
                Case EMWeightUnit.weKg
                    Return n1 / 1000
                Case EMWeightUnit.weGram
                    Return n1
                Case EMWeightUnit.wePound
                    Return n1 / 1000 / 0.4536
                Case Else
                    Throw New UnitChangeException("无法从千克转化到未知的计量单位")
            End Select

        End If

    End Function

    Public Function changeTimeSpanUnit(ByVal pValue As Double?, ByVal eFrom As EMTimeSpan, ByVal eTo As EMTimeSpan) As Double
        ' Nothing and zero both return 0 before any unit check, so they never throw even for
        ' unknown units. The other branches do arithmetic on Double?, and the result converts back
        ' to Double on return.
        If pValue Is Nothing Then
            Return 0
        End If
        If pValue = 0.0 Then
            Return 0
        End If
        If eFrom = EMTimeSpan.tsMilliSecond Then
            Select Case eTo
                Case EMTimeSpan.tsMilliSecond
                    Return pValue.Value
                Case EMTimeSpan.tsSecond
                    Return pValue / 1000
                Case EMTimeSpan.tsMinute
                    ' Each step divides by one unit ratio. For example, 5,400,000 ms becomes 5400
                    ' s, then 90 minutes, then 1.5 hours.
                    Return pValue / 1000 / 60
                Case EMTimeSpan.tsHour
                    Return pValue / 1000 / 60 / 60
                Case EMTimeSpan.tsDay
                    Return pValue / 1000 / 60 / 60 / 24
                Case Else
                    Throw New UnitChangeException("无法从毫秒转化到未知的计量单位")
            End Select

        End If

        If eFrom = EMTimeSpan.tsSecond Then
            Select Case eTo
                Case EMTimeSpan.tsMilliSecond
                    Return pValue * 1000
                Case EMTimeSpan.tsSecond
                    Return pValue.Value
                Case EMTimeSpan.tsMinute
                    Return pValue / 60
                Case EMTimeSpan.tsHour
                    Return pValue / 60 / 60
                Case EMTimeSpan.tsDay
                    Return pValue / 60 / 60 / 24
                Case Else
                    Throw New UnitChangeException("无法从秒转化到未知的计量单位")
            End Select
        End If

        If eFrom = EMTimeSpan.tsMinute Then
            Select Case eTo
                Case EMTimeSpan.tsMilliSecond
                    Return pValue * 60 * 1000
                Case EMTimeSpan.tsSecond
                    Return pValue * 60
                Case EMTimeSpan.tsMinute
                    Return pValue.Value
                Case EMTimeSpan.tsHour
                    Return pValue / 60
                Case EMTimeSpan.tsDay
                    Return pValue / 60 / 24
                Case Else
                    Throw New UnitChangeException("无法从分钟转化到未知的计量单位")
            End Select
        End If

        If eFrom = EMTimeSpan.tsHour Then
            Select Case eTo
                Case EMTimeSpan.tsMilliSecond
                    Return pValue * 60 * 60 * 1000
                Case EMTimeSpan.tsSecond
                    Return pValue * 60 * 60
                Case EMTimeSpan.tsMinute
                    Return pValue * 60
                Case EMTimeSpan.tsHour
                    Return pValue.Value
                Case EMTimeSpan.tsDay
                    Return pValue / 24
                Case Else
                    Throw New UnitChangeException("无法从小时转化到未知的计量单位")
            End Select
        End If

        If eFrom = EMTimeSpan.tsDay Then
            Select Case eTo
                Case EMTimeSpan.tsMilliSecond
                    ' One day multiplies out to 86,400,000 milliseconds.
                    Return pValue * 24 * 60 * 60 * 1000
                Case EMTimeSpan.tsSecond
                    Return pValue * 24 * 60 * 60
                Case EMTimeSpan.tsMinute
                    Return pValue * 24 * 60
                Case EMTimeSpan.tsHour
                    Return pValue * 24
                Case EMTimeSpan.tsDay
                    Return pValue.Value
                Case Else
                    Throw New UnitChangeException("无法从天转化到未知的计量单位")
            End Select
        End If
    End Function

    Private Function changeLengthUnit(ByVal n1 As Double, ByVal eFrom As EMLengthUnit, ByVal eTo As EMLengthUnit) As Double
        ' Converts among centimetres, metres and millimetres. For example, 250 cm becomes 2.5 m
        ' and 2500 mm. An unknown target throws UnitChangeException.
        If eFrom = EMLengthUnit.lCM Then
            Select Case eTo
                Case EMLengthUnit.lCM
                    Return n1
                Case EMLengthUnit.lMeter
                    Return n1 / 100
                Case EMLengthUnit.lMM
                    Return n1 * 10
                Case Else
                    Throw New UnitChangeException("无法从厘米转化到未知的计量单位")
            End Select
        End If

        If eFrom = EMLengthUnit.lMeter Then
            Select Case eTo
                Case EMLengthUnit.lCM
                    Return n1 * 100
                Case EMLengthUnit.lMeter
                    Return n1
                Case EMLengthUnit.lMM
                    Return n1 * 1000
                Case Else
                    Throw New UnitChangeException("无法从米转化到未知的计量单位")
            End Select
        End If

        If eFrom = EMLengthUnit.lMM Then
            Select Case eTo
                Case EMLengthUnit.lCM
                    Return n1 / 10
                Case EMLengthUnit.lMeter
                    Return n1 / 1000
                Case EMLengthUnit.lMM
                    Return n1
                Case Else
                    Throw New UnitChangeException("无法从毫米转化到未知的计量单位")
            End Select
        End If
    End Function
#End Region

#End Region

    Public Function init() As Lorvinix.ShareModuleV103.HandleResult Implements Lorvinix.ShareModuleV103.ILifecycle.IArm.init
        ' Does no work and always reports success. Configuration is read in load.
        Return Lorvinix.ShareModuleV103.HandleResult.mOKResult
    End Function

    Public Function load(pConnectionString As String) As Lorvinix.ShareModuleV103.SuccessFailResult Implements Lorvinix.ShareModuleV103.ILifecycle.IArm.load
        Try
            ' If getOneOrNew throws, the assignment does not happen, _ConfigUI keeps its previous
            ' object, and the method returns the failure before _CIUUnit is refreshed.
            _ConfigUI = DalnoLix.ShareModuleV104.AppDataProxy.getOneOrNew(Of UnitConfigEntity)(_ConfigUI.mOwnerGID, _ConfigUI.mClassName, pConnectionString)
            ' Length is forced to meters with 3 places after every successful load, whatever was
            ' stored, so length on screen is always in meters and a later save stores these
            ' values.
            _ConfigUI.fLengthUnit = EMLengthUnit.lMeter
            _ConfigUI.fLengthDecimalPlace = 3
        Catch ex As Exception
            Return Lorvinix.ShareModuleV103.SuccessFailResult.createFailResult(ex.Message)
        End Try

        Try
            ' Runs only if the first block succeeded. Its own failure is reported the same way and
            ' leaves _CIUUnit as it was.
            _CIUUnit = DalnoLix.ShareModuleV104.AppDataProxy.getOneOrNew(Of UnitConfigEntity)(_CIUUnit.mOwnerGID, _CIUUnit.mClassName, pConnectionString)
        Catch ex As Exception
            Return Lorvinix.ShareModuleV103.SuccessFailResult.createFailResult(ex.Message)
        End Try

        Return Lorvinix.ShareModuleV103.SuccessFailResult.mSuccessResult
    End Function

    Public Function save(pConnection As IDbConnection) As Lorvinix.ShareModuleV103.SuccessFailResult Implements Lorvinix.ShareModuleV103.ILifecycle.IArm.save
        ' Only the display settings are written. After Dispose, _ConfigUI is Nothing and nothing
        ' is saved.
        If (_ConfigUI IsNot Nothing) Then
            Return _ConfigUI.saveToDB(Of UnitConfigEntity)(pConnection)
        End If

        Return Lorvinix.ShareModuleV103.SuccessFailResult.mDoNothingResult
    End Function

    Public Function UIEquateDefault(pUnit As EMUnitClass) As Boolean
        ' Tells callers whether the UI and default units match for a class, so a conversion would
        ' not change the value. Classes with no unit choice, and anything unlisted, report True.
        Select Case pUnit
            Case EMUnitClass.density
                Return _ConfigUI.fDensityUnit = mDefaultDensityUnit
            Case EMUnitClass.length
                Return _ConfigUI.fLengthUnit = mDefaultLengthUnit
            Case EMUnitClass.pressure
                Return _ConfigUI.fPressureUnit = mDefaultPressureUnit
            Case EMUnitClass.temperature
                Return _ConfigUI.fTemperatureUnit = mDefaultTemperatureUnit
            Case EMUnitClass.volume
                Return _ConfigUI.fVolumeUnit = mDefaultVolumeUnit
            Case EMUnitClass.weight
                Return _ConfigUI.fWeightUnit = mDefaultWeightUnit
            Case EMUnitClass.volumeFlow
                Return _ConfigUI.fVolumeFlowUnit = mDefaultVolumeFlowUnit
            Case EMUnitClass.weightFlow
                Return _ConfigUI.fWeightFlowUnit = mDefaultWeightFlowUnit
            Case EMUnitClass.levelFlow
                Return _ConfigUI.fLevelFlowUnit = mDefaultLevelFlowUnit
            Case EMUnitClass.mol
                Return True
            Case EMUnitClass.timeSpan
                Return _ConfigUI.fTimeSpanUnit = mDefaultTimeSpanUnit
            Case EMUnitClass.vcf
                Return True
            Case EMUnitClass.dcf
                Return True
            Case EMUnitClass.heatCoefficient
                Return True
            Case Else
                Return True
        End Select
    End Function


#Region "CustomFormatter"
    ''' <summary>
    ''' format1:用{0:format}中format不确定, 利用自定义 IformatProvider 进行转换;english ：用{0:format}中format确定单位转换，格式化成string
    ''' </summary>
    ''' <param name="format1">{0:format}中的format，有 EMUnitClass 便利或 cuint(UnitCharacters.EWeightUnit)、cuint(UnitCharacters.eVolumeFlowUnit) 变量，二是数字</param>
    ''' <param name="arg">形式一，arg是值，形式二，arg是typeof IformatProvider</param>
    ''' <param name="formatProvider">形式一，formatProvider是IformatProvider，形式二，formatProvider是Nothing</param>
    Function Format(ByVal format1 As String, ByVal arg As Object, ByVal formatProvider As IFormatProvider) As String Implements System.ICustomFormatter.Format
        ' With no format, the argument is formatted normally: an IFormattable gets its own
        ' ToString with this provider, Nothing becomes an empty string, and anything else uses
        ' ToString.
        If String.IsNullOrEmpty(format1) Then
            If TypeOf arg Is IFormattable Then
                ' The provider passed on is this manager. Its GetFormat returns Nothing for number
                ' format requests, so numeric types fall back to the current culture.
                Return (DirectCast(arg, IFormattable)).ToString(format1, formatProvider)
            ElseIf arg Is Nothing Then
                Return String.Empty
            Else
                Return arg.ToString
            End If
        ElseIf arg Is Nothing Then
            Return String.Empty
        ElseIf IsNumeric(arg) Then

            ' A plain digit code without a leading zero, such as "3", is let through. Enum.Parse
            ' maps it to that underlying value even when no member has it, and that class then
            ' takes the generic branch of formatByUnitClass. Patterns such as "0" or "0.00" keep
            ' their ordinary numeric meaning. Member names must match exactly, because IsDefined
            ' is case-sensitive.
            Dim x3 As Integer
            If (Integer.TryParse(format1, System.Globalization.NumberStyles.None, System.Globalization.CultureInfo.InvariantCulture, x3) AndAlso Not format1.StartsWith("0")) OrElse [Enum].IsDefined(GetType(EMUnitClass), format1) Then
                Dim x2 As EMUnitClass = CType([Enum].Parse(GetType(EMUnitClass), format1), EMUnitClass)
                ' Any numeric argument, even a numeric string, is converted to Double and goes
                ' through formatByUnitClass without a unit suffix. For example,
                ' String.Format(manager, "{0:weight}", 1000.0) ends in formatWeightToUI.
                Return formatByUnitClass(x2, Convert.ToDouble(arg))
            ElseIf TypeOf arg Is IFormattable Then
                ' Ordinary numeric patterns such as "0.00" or "N2" keep their standard meaning
                ' here.
                Return (DirectCast(arg, IFormattable)).ToString(format1, formatProvider)
            Else
                Return arg.ToString
            End If
        Else
            ' A non-numeric argument with a format, such as a date with "weight", ignores the
            ' format and uses plain ToString.
            Return arg.ToString
        End If
    End Function

    Function GetFormat(ByVal formatType As System.Type) As Object Implements System.IFormatProvider.GetFormat
        ' Returning this object only for ICustomFormatter is what makes String.Format route each
        ' placeholder through Format above. All other format requests get Nothing.
        If formatType Is GetType(ICustomFormatter) Then
            Return Me
        Else
            Return Nothing
        End If
    End Function
#End Region


#Region "IDisposable Support"
    ''' <summary>
    ''' Set after the first Dispose call so that later calls change nothing.
    ''' </summary>
    Private disposedValue As Boolean ' 检测冗余的调用

    ''' <summary>
    ''' Clears the display and default settings once. After this, getUIDecimalPlace returns -1 and
    ''' save does nothing, but members that read fields of _ConfigUI or _Default need those objects,
    ''' so conversions must not be called after disposal.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            Me._ConfigUI = Nothing
            Me._Default = Nothing
        End If
        Me.disposedValue = True
    End Sub

    ' Visual Basic 添加此代码旨在正确实现可处置模式。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Runs the cleanup, then asks the runtime not to finalize this object, because the cleanup
        ' has already been done.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
