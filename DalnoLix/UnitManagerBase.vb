''' <summary>
''' Unit handling of the framework's value controls. Stored values are in the default units
''' (mDefaultUnit); the controls show them in mCurrentUnit, the units chosen for the module, with
''' that set's decimal places. Each conversion goes through a factor to a base unit of its class.
''' </summary>
Public Class UnitManagerBase
    ''' <summary>
    ''' The constructor never assigns this property, so every conversion reads the stored side in
    ''' the units and decimals that a freshly created UnitConfigEntity holds.
    ''' </summary>
    Public ReadOnly Property mDefaultUnit As New UnitConfigEntity
    Public ReadOnly Property mCurrentUnit As UnitConfigEntity

    ''' <summary>
    ''' Only the module is set on mCurrentUnit. Its unit and decimal fields keep what a new entity
    ''' starts with until other code changes them through the property.
    ''' </summary>
    Public Sub New(pModule As ExtendModuleEnum)
        mCurrentUnit = New UnitConfigEntity
        mCurrentUnit.mModule = pModule
    End Sub

    ''' <summary>
    ''' How many base units (t, m3, mm, kg/m3, Pa, s) one unit of the class is.
    ''' </summary>
    Private Shared Function getFactor(pUnitClass As EMUnitClass, pConfig As UnitConfigEntity) As Double
        Select Case pUnitClass
            Case EMUnitClass.weight
                Select Case pConfig.fWeightUnit
                    Case EMWeight.weKg : Return 0.001
                    Case EMWeight.weGram : Return 0.000001
                    Case EMWeight.wePound : Return 0.00045359237
                End Select
            Case EMUnitClass.volume
                Select Case pConfig.fVolumeUnit
                    Case EMVolume.vL : Return 0.001
                    Case EMVolume.vGallon : Return 0.003785411784
                End Select
            Case EMUnitClass.length
                Select Case pConfig.fLengthUnit
                    ' The length base is the millimetre, so a metre is 1000 of it and a centimetre
                    ' 10.
                    Case EMLength.lMeter : Return 1000
                    Case EMLength.lCM : Return 10
                End Select
            Case EMUnitClass.density
                ' The density base is kg/m3, so t/m3 scales by 1000. In the same way, kPa scales
                ' by 1000 against Pa.
                If pConfig.fDensityUnit = EMDensity.dt_m3 Then Return 1000
            Case EMUnitClass.pressure
                If pConfig.fPressureUnit = EMPressure.pKpa Then Return 1000
            Case EMUnitClass.timeSpan
                Select Case pConfig.fTimeSpanUnit
                    Case EMTimeSpan.tsMilliSecond : Return 0.001
                    Case EMTimeSpan.tsMinute : Return 60
                    Case EMTimeSpan.tsHour : Return 3600
                    Case EMTimeSpan.tsDay : Return 86400
                End Select
        End Select
        ' Base units and any unit not listed fall through to 1. So do the classes with no case
        ' here, such as temperature and the flow classes, so their values are never scaled.
        Return 1
    End Function

    ''' <summary>
    ''' Each Case Else names the base unit, so a unit with no case of its own shows the base unit's
    ''' text and scales by the factor 1 from getFactor; the two stay in agreement.
    ''' </summary>
    Private Shared Function getUnitText(pUnitClass As EMUnitClass, pConfig As UnitConfigEntity, pNoneText As String) As String
        Select Case pUnitClass
            Case EMUnitClass.weight
                Select Case pConfig.fWeightUnit
                    Case EMWeight.weKg : Return "kg"
                    Case EMWeight.weGram : Return "g"
                    Case EMWeight.wePound : Return "lb"
                    Case Else : Return "t"
                End Select
            Case EMUnitClass.volume
                Select Case pConfig.fVolumeUnit
                    Case EMVolume.vL : Return "L"
                    Case EMVolume.vGallon : Return "gal"
                    Case Else : Return "m3"
                End Select
            Case EMUnitClass.length
                Select Case pConfig.fLengthUnit
                    Case EMLength.lMeter : Return "m"
                    Case EMLength.lCM : Return "cm"
                    Case Else : Return "mm"
                End Select
            Case EMUnitClass.density : Return If(pConfig.fDensityUnit = EMDensity.dt_m3, "t/m3", "kg/m3")
            Case EMUnitClass.temperature : Return "℃"
            Case EMUnitClass.pressure : Return If(pConfig.fPressureUnit = EMPressure.pKpa, "kPa", "Pa")
            Case EMUnitClass.weightFlow : Return "t/h"
            Case EMUnitClass.volumeFlow : Return "m3/h"
            Case EMUnitClass.levelFlow : Return "mm/h"
            Case EMUnitClass.timeSpan
                Select Case pConfig.fTimeSpanUnit
                    Case EMTimeSpan.tsMilliSecond : Return "ms"
                    Case EMTimeSpan.tsMinute : Return "min"
                    Case EMTimeSpan.tsHour : Return "h"
                    Case EMTimeSpan.tsDay : Return "d"
                    Case Else : Return "s"
                End Select
        End Select
        ' Reached only for a class that has no case above.
        Return pNoneText
    End Function

    Private Shared Function getDecimalPlace(pUnitClass As EMUnitClass, pConfig As UnitConfigEntity) As Integer
        Select Case pUnitClass
            Case EMUnitClass.weight : Return pConfig.fWeightDecimalPlace
            Case EMUnitClass.volume : Return pConfig.fVolumeDecimalPlace
            Case EMUnitClass.length : Return pConfig.fLengthDecimalPlace
            Case EMUnitClass.density : Return pConfig.fDensityDecimalPlace
            Case EMUnitClass.temperature : Return pConfig.fTemperatureDecimalPlace
            Case EMUnitClass.pressure : Return pConfig.fPressureDecimalPlace
            Case EMUnitClass.weightFlow : Return pConfig.fWeightFlowDecimalPlace
            Case EMUnitClass.volumeFlow : Return pConfig.fVolumeFlowDecimalPlace
            Case EMUnitClass.levelFlow : Return pConfig.fLevelFlowDecimalPlace
            Case EMUnitClass.timeSpan : Return pConfig.fTimeSpanDecimalPlace
        End Select
        ' A class with no configured decimal places is shown with 2.
        Return 2
    End Function

    Public Function getCurrentViewUnitText(pUnitClass As EMUnitClass, Optional pNoneText As String = "") As String
        Return getUnitText(pUnitClass, mCurrentUnit, pNoneText)
    End Function

    Public Function getCurrentDecimalPlace(pUnitClass As EMUnitClass) As Integer
        Return getDecimalPlace(pUnitClass, mCurrentUnit)
    End Function

    ''' <summary>From the shown unit to the default (stored) unit.</summary>
    Public Function changeToDefaultByClass(pUnitClass As EMUnitClass, pValue As Double?) As Double?
        ' An empty value stays empty rather than becoming 0.
        If Not pValue.HasValue Then Return Nothing
        ' Shown value times the shown unit's factor gives base units, divided by the stored unit's
        ' factor. Example: 10 lb shown with kg stored is 10 × 0.00045359237 / 0.001 = 4.5359237
        ' kg.
        Return pValue.Value * getFactor(pUnitClass, mCurrentUnit) / getFactor(pUnitClass, mDefaultUnit)
    End Function

    ''' <summary>From the default (stored) unit to the shown unit.</summary>
    Public Function changeToCurrentByClass(pUnitClass As EMUnitClass, pValue As Double?) As Double?
        If Not pValue.HasValue Then Return Nothing
        ' The inverse of changeToDefaultByClass. Example: 4.5359237 kg stored with lb shown is
        ' 4.5359237 × 0.001 / 0.00045359237 = 10 lb.
        Return pValue.Value * getFactor(pUnitClass, mDefaultUnit) / getFactor(pUnitClass, mCurrentUnit)
    End Function

    ''' <summary>
    ''' A stored value as text in the shown unit and decimals; an empty value gives "".
    ''' </summary>
    Public Function formatByUnitClass(pUnitClass As EMUnitClass, pValue As Double?, Optional pShowUnit As Boolean = False) As String
        Dim lValue As Double? = changeToCurrentByClass(pUnitClass, pValue)
        If Not lValue.HasValue Then Return String.Empty
        ' The "F" format rounds to the configured places in the current culture. Example: with 2
        ' places, 4.5359237 becomes "4.54".
        Dim lText As String = lValue.Value.ToString("F" & getCurrentDecimalPlace(pUnitClass))
        ' The unit is appended with no space between, for example "4.54kg".
        If pShowUnit Then lText &= getCurrentViewUnitText(pUnitClass)
        Return lText
    End Function
End Class
