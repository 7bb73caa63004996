' Checks the fields of the records the plug-in builds from a TankData. Text fields are copied, and
' volumes and weight are multiplied by 1000. Readings that were never set become fixed markers,
' and the reading time is written as text. The tests share one PluginFixture, which supplies the
' site code.
Imports DalnoLix.Extends.TallaRex
Imports DalnoLix.TankMonitor

''' <summary>
''' The records the plug-in builds from a tank's data (Data_insertOilBaseRealStock.cloneFromTankData):
''' the site code, volumes and mass scaled by 1000, the markers for missing readings, the times.
''' </summary>
<Collection("Plugin")>
Public Class DataMappingTests
    ''' <summary>
    ''' The shared fixture; its setup saves cWarehouseCode as the site code that BASE_CODE takes.
    ''' </summary>
    Private ReadOnly _Fixture As PluginFixture

    Public Sub New(pFixture As PluginFixture)
        _Fixture = pFixture
    End Sub

    <Fact>
    Public Sub RecordTakesTheReadingsScaledAndTheSiteCode()
        Dim lData As New TankData
        lData.fTankName = "T01"
        lData.fProductName = "diesel"
        lData.fProductIndex = 7
        lData.fLevel = 5123.5D
        lData.fWaterLevel = 12D
        lData.fObsTemperature = 21.5D
        lData.fObsDensity = 851.2D
        lData.fRefDensity = 845.3D
        lData.fTOV = 12.5D
        lData.fGOV = 12.25D
        lData.fWaterVolume = 0.25D
        lData.fAvaiableProduct = 11D
        lData.fWeightInAir = 10.4D
        lData.fLevelTime = New Date(2026, 3, 4, 5, 6, 7)

        Dim lDaily As New Data_insertOilBaseRealStockDaily(lData)
        Assert.Equal(PluginFixture.cWarehouseCode, lDaily.BASE_CODE)
        Assert.Equal("T01", lDaily.TANKNO)
        Assert.Equal("7", lDaily.OILCODE)
        Assert.Equal("diesel", lDaily.OILNAME)
        Assert.Equal(5123.5D, lDaily.OILHEIGHT)
        Assert.Equal(12D, lDaily.WATERHEIGHT)
        Assert.Equal(21.5D, lDaily.MEASTEMP)
        Assert.Equal(851.2D, lDaily.DENSITY)
        Assert.Equal(845.3D, lDaily.STANDARDDENSITY)
        ' Volumes and weight are multiplied by 1000: 12.5 gives 12500, 12.25 gives 12250, 0.25
        ' gives 250 and 10.4 gives 10400.
        Assert.Equal(12500D, lDaily.TOTOALVOLUMN)
        Assert.Equal(12250D, lDaily.OILVOLUMN)
        Assert.Equal(250D, lDaily.WATERVOLUMN)
        Assert.Equal(10400D, lDaily.WEIGHT)
        ' 1.5 matches TOV 12.5 minus available product 11.
        Assert.Equal(1.5D, lDaily.VOLUMN)
        ' OILTIME is the reading time as yyyy-MM-dd HH:mm:ss, and DAILY is its day as yyyyMMdd.
        Assert.Equal("2026-03-04 05:06:07", lDaily.OILTIME)
        Assert.Equal("20260304", lDaily.DAILY)
    End Sub

    <Fact>
    Public Sub MissingReadingsBecomeMarkers()
        Dim lData As New TankData
        lData.fTankName = "T02"
        ' One second of slack, because OILTIME keeps whole seconds only, so the parsed time can
        ' fall just before a bound taken at full precision.
        Dim lBefore As Date = Date.Now.AddSeconds(-1)
        Dim lRecord As New Data_insertOilBaseRealStock(lData)
        ' Unset density and temperature give 99999, unset heights give 999999, and unset volumes
        ' and weight give -1000.
        Assert.Equal(99999D, lRecord.DENSITY)
        Assert.Equal(99999D, lRecord.STANDARDDENSITY)
        Assert.Equal(99999D, lRecord.MEASTEMP)
        Assert.Equal(999999D, lRecord.OILHEIGHT)
        Assert.Equal(999999D, lRecord.WATERHEIGHT)
        Assert.Equal(-1000D, lRecord.TOTOALVOLUMN)
        Assert.Equal(-1000D, lRecord.OILVOLUMN)
        Assert.Equal(-1000D, lRecord.WATERVOLUMN)
        Assert.Equal(-1000D, lRecord.WEIGHT)
        ' No reading time: the time of sending.
        Dim lTime As Date = Date.ParseExact(lRecord.OILTIME, "yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
        Assert.InRange(lTime, lBefore, Date.Now)
    End Sub
End Class
