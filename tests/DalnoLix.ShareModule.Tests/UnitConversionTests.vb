' Checks the share module's unit converter through its interface, using literal inputs and exact
' Decimal expectations, so a changed factor or rounding place fails a test. The tests cover plain
' factor conversions, an out-of-range target unit that must throw UnitChangeException, and
' conversions from each quantity's default unit rounded to the target's places.
Imports DalnoLix.Contracts.Base
Imports DalnoLix.ShareModule
Imports Xunit

' Unit conversion of the share module's UnitManagerBase, through the IUnitManager contract that the
' host hands out.
Public Class UnitConversionTests

    ''' <summary>
    ''' xUnit builds a new class instance for each Fact, so no converter state carries over between
    ''' tests.
    ''' </summary>
    Private ReadOnly _Units As IUnitManager = New UnitManagerBase()

    <Fact>
    Public Sub WeightLengthTimeAndDensityConvertByTheirFactors()
        Assert.Equal(2000D, _Units.changeWeightUnit(2D, EMWeightUnit.weTon, EMWeightUnit.weKg))
        Assert.Equal(3D, _Units.changeWeightUnit(3000000D, EMWeightUnit.weGram, EMWeightUnit.weTon))
        ' Decimal equality is exact, so the pound result must come back as exactly 0.4536.
        Assert.Equal(0.4536D, _Units.changeWeightUnit(1D, EMWeightUnit.wePound, EMWeightUnit.weKg))

        Assert.Equal(1500D, _Units.changeLengthUnit(1.5D, EMLengthUnit.lMeter, EMLengthUnit.lMM))
        Assert.Equal(150D, _Units.changeLengthUnit(1.5D, EMLengthUnit.lMeter, EMLengthUnit.lCM))
        Assert.Equal(12.3D, _Units.changeLengthUnit(123D, EMLengthUnit.lMM, EMLengthUnit.lCM))

        ' 7200 s is 120 min; 3 days are 72 h; no value gives 0.
        Assert.Equal(120D, _Units.changeTimeSpanUnit(7200D, EMTimeSpan.tsSecond, EMTimeSpan.tsMinute))
        Assert.Equal(72D, _Units.changeTimeSpanUnit(3D, EMTimeSpan.tsDay, EMTimeSpan.tsHour))
        Assert.Equal(0D, _Units.changeTimeSpanUnit(Nothing, EMTimeSpan.tsSecond, EMTimeSpan.tsMinute))

        Assert.Equal(0.85D, _Units.changeDensityUnit(850D, EMDensityUnit.dkg_m3, EMDensityUnit.dt_m3))
        ' Celsius100 values are hundredths of a degree: 2512 / 100 = 25.12.
        Assert.Equal(25.12D, _Units.changeTemperatureUnit(2512D, EMTemperatureUnit.tCelsius100, EMTemperatureUnit.tCelsius))
        Assert.Equal(1500D, _Units.changePressureUnit(1.5D, EMPressureUnit.pKpa, EMPressureUnit.pPa))
    End Sub

    <Fact>
    Public Sub AnUnknownTargetUnitIsRefusedWithTheUnitNamed()
        ' The cast accepts 64 without checking, since VB lets any integer of the enum's base type
        ' be cast to it.
        Dim ex = Assert.Throws(Of UnitChangeException)(
            Sub() _Units.changeLengthUnit(1D, EMLengthUnit.lMeter, CType(64, EMLengthUnit)))
        Assert.Contains("M", ex.Message)
        ' With the line above, this requires "M" to appear inside a longer message.
        Assert.NotEqual("M", ex.Message)
    End Sub

    <Fact>
    Public Sub DefaultToOtherUnitRoundsToThatUnitsPlaces()
        ' The default length unit is mm; metres keep 3 places, half to even.
        Assert.Equal(1.234D, _Units.changeLengthDefaultTo(1234.4D, EMLengthUnit.lMeter))
        ' mm keeps no decimal places, so 1234.4 becomes 1234.
        Assert.Equal(1234D, _Units.changeLengthDefaultTo(1234.4D, EMLengthUnit.lMM))
        Assert.Equal(0.85D, _Units.changeDensityDefaultTo(850D, EMDensityUnit.dt_m3))
    End Sub
End Class
