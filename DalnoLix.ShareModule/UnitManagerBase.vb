' Completes the unit manager with the gauge configuration, the shared singleton, conversions from
' default units to a unit chosen by the caller, and list-control helpers for picking weight and
' volume units. It also holds fixed decimal places per unit, unit symbols, and the percent scaling
' used for moisture and percentage values. The shared constructor builds the singleton and runs
' init, and loading stored configurations takes a separate call to load. The change*DefaultTo
' methods reuse the conversion routines of the other part and round with the fixed places defined
' here rather than the configured ones.
Imports Lorvinix.ShareModule

Partial Public Class UnitManagerBase
    ''' <summary>
    ''' Gauge configuration with its own fixed owner GUID. load replaces it with the stored entity,
    ''' and the *FromGauge methods read its units as the source.
    ''' </summary>
    Private _GaugeUnit As New UnitConfigEntity(New Guid("{1A9FA338-74E6-4FE2-993D-3978073BA173}"), Contracts.Base.ExtendModuleEnum.TankMonitor)
    Public ReadOnly Property mGaugeUnit As UnitConfigEntity
        Get
            Return _GaugeUnit
        End Get
    End Property


    ''' <summary>
    ''' Read-only auto property whose backing field _singleton is set once by the shared
    ''' constructor.
    ''' </summary>
    Public Shared ReadOnly Property singleton As UnitManagerBase

#Region "Singleton and Init"
    ''' <summary>
    ''' Runs before the first access to any shared member, so the singleton exists and init has run.
    ''' Its configurations are the constructor's until load is called.
    ''' </summary>
    Shared Sub New()
        _singleton = New UnitManagerBase
        _singleton.init()
    End Sub
