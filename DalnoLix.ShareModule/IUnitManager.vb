' Contract for unit handling that exposes three UnitConfigEntity sets (gauge, UI and default),
' along with per-quantity default units and the Decimal conversions between them. Text formatting
' works either by quantity or by EMUnitClass, where an EMUnitClass bit selects the unit settings
' to use. init, load and save set up and persist the configuration, and the load methods fill
' WinForms list controls with unit choices.
Imports Lorvinix.ShareModule

Public Interface IUnitManager

    ReadOnly Property mGaugeUnit() As UnitConfigEntity
    ReadOnly Property mUIUnit() As UnitConfigEntity
    ReadOnly Property mDefaultUnit() As UnitConfigEntity

#Region "默认单位"

#Region "默认 密度单位"
    ReadOnly Property mDefaultDensityUnit() As EMDensityUnit

    Function densityToUI(ByVal pValue As Decimal) As Decimal
    Function getDensityDecimalPlace(ByVal pUnitDensity As EMDensityUnit) As Integer
    Function changeDensityDefaultTo(ByVal pValue As Decimal, _
                           ByVal pToUnit As EMDensityUnit) As Decimal
#End Region

#Region "默认 长度单位"
    ReadOnly Property mDefaultLengthUnit() As EMLengthUnit

    Function lengthToUI(ByVal pValue As Decimal) As Decimal
    Function getLengthDecimalPlace(ByVal pUnitLength As EMLengthUnit) As Integer
    Function changeLengthDefaultTo(ByVal pValue As Decimal, _
                           ByVal pToUnit As EMLengthUnit) As Decimal
#End Region

#Region "默认 体积流速"
    ReadOnly Property mDefaultVolumeFlowUnit() As EMVolumeFlowUnit

#End Region

#Region "默认 液位流速单位"
    ReadOnly Property mDefaultLevelFlowUnit() As EMLevelFlowUnit
#End Region

#Region "默认 压强单位"
    ReadOnly Property mDefaultPressureUnit() As EMPressureUnit

    Function pressureToUI(ByVal pValue As Decimal) As Decimal
    Function getPressDecimalPlace(ByVal pUnit As EMPressureUnit) As Integer
    Function changeDefaultPressureTo(ByVal pValue As Decimal, _
                           ByVal pToUnit As EMPressureUnit) As Decimal
#End Region

#Region "默认 时间单位"
    ReadOnly Property mDefaultTimeSpanUnit() As EMTimeSpan

    Function timeSpanToUI(ByVal pValue As Decimal) As Decimal
    ''' <summary>
    ''' The input is Nullable but the result is a plain Decimal, so callers get a value back even
    ''' when they pass a possibly missing one.
    ''' </summary>
    Function changeTimeSpanUnit(ByVal pValue As Nullable(Of Decimal), _
                           ByVal eFrom As EMTimeSpan, _
                           ByVal eTo As EMTimeSpan) As Decimal
#End Region

#Region "默认 温度单位"
    ReadOnly Property mDefaultTemperatureUnit() As EMTemperatureUnit

    Function temperatureFromGauge(ByVal pValue As Decimal) As Decimal
    Function temperatureToUI(ByVal pValue As Decimal) As Decimal
#End Region

#Region "默认 体积单位"
    ReadOnly Property mDefaultVolumeUnit() As EMVolumeUnit

    Function volumeToUI(ByVal pValue As Decimal) As Decimal
#End Region

#Region "默认 重量单位"
    ReadOnly Property mDefaultWeightUnit() As EMWeightUnit

    Function weightToUI(ByVal pValue As Decimal) As Decimal
#End Region

#Region "默认 重量流速单位"
    ReadOnly Property mDefaultWeightFlowUnit() As EMWeightFlowUnit
#End Region
#End Region

