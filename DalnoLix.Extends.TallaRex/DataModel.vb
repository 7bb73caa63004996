''' <summary>
''' Data models that Newtonsoft.Json serializes as payloads of tank stock readings, in a real-time
''' form and a daily form. Opt-in serialization means only members tagged JsonProperty are written.
''' Each list wrapper holds records under a single "data" property. A record is filled from one
''' TankData reading through the overridable cloneFromTankData, which the daily subclass extends
''' with a date key.
''' </summary>
<Newtonsoft.Json.JsonObject(Newtonsoft.Json.MemberSerialization.OptIn)>
Public Class DataRealArgs
    <Newtonsoft.Json.JsonProperty>
    Public Property data As List(Of Data_insertOilBaseRealStock)
    ''' <summary>
    ''' Keeps the caller's list as the payload, so it is serialized under "data".
    ''' </summary>
    Public Sub New(ByVal pList As List(Of Data_insertOilBaseRealStock))
        data = pList
    End Sub
End Class
<Newtonsoft.Json.JsonObject(Newtonsoft.Json.MemberSerialization.OptIn)>
Public Class Data_insertOilBaseRealStock
    <Newtonsoft.Json.JsonProperty>
    Public Property BASE_CODE As String
    <Newtonsoft.Json.JsonProperty>
    Public Property TANKNO As String
    <Newtonsoft.Json.JsonProperty>
    Public Property OILCODE As String
    <Newtonsoft.Json.JsonProperty>
    Public Property OILNAME As String
    <Newtonsoft.Json.JsonProperty>
    Public Property OILHEIGHT As Decimal
    <Newtonsoft.Json.JsonProperty>
    Public Property WATERHEIGHT As Decimal
    <Newtonsoft.Json.JsonProperty>
    Public Property TOTOALVOLUMN As Decimal
    <Newtonsoft.Json.JsonProperty>
    Public Property WATERVOLUMN As Decimal
    <Newtonsoft.Json.JsonProperty>
    Public Property OILVOLUMN As Decimal
    <Newtonsoft.Json.JsonProperty>
    Public Property MEASTEMP As Decimal
    <Newtonsoft.Json.JsonProperty>
    Public Property DENSITY As Decimal
    <Newtonsoft.Json.JsonProperty>
    Public Property STANDARDDENSITY As Decimal
    <Newtonsoft.Json.JsonProperty>
    Public Property VOLUMN As Decimal
    <Newtonsoft.Json.JsonProperty>
    Public Property WEIGHT As Decimal
    <Newtonsoft.Json.JsonProperty>
    Public Property OILTIME As String
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Delegates all field mapping to the overridable method, so a subclass can add fields to the
    ''' same copy step.
    ''' </summary>
    Public Sub New(ByVal pTankData As DalnoLix.TankMonitor.TankData)
        cloneFromTankData(pTankData)
    End Sub

    ''' <summary>
    ''' Missing readings become sentinels rather than nulls: 99999 for densities and temperature,
    ''' 999999 for heights, and -1 for volumes and weight before scaling. Volumes and weight are
    ''' multiplied by 1000, so a GOV of 12.5 gives 12500, and a missing GOV gives -1000.
    ''' </summary>
    Protected Overridable Sub cloneFromTankData(ByVal pTankData As DalnoLix.TankMonitor.TankData)
        With pTankData
            ' The base code comes from the global warehouse setting, not from the tank reading.
            BASE_CODE = MyHub.mBase.mGlobalProperty.mWarehouseCode
            DENSITY = CDec(.fObsDensity.GetValueOrDefault(99999))
            MEASTEMP = CDec(.fObsTemperature.GetValueOrDefault(99999))
            OILCODE = .fProductIndex.ToString()
            OILHEIGHT = CDec(.fLevel.GetValueOrDefault(999999))
            OILNAME = .fProductName
            ' A missing level time falls back to the current local time.
            OILTIME = .fLevelTime.GetValueOrDefault(System.DateTime.Now).ToString("yyyy-MM-dd HH:mm:ss")
            OILVOLUMN = CDec(.fGOV.GetValueOrDefault(-1) * 1000)
            STANDARDDENSITY = CDec(.fRefDensity.GetValueOrDefault(99999))
            TANKNO = .fTankName
            TOTOALVOLUMN = CDec(.fTOV.GetValueOrDefault(-1) * 1000)
            VOLUMN = CDec(.fDisableProduct)
            WATERHEIGHT = CDec(.fWaterLevel.GetValueOrDefault(999999))
            WATERVOLUMN = CDec(.fWaterVolume.GetValueOrDefault(-1) * 1000)
            WEIGHT = CDec(.fWeightInAir.GetValueOrDefault(-1) * 1000)
        End With
    End Sub
End Class

<Newtonsoft.Json.JsonObject(Newtonsoft.Json.MemberSerialization.OptIn)>
Public Class DataDailyArgs
    <Newtonsoft.Json.JsonProperty>
    Public Property data As List(Of Data_insertOilBaseRealStockDaily)
    Public Sub New(ByVal pList As List(Of Data_insertOilBaseRealStockDaily))
        data = pList
    End Sub
End Class
Public Class Data_insertOilBaseRealStockDaily
    Inherits Data_insertOilBaseRealStock
    <Newtonsoft.Json.JsonProperty>
    Public Property DAILY As String
    Public Sub New()

    End Sub
    ''' <summary>
    ''' The implicit parameterless base constructor runs first and maps nothing, so calling the
    ''' override here copies the reading exactly once.
    ''' </summary>
    Public Sub New(ByVal pTankData As DalnoLix.TankMonitor.TankData)
        Me.cloneFromTankData(pTankData)
    End Sub
    ''' <summary>
    ''' Runs the base mapping first, then derives DAILY from the same level time with the same
    ''' fallback, formatted as a compact yyyyMMdd day key.
    ''' </summary>
    Protected Overrides Sub cloneFromTankData(pTankData As DalnoLix.TankMonitor.TankData)
        MyBase.cloneFromTankData(pTankData)
        DAILY = pTankData.fLevelTime.GetValueOrDefault(DateTime.Now).ToString("yyyyMMdd")

    End Sub
End Class