#End Region

    ''' <summary>
    ''' Change from default length unit to specific unit
    ''' </summary>
    Public Function changeLengthDefaultTo(pValue As Decimal, pToUnit As Contracts.Base.EMLengthUnit) As Decimal Implements Contracts.Base.IUnitManager.changeLengthDefaultTo
        ' Rounds with the places that getLengthDecimalPlace ties to the target unit: 1.23456 m to
        ' lMM gives 1234.56, rounded to 0 places as 1235.
        Dim vResult = changeLengthUnit(pValue, mDefaultLengthUnit, pToUnit)
        Dim vDecimalPlace = getLengthDecimalPlace(pToUnit)
        Return Math.Round(vResult, vDecimalPlace)
    End Function

    ''' <summary>
    ''' Change from default density unit to specific unit
    ''' </summary>
    Public Function changeDensityDefaultTo(pValue As Decimal, pToUnit As Contracts.Base.EMDensityUnit) As Decimal Implements Contracts.Base.IUnitManager.changeDensityDefaultTo
        ' 850.25 kg/m3 to tm3 gives 0.85025, and 4 places send the half to the even digit, giving
        ' 0.8502.
        Dim vResult = changeDensityUnit(pValue, mDefaultDensityUnit, pToUnit)
        Dim vDecimalPlace = getDensityDecimalPlace(pToUnit)
        Return Math.Round(vResult, vDecimalPlace)
    End Function

    ''' <summary>
    ''' Change from default pressure unit to specific unit
    ''' </summary>
    Public Function changeDefaultPressureTo(pValue As Decimal, pToUnit As Contracts.Base.EMPressureUnit) As Decimal Implements Contracts.Base.IUnitManager.changeDefaultPressureTo
        ' 101.325 Kpa to Pa gives 101325, which 4 places leave unchanged.
        Dim vResult = changePressureUnit(pValue, mDefaultPressureUnit, pToUnit)
        Dim vDecimalPlace = getPressDecimalPlace(pToUnit)
        Return Math.Round(vResult, vDecimalPlace)
    End Function

    ''' <summary>
    ''' Binds the four weight units in the order ton, kilogram, gram, pound; each shows its enum
    ''' description and carries the enum value.
    ''' </summary>
    Public Sub loadProgramWeightUnit(x1 As Windows.Forms.ListControl)
        Dim x1_datasource As New ArrayList
        With x1_datasource
            .Add(New ValueObject(getUnitDescription(Contracts.Base.EMWeightUnit.weTon), Contracts.Base.EMWeightUnit.weTon))
            .Add(New ValueObject(getUnitDescription(Contracts.Base.EMWeightUnit.weKg), Contracts.Base.EMWeightUnit.weKg))
            .Add(New ValueObject(getUnitDescription(Contracts.Base.EMWeightUnit.weGram), Contracts.Base.EMWeightUnit.weGram))
            .Add(New ValueObject(getUnitDescription(Contracts.Base.EMWeightUnit.wePound), Contracts.Base.EMWeightUnit.wePound))
        End With

        ' DisplayMember and ValueMember name ValueObject properties and are set before DataSource,
        ' so the control binds once with both members in place.
        x1.DisplayMember = "mText"
        x1.ValueMember = "mValue"
        x1.DataSource = x1_datasource
    End Sub


    ''' <summary>
    ''' Fills the list with the same four weight units, in the same order, as loadProgramWeightUnit.
    ''' </summary>
    Public Sub loadWeightUnit(x1 As Windows.Forms.ListControl)
        Dim x1_datasource As New ArrayList
        With x1_datasource
            .Add(New ValueObject(getUnitDescription(Contracts.Base.EMWeightUnit.weTon), Contracts.Base.EMWeightUnit.weTon))
            .Add(New ValueObject(getUnitDescription(Contracts.Base.EMWeightUnit.weKg), Contracts.Base.EMWeightUnit.weKg))
            .Add(New ValueObject(getUnitDescription(Contracts.Base.EMWeightUnit.weGram), Contracts.Base.EMWeightUnit.weGram))
            .Add(New ValueObject(getUnitDescription(Contracts.Base.EMWeightUnit.wePound), Contracts.Base.EMWeightUnit.wePound))
        End With

        x1.DisplayMember = "mText"
        x1.ValueMember = "mValue"
        x1.DataSource = x1_datasource
    End Sub

    ''' <summary>
    ''' Offers only Lt and Ukg; M3f is not in the list.
    ''' </summary>
    Public Sub loadProgramVolumeUnit(x1 As Windows.Forms.ListControl)
        Dim x1_datasource As New ArrayList
        With x1_datasource
            .Add(New ValueObject(getUnitDescription(Contracts.Base.EMVolumeUnit.Lt), Contracts.Base.EMVolumeUnit.Lt))
            .Add(New ValueObject(getUnitDescription(Contracts.Base.EMVolumeUnit.Ukg), Contracts.Base.EMVolumeUnit.Ukg))
        End With

        x1.DisplayMember = "mText"
        x1.ValueMember = "mValue"
        x1.DataSource = x1_datasource
    End Sub

    ''' <summary>
    ''' Same two volume units as loadProgramVolumeUnit.
    ''' </summary>
    Public Sub loadVolumeUnit(x1 As Windows.Forms.ListControl)
        Dim x1_datasource As New ArrayList
        With x1_datasource
            .Add(New ValueObject(getUnitDescription(Contracts.Base.EMVolumeUnit.Lt), Contracts.Base.EMVolumeUnit.Lt))
            .Add(New ValueObject(getUnitDescription(Contracts.Base.EMVolumeUnit.Ukg), Contracts.Base.EMVolumeUnit.Ukg))
        End With
        x1.DisplayMember = "mText"
        x1.ValueMember = "mValue"
        x1.DataSource = x1_datasource
    End Sub