#Region "Format"

    Function getUIFormat(ByVal pUnitClass As EMUnitClass) As String

    ''' <summary>
    ''' 返回包含单位名称的字符串
    ''' </summary>
    Function getUIUnitText(ByVal pUnitFormat As String, Optional ByVal pDefaultUnitText As String = "") As String

    ''' <summary>
    ''' 返回包含单位名称的字符串
    ''' </summary>
    Function getUIUnitText(ByVal pUnit As EMUnitClass, Optional ByVal pDefaultUnitText As String = "") As String
    Function getDefaultUnitText(ByVal pUnit As EMUnitClass, Optional ByVal pDefaultUnitText As String = "") As String

    Function getUIDecimalPlace(ByVal pUnitClass As EMUnitClass) As Integer
    Function getDefaultDecimalPlace(ByVal pUnitClass As EMUnitClass) As Integer

    Function UIEquateDefault(ByVal pUnit As EMUnitClass) As Boolean

    ''' <summary>
    ''' Format and GetFormat match the signatures of ICustomFormatter.Format and
    ''' IFormatProvider.GetFormat. This interface does not inherit those interfaces, so an
    ''' implementer must declare them itself before it can be passed to String.Format as a provider.
    ''' </summary>
    Function Format(ByVal format1 As String, ByVal arg As Object, ByVal formatProvider As IFormatProvider) As String

    ''' <summary>
    ''' pTempDecimalPlace defaults to -1, which no real count of decimal places can take, and
    ''' pShowUnit defaults to False, so callers can omit both.
    ''' </summary>
    Function formatToUIByUnitClass(ByVal pUnitClass As EMUnitClass, _
                              ByVal pValue As Nullable(Of Decimal), _
                              Optional ByVal pShowUnit As Boolean = False, _
                              Optional ByVal pTempDecimalPlace As Integer = -1) As String

    ''' <summary>
    ''' Has the same parameters as formatToUIByUnitClass and differs only in name, so pick between
    ''' them by name and not by argument types.
    ''' </summary>
    Function formatByUnitClass(ByVal pUnitClass As EMUnitClass, _
                              ByVal pValue As Nullable(Of Decimal), _
                              Optional ByVal pShowUnit As Boolean = False, _
                              Optional ByVal pTempDecimalPlace As Integer = -1) As String

    Function formatDensityToUI(ByVal pDensity As Nullable(Of Decimal), _
                                      Optional ByVal pShowUnit As Boolean = False) As String

    Function formatLengthToUI(ByVal pLength As Nullable(Of Decimal), _
                                      Optional ByVal pShowUnit As Boolean = False) As String

    Function formatPressureToUI(ByVal pPressure As Nullable(Of Decimal), _
                                      Optional ByVal pShowUnit As Boolean = False) As String

    Function formatTemperatureToUI(ByVal pTemperature As Nullable(Of Decimal), _
                                      Optional ByVal pShowUnit As Boolean = False) As String

    Function formatVolumeToUI(ByVal pVolume As Nullable(Of Decimal), _
                                      Optional ByVal pShowUnit As Boolean = False) As String

    Function formatWeightToUI(ByVal pWeight As Nullable(Of Decimal), _
                                      Optional ByVal pShowUnit As Boolean = False) As String

    ''' <summary>
    ''' Unlike the other format methods, this one takes its unit explicitly as an EMTimeSpan instead
    ''' of using a configured default.
    ''' </summary>
    Function formatTimeSpan(ByVal pTimeSpan As Nullable(Of Decimal), _
                                       ByVal pUnit As EMTimeSpan, _
                                       Optional ByVal pShowUnit As Boolean = False) As String

    Function roundNumberByUIUnitClass(ByVal pUnitClass As EMUnitClass, ByVal pValue As Decimal) As Decimal


#End Region

#Region "Change"
    ''' <summary>
    ''' The Nullable overload lets callers pass a possibly missing value without unwrapping it
    ''' first. A plain Decimal argument binds to the Decimal overload.
    ''' </summary>
    Function changeToUIByClass(ByVal pUnitClass As EMUnitClass, ByVal pValue As Decimal) As Decimal
    Function changeToUIByClass(ByVal pUnitClass As EMUnitClass, ByVal pValue As Nullable(Of Decimal)) As Nullable(Of Decimal)

    Function changeUIToDefaultByClass(ByVal pUnitClass As EMUnitClass, ByVal pValue As Decimal) As Decimal
    Function changeUIToDefaultByClass(ByVal pUnitClass As EMUnitClass, ByVal pValue As Nullable(Of Decimal)) As Nullable(Of Decimal)

    ''' <summary>
    ''' Paired Decimal and Nullable overloads follow the same binding rule as the Change methods
    ''' above.
    ''' </summary>
    Function roundNumberByDefaultUnitClass(ByVal pUnitClass As EMUnitClass, ByVal pValue As Decimal) As Decimal
    Function roundNumberByDefaultUnitClass(ByVal pUnitClass As EMUnitClass, ByVal pValue As Nullable(Of Decimal)) As Nullable(Of Decimal)


#End Region

#Region "加载下拉列表"
    ''' <summary>
    ''' Each of these takes a ListControl, the shared WinForms base of ComboBox and ListBox, so
    ''' either kind of control can be filled.
    ''' </summary>
    Sub loadVolumeUnit(ByVal x1 As ListControl)
    Sub loadWeightUnit(ByVal x1 As ListControl)
    Sub loadProgramVolumeUnit(ByVal x1 As ListControl)

    Sub loadProgramWeightUnit(ByVal x1 As ListControl)
#End Region

    Function init() As SuccessFailResult
    ''' <summary>
    ''' load takes a connection string, while save takes an IDbConnection object, so the caller
    ''' supplies the connection for saving.
    ''' </summary>
    Function load(ByVal pConnectionString As String) As SuccessFailResult
    Function save(ByVal pConnection As IDbConnection) As SuccessFailResult
    Function GetFormat(ByVal formatType As Type) As Object


End Interface
