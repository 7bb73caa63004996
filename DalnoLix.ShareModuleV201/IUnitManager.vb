' Declares unit handling for numbers: converting between a default unit set and a display (UI)
' unit set, rounding and formatting with decimal places per class and optional unit text, filling
' list controls with unit choices, and loading, initialising or saving the configuration.
' EMUnitClass selects which quantity a call works on. The Decimal? overloads accept values that
' may be Nothing, alongside the plain Decimal forms.
Imports System.Windows.Forms
Imports Lorvinix.ShareModuleV200

Public Interface IUnitManager
    ''' <summary>
    ''' These have the same shape as ICustomFormatter.Format and IFormatProvider.GetFormat, but the
    ''' interface does not inherit either one, so an implementing class must declare those
    ''' interfaces itself before it can be passed as a provider.
    ''' </summary>
    Function Format(ByVal format1 As String, ByVal arg As Object, ByVal formatProvider As IFormatProvider) As String
    Function GetFormat(ByVal formatType As Type) As Object


    Function roundNumberByUIUnitClass(ByVal pUnitClass As EMUnitClass, ByVal pValue As Decimal) As Decimal
    Function roundNumberByDefaultUnitClass(ByVal pUnitClass As EMUnitClass, ByVal pValue As Decimal) As Decimal
    Function roundNumberByDefaultUnitClass(ByVal pUnitClass As EMUnitClass, ByVal pValue As Decimal?) As Decimal?


    ''' <summary>
    ''' Optional defaults, here pShowUnit False and pTempDecimalPlace -1, are taken at compile time
    ''' from the declaration the call is bound to, so calls made through this interface use these
    ''' values even if an implementation declares different ones.
    ''' </summary>
    Function formatToUIByUnitClass(ByVal pUnitClass As EMUnitClass, ByVal pValue As Decimal?,
                                   Optional ByVal pShowUnit As Boolean = False,
                                   Optional ByVal pTempDecimalPlace As Integer = -1) As String

    ''' <summary>
    ''' Each conversion has a Decimal and a Decimal? overload, and VB picks one by the argument's
    ''' static type, so passing a Decimal? gives back a Decimal?.
    ''' </summary>
    Function changeToUIByClass(pUnitClass As EMUnitClass, ByVal pValue As Decimal?) As Decimal?
    Function changeToUIByClass(pUnitClass As EMUnitClass, ByVal pValue As Decimal) As Decimal
    Function changeUIToDefaultByClass(pUnitClass As EMUnitClass, ByVal pValue As Decimal) As Decimal
    Function changeUIToDefaultByClass(pUnitClass As EMUnitClass, ByVal pValue As Decimal?) As Decimal?
    Function formatByUnitClass(pUnitClass As EMUnitClass, ByVal pValue As Decimal?, Optional ByVal pShowUnit As Boolean = False, Optional ByVal pTempDecimalPlace As Integer = -1) As String

    ''' <summary>
    ''' Each loader takes a ListControl, so either a ComboBox or a ListBox can be filled.
    ''' </summary>
    Sub loadProgramVolumeUnit(x1 As ListControl)
    Sub loadProgramWeightUnit(x1 As ListControl)
    Sub loadVolumeUnit(x1 As ListControl)
    Sub loadWeightUnit(x1 As ListControl)

    ''' <summary>
    ''' Only read-only accessors are declared: three UnitConfigEntity sets (CIU, UI and default) and
    ''' a default unit for each class.
    ''' </summary>
    ReadOnly Property mDefaultTimeSpanUnit() As EMTimeSpan
    ReadOnly Property mCIUUnit() As UnitConfigEntity
    ReadOnly Property mUIUnit() As UnitConfigEntity
    ReadOnly Property mDefaultUnit() As UnitConfigEntity

    ReadOnly Property mDefaultLengthUnit() As EMLengthUnit
    ReadOnly Property mDefaultTemperatureUnit() As EMTemperatureUnit
    ReadOnly Property mDefaultDensityUnit() As EMDensityUnit

    ''' <summary>
    ''' The flow defaults use enums that each have only one member, valued 1.
    ''' </summary>
    ReadOnly Property mDefaultVolumeFlowUnit() As EMVolumeFlowUnit
    ReadOnly Property mDefaultWeightFlowUnit() As EMWeightFlowUnit

    ReadOnly Property mDefaultWeightUnit() As EMWeightUnit
    ReadOnly Property mDefaultVolumeUnit() As EMVolumeUnit
    ReadOnly Property mDefaultLevelFlowUnit() As EMLevelFlowUnit
    ReadOnly Property mDefaultPressureUnit() As EMPressureUnit


    Function getUIFormat(ByVal pUnitClass As EMUnitClass) As String


    ''' <summary>
    ''' 功能描述：
    '''     取指定单位类型的 小数点位数
    ''' </summary>
    ''' <param name="pUnitClass"></param>
    ''' <returns></returns>
    Function getDefaultDecimalPlace(ByVal pUnitClass As EMUnitClass) As Integer

    ''' <summary>
    ''' getUIUnitText also has an overload taking a format string, so passing a String picks that
    ''' one instead of the EMUnitClass form.
    ''' </summary>
    Function getUIUnitText(ByVal pUnit As EMUnitClass, Optional pDefaultUnitText As String = "") As String

    Function getDefaultUnitText(ByVal pUnit As EMUnitClass, Optional pDefaultUnitText As String = "") As String
    Function formatWeightToUI(ByVal pWeight As Decimal?, Optional ByVal pShowUnit As Boolean = False) As String


    Function formatVolumeToUI(ByVal pVolume As Decimal?, Optional ByVal pShowUnit As Boolean = False) As String

    Function formatLengthToUI(ByVal pLength As Decimal?, Optional ByVal pShowUnit As Boolean = False) As String
    Function formatDensityToUI(ByVal pDensity As Decimal?, Optional ByVal pShowUnit As Boolean = False) As String
    Function formatTemperatureToUI(ByVal pTemperature As Decimal?, Optional ByVal pShowUnit As Boolean = False) As String
    Function formatPressureToUI(ByVal pPressure As Decimal?, Optional ByVal pShowUnit As Boolean = False) As String

    Function getUIUnitText(ByVal pUnitFormat As String, Optional pDefaultUnitText As String = "") As String

    ''' <summary>
    ''' These per-quantity conversions take and return a plain Decimal, so a value that may be
    ''' Nothing needs the Decimal? overload of changeToUIByClass instead.
    ''' </summary>
    Function changeWeightToUI(ByVal pValue As Decimal) As Decimal
    Function changeVolumeToUI(ByVal pValue As Decimal) As Decimal
    Function changeTimeSpanToUI(ByVal pValue As Decimal) As Decimal

    ''' <summary>
    ''' 将UI页面显示的密度值，按要求精度处理掉，且消除精度问题
    ''' </summary>
    ''' <param name="pValue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function changDensityToUI(ByVal pValue As Decimal) As Decimal


    Function changTemperatureToUI(ByVal pValue As Decimal) As Decimal
    Function changeLengthToUI(ByVal pValue As Decimal) As Decimal
    Function changTemperatureFromCIU(ByVal pValue As Decimal) As Decimal


    ''' <summary>
    ''' changeLengtTo, changeDensityTo and changePressureTo convert to an explicit target unit
    ''' rather than to the UI unit set.
    ''' </summary>
    Function changeLengtTo(ByVal pValue As Decimal, pToUnit As EMLengthUnit) As Decimal

    Function changeDensityTo(ByVal pValue As Decimal, ByVal pToUnit As EMDensityUnit) As Decimal

    ''' <summary>
    ''' Decimal places can be asked for per concrete unit (length, density, pressure) or per unit
    ''' class.
    ''' </summary>
    Function getLengthDecimalPlace(pUnitLength As EMLengthUnit) As Integer

    Function getDensityDecimalPlace(pUnitDensity As EMDensityUnit) As Integer

    Function UIEquateDefault(ByVal pUnit As EMUnitClass) As Boolean

    ''' <param name="pUnit">单位对象</param>
    ''' <returns></returns>
    Function getPressDecimalPlace(ByVal pUnit As EMPressureUnit) As Integer

    ''' <summary>
    ''' 取指定单位类型的 小数点位数
    ''' </summary>
    ''' <param name="pUnitClass"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function getUIDecimalPlace(ByVal pUnitClass As EMUnitClass) As Integer

    ''' <summary>
    ''' This takes a Decimal? but returns a plain Decimal, unlike the other nullable conversions.
    ''' eFrom and eTo are EMTimeSpan codes, not factors.
    ''' </summary>
    Function changeTimeSpanUnit(ByVal pValue As Decimal?, ByVal eFrom As EMTimeSpan, ByVal eTo As EMTimeSpan) As Decimal
    Function changePressureToUI(ByVal pValue As Decimal) As Decimal
    Function changePressureTo(ByVal pValue As Decimal, pToUnit As EMPressureUnit) As Decimal
    Function formatTimeSpan(ByVal pTimeSpan As Decimal?, ByVal pUnit As EMTimeSpan, Optional ByVal pShowUnit As Boolean = False) As String

    ''' <summary>
    ''' save takes a connection, load takes a connection string and init takes no argument. Each
    ''' reports its outcome as a SuccessFailResult.
    ''' </summary>
    Function save(ByVal pConnection As IDbConnection) As SuccessFailResult

    Function init() As SuccessFailResult

    Function load(ByVal pConnectionString As String) As SuccessFailResult

End Interface