#Region "Length"
    ''' <summary>
    ''' Returns the places for the default length unit as a boxed Integer; lengthUIToDefault passes
    ''' it to Math.Round.
    ''' </summary>
    Public Function getDefaultLengthDecimalPlace() As Object
        Return getLengthDecimalPlace(mDefaultLengthUnit)
    End Function

    ''' <summary>
    ''' Fixed places per length unit: 1 for lCM, 0 for lMM, 3 for lMeter, and 0 for any other value.
    ''' </summary>
    Public Function getLengthDecimalPlace(pUnitLength As Contracts.Base.EMLengthUnit) As Integer Implements Contracts.Base.IUnitManager.getLengthDecimalPlace
        Select Case pUnitLength
            Case Contracts.Base.EMLengthUnit.lCM
                Return 1
            Case Contracts.Base.EMLengthUnit.lMM
                Return 0
            Case Contracts.Base.EMLengthUnit.lMeter
                Return 3
            Case Else
                Return 0
        End Select
    End Function
#End Region

    ''' <summary>
    ''' Kgm3 keeps 1 place and tm3 keeps 4, so 850.0 kg/m3 and 0.8500 t/m3 carry the same precision;
    ''' unknown units get 1.
    ''' </summary>
    Public Function getDensityDecimalPlace(pUnitDensity As Contracts.Base.EMDensityUnit) As Integer Implements Contracts.Base.IUnitManager.getDensityDecimalPlace
        Select Case pUnitDensity
            Case Contracts.Base.EMDensityUnit.Kgm3
                Return 1
            Case Contracts.Base.EMDensityUnit.tm3
                Return 4
            Case Else
                Return 1
        End Select
    End Function

    ''' <summary>
    ''' Pa keeps 4 places and Kpa keeps 1; unknown units get 1.
    ''' </summary>
    Public Function getPressDecimalPlace(pUnit As Contracts.Base.EMPressureUnit) As Integer Implements Contracts.Base.IUnitManager.getPressDecimalPlace
        Select Case pUnit
            Case Contracts.Base.EMPressureUnit.Pa
                Return 4
            Case Contracts.Base.EMPressureUnit.Kpa
                Return 1
            Case Else
                Return 1
        End Select
    End Function

    ''' <summary>
    ''' Both overloads return the description of the enum value from ShareEnumProvider, which serves
    ''' as the display text in the unit lists.
    ''' </summary>
    Private Function getUnitDescription(pUnit As Contracts.Base.EMWeightUnit) As String
        Return ShareEnumProvider.getValueDescription(pUnit)
    End Function

    Private Function getUnitDescription(pUnit As Contracts.Base.EMVolumeUnit) As String
        Return ShareEnumProvider.getValueDescription(pUnit)
    End Function


#Region "Unit Symbol"
    ''' <summary>
    ''' Forwards with an empty language code, which only affects the TimeSpan symbol.
    ''' </summary>
    Private Function getUnitSymbol(pUnitClass As Contracts.Base.EMUnitClass, pUnit As Integer) As String
        Return getUnitSymbol(pUnitClass, pUnit, String.Empty)
    End Function
    ''' <summary>
    ''' Maps a unit class and a unit number to a display symbol. Only the units listed in each inner
    ''' Select have a symbol, and other units of those classes give an empty string. The flow, Mol,
    ''' VCF, DCF, percentage and gravitational classes return a fixed symbol whatever pUnit is, and
    ''' TimeSpan asks EnumHelper for the description in pLangCode.
    ''' </summary>
    Private Function getUnitSymbol(pUnitClass As Contracts.Base.EMUnitClass, pUnit As Integer, pLangCode As String) As String
        Select Case pUnitClass
            Case Contracts.Base.EMUnitClass.Weight
                Dim vUnit = CType(pUnit, Contracts.Base.EMWeightUnit)
                Select Case vUnit
                    Case Contracts.Base.EMWeightUnit.weTon
                        Return "T"
                    Case Else
                        Return String.Empty
                End Select
            Case Contracts.Base.EMUnitClass.Volume
                Dim vUnit = CType(pUnit, Contracts.Base.EMVolumeUnit)
                Select Case vUnit
                    Case Contracts.Base.EMVolumeUnit.Ukg
                        Return "㎥"
                    Case Else
                        Return String.Empty
                End Select
            Case Contracts.Base.EMUnitClass.Temperature
                Dim vUnit = CType(pUnit, Contracts.Base.EMTemperatureUnit)
                Select Case vUnit
                    Case Contracts.Base.EMTemperatureUnit.C
                        Return "℃"
                    Case Else
                        Return String.Empty
                End Select
            Case Contracts.Base.EMUnitClass.Press
                Dim vUnit = CType(pUnit, Contracts.Base.EMPressureUnit)
                Select Case vUnit
                    Case Contracts.Base.EMPressureUnit.Kpa
                        Return "KPa"
                    Case Else
                        Return String.Empty
                End Select
            Case Contracts.Base.EMUnitClass.Length
                Dim vUnit = CType(pUnit, Contracts.Base.EMLengthUnit)
                Select Case vUnit
                    Case Contracts.Base.EMLengthUnit.lMeter
                        Return "M"
                    Case Contracts.Base.EMLengthUnit.lMM
                        Return "㎜"
                    Case Else
                        Return String.Empty
                End Select
            Case Contracts.Base.EMUnitClass.Density
                Dim vUnit = CType(pUnit, Contracts.Base.EMDensityUnit)
                Select Case vUnit
                    Case Contracts.Base.EMDensityUnit.Kgm3
                        Return "kg/m3"
                    Case Else
                        Return String.Empty
                End Select
            Case Contracts.Base.EMUnitClass.WeightFlow
                Return "T/H"

            Case Contracts.Base.EMUnitClass.VolumeFlow
                Return "㎥/H"
            Case Contracts.Base.EMUnitClass.LevelFlow

                Return "㎜/H"

            Case Contracts.Base.EMUnitClass.Mol

                Return "g/mol"
            Case Contracts.Base.EMUnitClass.VCF
                Return "vcf"
            Case Contracts.Base.EMUnitClass.DCF
                Return "dcf"
            Case Contracts.Base.EMUnitClass.Percentage,
                 Contracts.Base.EMUnitClass.Moisture
                Return "%"
            Case Contracts.Base.EMUnitClass.TimeSpan
                Dim vUnit = CType(pUnit, Contracts.Base.EMTimeSpan)
                Return EnumHelper.getLanguageDescription(vUnit, pLangCode)

            Case Contracts.Base.EMUnitClass.GravitationalAcceleration
                Return "m/s2"
            Case Else
                Return String.Empty
        End Select
    End Function

    ''' <summary>
    ''' Prints the value as a whole number followed by the unit's ShareEnumProvider description,
    ''' with no conversion and no language code; 12.7 gives "13". Nothing prints "---".
    ''' </summary>
    Public Function formatTimeSpan(pTimeSpan As Decimal?, pUnit As Contracts.Base.EMTimeSpan, Optional pShowUnit As Boolean = False) As String Implements Contracts.Base.IUnitManager.formatTimeSpan
        If pTimeSpan Is Nothing Then
            If pShowUnit = True Then
                Return "---" & ShareEnumProvider.getValueDescription(pUnit)
            Else
                Return "---"
            End If
        Else
            Dim result As String = pTimeSpan.Value.ToString("F0")
            If pShowUnit Then
                Return result & ShareEnumProvider.getValueDescription(pUnit)
            Else
                Return result
            End If
        End If
    End Function

#End Region

#Region "Percent Value"
    ''' <summary>
    ''' Stored fractions are shown as percentages: 0.25 becomes 25, and changePercentUIToDefault
    ''' turns 25 back into 0.25.
    ''' </summary>
    Private Function changePercentDefaultToUI(pValue As Decimal) As Decimal
        Return pValue * 100
    End Function
    Private Function changePercentUIToDefault(pValue As Decimal) As Decimal
        Return pValue / 100
    End Function
#End Region

End Class
