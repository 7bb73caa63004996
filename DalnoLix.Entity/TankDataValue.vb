' Holds one tank's gauge snapshot as a row of the daily collection table, keyed by tank GUID and
' save time. It carries the measured values and the corrections, volumes and masses derived from
' them, nearly all as nullable Decimals in private or protected backing fields. The stacked
' attributes supply everything else: column mapping, grouping statistics, query conditions, export
' and OPC tag names, gauge value types, units, alert flags and editor hints. Many setters raise
' sendPropertyChanging before the write and sendPropertyChanged after it, and the override of
' sendPropertyChanged sets dataChanged, so only those setters mark the row as changed. Gross
' weight is read from and written to the extension object, and the trailing members include fixed
' stubs and three free-text columns.
Imports System.ComponentModel
Imports Lorvinix.ShareModule
Imports Lorvinix.ShareModule.MyResourceManager
Imports DalnoLix.ShareModule
Imports DalnoLix.HostView
Imports Newtonsoft.Json
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Contracts.Base
Imports DalnoLix.Contracts.TankMonitor
Imports EnumGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType

''' <summary>
''' Under Json.NET's opt-in mode only members marked JsonProperty or DataMember are written, and
''' none of the members declared in this class carry such a mark. Serializable separately allows
''' runtime serialization of the fields. DBTable binds the class to the TM_Tank_Data_DayCollect
''' table.
''' </summary>
<Serializable, JsonObject(MemberSerialization.OptIn)>
<DBTable("TM_Tank_Data_DayCollect", False, "")>
Public Class TankDataValue
    Inherits EntityFixedNameExtendAbleBase(Of TankDataExtend)

#Region " Properties "
    ''' <summary>
    ''' Protected so a derived type can assign the key directly; such a write skips both change
    ''' events and leaves dataChanged as it was.
    ''' </summary>
    Protected _fTankGID As Guid
    ''' <summary>
    ''' One half of the composite key, with fSaveTime as the other; both carry DBKey.
    ''' Browsable(False) hides it from property grids. In the StatisticsTo grouping it is taken with
    ''' MIN, which for rows of one tank returns that same GUID. An entity whose key was never
    ''' assigned holds Guid.Empty.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsTankData_GID))>
    <Browsable(False)>
    <DBKey, DBStatistics(EMSelectStatistics.MIN, "StatisticsTo")>
    <DBField()> Public Overridable Property fTankGID As Guid
        Get
            Return _fTankGID
        End Get
        Set(value As Guid)
            ' Changing is raised before the field is written and Changed after it, so subscribers
            ' can read the old value in the first event and the new one in the second. The Changed
            ' call is also what sets dataChanged, through the override near the end of the class.
            sendPropertyChanging()
            _fTankGID = value
            sendPropertyChanged("fTankGID")
        End Set
    End Property

    ''' <summary>
    ''' Text columns in the StatisticsTo grouping use MAX, which yields the greatest string in the
    ''' group rather than a chosen row's; when all rows of one tank share a name, the result is that
    ''' name. The export caps the name at 20 characters, the same 20 that is passed to DBField.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsTankData_Name))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsBaseData))>
    <DBStatistics(EMSelectStatistics.MAX, "StatisticsTo")>
    <ExportData("{" & NameOf(RSTankGaugeEntity.rsTankData_Name) & "}", EMExportDataAttribute.emString, mMaxLength:=20, mOPCTagName:="TankName")>
    <DBField(20)> <PropertyLableEditor()>
    Public Property fTankName As String
        Get
            Return _TankName
        End Get
        Set(value As String)
            sendPropertyChanging()
            _TankName = value
            ' The override of sendPropertyChanged ignores the name it receives when it sets
            ' dataChanged, so the row is marked as changed whatever string is passed here.
            sendPropertyChanged("TankName")
        End Set
    End Property
    Private _TankName As String

    ''' <summary>
    ''' The export caps the group at 100 characters, wider than the name's 20 and the product's 50,
    ''' and DBField is given no size argument here. Like the other text columns it is reduced with
    ''' MAX within StatisticsTo.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsTankData_Group))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsBaseData))>
    <DBStatistics(EMSelectStatistics.MAX, "StatisticsTo")>
    <ExportData("{" & NameOf(RSTankGaugeEntity.rsTankData_Group) & "}", EMExportDataAttribute.emString, mMaxLength:=100, mOPCTagName:="TankGroup")> <PropertyLableEditor()>
    <DBField()>
    Public Property fGroup As String
        Get
            Return _fGroup
        End Get
        Set(value As String)
            sendPropertyChanging()
            _fGroup = value
            sendPropertyChanged("fGroup")
        End Set
    End Property
    Private _fGroup As String

    ''' <summary>
    ''' The only text field that is also a query condition: getProductDataLastMonth compares it with
    ''' Like, so a pattern can match several products, while the same condition compares fSaveTime
    ''' with Equal. It is exported as ProductName with a 50-character cap.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsTankData_Product))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsBaseData))>
    <DBCondition("getProductDataLastMonth", CompareType.Like), DBStatistics(EMSelectStatistics.MAX, "StatisticsTo")>
    <ExportData("{" & NameOf(RSTankGaugeEntity.rsTankData_Product) & "}", EMExportDataAttribute.emString, mMaxLength:=50, mOPCTagName:="ProductName")>
    <DBField(20), PropertyLableEditor()>
    Public Property fProductName As String
        Get
            Return _ProductName
        End Get
        Set(value As String)
            sendPropertyChanging()
            _ProductName = value
            sendPropertyChanged("ProductName")
        End Set
    End Property
    Private _ProductName As String

    ''' <summary>
    ''' The level carries the widest set of roles in the class. It is imported from the gauge,
    ''' alert-checked, manually enterable as the level gauge value, charted in history,
    ''' still-monitored, exported as the Level tag and averaged within StatisticsTo. It is one of
    ''' the six members of the ForLP read subset, with temperature, P1, vapour pressure, HIMS
    ''' density and reference density. Its status companion is named only by the string
    ''' fLevelStatusX, so renaming that member means editing this literal too.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsTankData_fLevel))>
    <ShortDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsTankData_fLevel))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsBaseData))>
    <AllowCustomShow(), ATAlertField(True), ATImportData(True), ATUnit(EMUnitClass.length), ATStatusXValue("fLevelStatusX"), ATManualEnable(EnumGaugeValueType.level)>
    <HistoryChartView(), StillMonitorField("{" & NameOf(RSTankGaugeEntity.rsTankData_fLevel) & "}", True, 2)>
    <ExportData("{" & NameOf(RSTankGaugeEntity.rsTankData_fLevel) & "}", EMExportDataAttribute.emNumber, False, mOPCTagName:="Level")> <DBReadSubset("ForLP")>
    <DBStatistics(EMSelectStatistics.AVG, "StatisticsTo"), GaugeData("1:{" & NameOf(RSTankGaugeEntity.rsTankData_fLevel) & "}", EnumGaugeValueType.level)>
    <DBField, PropertyLableAutoUnitEditor(EMUnitClass.length)>
    Public Overridable Property fLevel As Nullable(Of Decimal)
        Get
            Return _Level
        End Get
        Set(value As Nullable(Of Decimal))
            sendPropertyChanging()
            _Level = value
            sendPropertyChanged("Level")
        End Set
    End Property
    ''' <summary>
    ''' Protected, so a derived class that overrides fLevel can reuse this storage; writing it
    ''' directly bypasses the change events and therefore dataChanged.
    ''' </summary>
    Protected _Level As Nullable(Of Decimal)

    ''' <summary>
    ''' Uses the same roles as fLevel for the water interface, under its own status string, gauge
    ''' type and OPC tag. The boolean arguments of ExportData and StillMonitorField are the reverse
    ''' of fLevel's, and it is not in the ForLP subset.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsTankData_fWaterLevel))>
    <ShortDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsTankData_fWaterLevel))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsBaseData))>
    <ATImportData(), AllowCustomShow(), ATUnit(EMUnitClass.length), ATStatusXValue("fWaterLevelStatusX")>
    <ATAlertField(), ATManualEnable(EnumGaugeValueType.waterLevel), HistoryChartView(), StillMonitorField("{" & NameOf(RSTankGaugeEntity.rsTankData_fWaterLevel) & "}", False, 2)>
    <ExportData("{" & NameOf(RSTankGaugeEntity.rsTankData_fWaterLevel) & "}", EMExportDataAttribute.emNumber, True, mOPCTagName:="WaterLevel")>
    <DBStatistics(EMSelectStatistics.AVG, "StatisticsTo"), GaugeData("6:{" & NameOf(RSTankGaugeEntity.rsTankData_fWaterLevel) & "}", EnumGaugeValueType.waterLevel)>
    <DBField(), PropertyLableAutoUnitEditor(EMUnitClass.length)>
    Public Overridable Property fWaterLevel As Nullable(Of Decimal)
        Get
            Return _fWaterLevel
        End Get
        Set(value As Nullable(Of Decimal))
            ' The value is stored without any change events, so assigning only a water level
            ' leaves dataChanged False and sends no notification to bound views.
            _fWaterLevel = value
        End Set
    End Property
    Private _fWaterLevel As Nullable(Of Decimal)

    ''' <summary>
    ''' Unlike level and water level it has no ATAlertField and no AllowCustomShow. Its manual-entry
    ''' attribute takes two extra numeric arguments, 100 and 0, and its unit class is percentDensity
    ''' for both the unit attribute and the editor.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsTankData_fMoistrue))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsBaseData))>
    <ATImportData(), ATManualEnable(EnumGaugeValueType.Moistrue, 100, 0), ATUnit(EMUnitClass.percentDensity), ATStatusXValue("fMoistrueStatusX")>
    <HistoryChartView()>
    <DBStatistics(EMSelectStatistics.AVG, "StatisticsTo"), GaugeData("6:{" & NameOf(RSTankGaugeEntity.rsTankData_fMoistrue) & "}", EnumGaugeValueType.Moistrue)>
    <ExportData("{" & NameOf(RSTankGaugeEntity.rsTankData_fMoistrue) & "}", EMExportDataAttribute.emNumber, True, mOPCTagName:="Moistrue")> <DBField()>
    <PropertyLableAutoUnitEditor(EMUnitClass.percentDensity)>
    Public Overridable Property fMoistrue As Nullable(Of Decimal)
        Get
            Return _fMoistrue
        End Get
        Set(value As Nullable(Of Decimal))
            ' A plain assignment, like the water-level setter: no events, no dataChanged.
            _fMoistrue = value
        End Set
    End Property
    Private _fMoistrue As Nullable(Of Decimal)

    ''' <summary>
    ''' Product temperature is imported, alert-checked, charted in history, still-monitored, in the
    ''' ForLP subset and exported as ProductTemperature. Its short display name is the shared
    ''' rTemperatureShort key, which the ambient, wall, vapour and observed temperatures also use,
    ''' so only the long display names tell them apart in compact views.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsTankData_fTemperature))>
    <ShortDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rTemperatureShort))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsBaseData))>
    <ATImportData(True), AllowCustomShow(), ATUnit(EMUnitClass.temperature), ATStatusXValue("fTemperatureStatusX"), ATManualEnable(EnumGaugeValueType.Temperature)>
    <ATAlertField(), HistoryChartView(), StillMonitorField("{" & NameOf(RSTankGaugeEntity.rsTankData_fTemperature) & "}", False, 5)>
    <ExportData("{" & NameOf(RSTankGaugeEntity.rsTankData_fTemperature) & "}", EMExportDataAttribute.emNumber, True, mOPCTagName:="ProductTemperature")> <DBReadSubset("ForLP")>
    <DBStatistics(EMSelectStatistics.AVG, "StatisticsTo"), GaugeData("2:{" & NameOf(RSTankGaugeEntity.rsTankData_fTemperature) & "}", EnumGaugeValueType.Temperature)>
    <DBField(), PropertyLableAutoUnitEditor(EMUnitClass.temperature)>
    Public Overridable Property fTemperature As Nullable(Of Decimal)
        Get
            Return _fTemperature
        End Get
        Set(value As Nullable(Of Decimal))
            ' Stored without events; writing a temperature alone does not mark the row as changed.
            _fTemperature = value
        End Set
    End Property
    Private _fTemperature As Nullable(Of Decimal)
    ''' <summary>
    ''' Ambient temperature allows manual entry and alerts but has no history chart or
    ''' still-monitoring attribute, unlike product temperature. Its status string is
    ''' fTambientTempStatusX, which does not follow the property name, so search by this literal
    ''' when tracing the status value.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsTankData_AtmoTemperature))>
    <ShortDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rTemperatureShort))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsBaseData))>
    <ATImportData(), AllowCustomShow(), ATManualEnable(EnumGaugeValueType.tempTambient), ATAlertField(), ATUnit(EMUnitClass.temperature), ATStatusXValue("fTambientTempStatusX")>
    <ExportData("{" & NameOf(RSTankGaugeEntity.rsTankData_AtmoTemperature) & "}", EMExportDataAttribute.emNumber, mOPCTagName:="Tambient")>
    <DBStatistics(EMSelectStatistics.AVG, "StatisticsTo"), GaugeData("2:{" & NameOf(RSTankGaugeEntity.rsTankData_AtmoTemperature) & "}", EnumGaugeValueType.tempTambient)>
    <DBField(), PropertyLableAutoUnitEditor(EMUnitClass.temperature)>
    Public Overridable Property fTambient As Nullable(Of Decimal)
        Get
            Return _fTambient
        End Get
        Set(value As Nullable(Of Decimal))
            ' Plain assignment; no change events are raised.
            _fTambient = value
        End Set
    End Property
    Private _fTambient As Nullable(Of Decimal)
    ''' <summary>
    ''' Wall temperature is registered under the wallTem gauge value type and the status string
    ''' fTrefShellX. Like the ambient value it is imported, manually enterable and alert-checked but
    ''' not charted in history.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsTankWallTem))>
    <ShortDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rTemperatureShort))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsBaseData))>
    <ATImportData(), AllowCustomShow(), ATManualEnable(EnumGaugeValueType.wallTem), ATAlertField(), ATUnit(EMUnitClass.temperature), ATStatusXValue("fTrefShellX")>
    <ExportData("{" & NameOf(RSTankGaugeEntity.rsTankWallTem) & "}", EMExportDataAttribute.emNumber, mOPCTagName:="WallTem")>
    <DBStatistics(EMSelectStatistics.AVG, "StatisticsTo"), GaugeData("2:{" & NameOf(RSTankGaugeEntity.rsTankWallTem) & "}", EnumGaugeValueType.wallTem)>
    <DBField(), PropertyLableAutoUnitEditor(EMUnitClass.temperature)>
    Public Overridable Property fTrefShell As Nullable(Of Decimal)
        Get
            Return _fTrefShell
        End Get
        Set(value As Nullable(Of Decimal))
            ' Plain assignment with no events, so dataChanged is untouched.
            _fTrefShell = value
        End Set
    End Property
    Private _fTrefShell As Nullable(Of Decimal)

    ''' <summary>
    ''' The only property here that uses SRReplaceCategory, given a braced resource name, instead of
    ''' SRCategory. Unlike the other measured temperatures it is not Overridable and its setter
    ''' raises change events. Its GaugeData label has no numeric prefix, unlike the product, ambient
    ''' and wall temperatures.
    ''' </summary>
    <ATImportData(), ATUnit(EMUnitClass.temperature), ATStatusXValue("fVapourTempStatusX"), ATManualEnable(EnumGaugeValueType.VapourTemperature), ATAlertField()>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsTankData_fVapourTemp))>
    <ShortDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rTemperatureShort))>
    <SRReplaceCategory(GetType(RSTankGaugeEntity), "{" & NameOf(RSTankGaugeEntity.rsBaseData) & "}"), AllowCustomShow()>
    <HistoryChartView(), StillMonitorField("{" & NameOf(RSTankGaugeEntity.rsTankData_fVapourTemp) & "}", False, 5)>
    <DBStatistics(EMSelectStatistics.AVG, "StatisticsTo"), GaugeData("{" & NameOf(RSTankGaugeEntity.rsTankData_fVapourTemp) & "}", EnumGaugeValueType.VapourTemperature)>
    <ExportData("{" & NameOf(RSTankGaugeEntity.rsTankData_fVapourTemp) & "}", EMExportDataAttribute.emNumber, mOPCTagName:="VapourTemperature")>
    <DBField()>
    <PropertyLableAutoUnitEditor(EMUnitClass.temperature)>
    Public Property fVapourTemp As Nullable(Of Decimal)
        Get
            Return _VapourTemp
        End Get
        Set(value As Nullable(Of Decimal))
            sendPropertyChanging()
            _VapourTemp = value
            sendPropertyChanged("VapourTemp")
        End Set
    End Property
    Private _VapourTemp As Nullable(Of Decimal)

    ''' <summary>
    ''' Observed temperature has no ATImportData, ATManualEnable or ATAlertField, so none of those
    ''' three roles is declared for it; it is still averaged, exported as ObsTemperature and
    ''' registered as observeTemp.
    ''' </summary>
    <ATUnit(EMUnitClass.temperature), ATStatusXValue("fObsTemperatureStatusX")>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsTankData_ObsTemperature))>
    <ShortDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rTemperatureShort))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsBaseData)), AllowCustomShow()>
    <DBStatistics(EMSelectStatistics.AVG, "StatisticsTo")>
    <ExportData("{" & NameOf(RSTankGaugeEntity.rsTankData_ObsTemperature) & "}", EMExportDataAttribute.emNumber, True, mOPCTagName:="ObsTemperature")> <GaugeData("{" & NameOf(RSTankGaugeEntity.rsTankData_ObsTemperature) & "}", EnumGaugeValueType.observeTemp), DBField()>
    <PropertyLableAutoUnitEditor(EMUnitClass.temperature)>
    Public Overridable Property fObsTemperature As Nullable(Of Decimal)
        Get
            Return _fObsTemperature
        End Get
        Set(value As Nullable(Of Decimal))
            ' Plain assignment without events.
            _fObsTemperature = value
        End Set
    End Property
    Private _fObsTemperature As Nullable(Of Decimal)
    ''' <summary>
    ''' Reference temperature has neither a short display name nor AllowCustomShow. It is registered
    ''' under the Tref gauge value type, exported as RefTemperature, and its setter raises events,
    ''' unlike the observed-temperature setter above it.
    ''' </summary>
    <ATUnit(EMUnitClass.temperature), ATStatusXValue("fTrefStatusX")>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsReferenceTemperature))> <SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsBaseData))>
    <DBStatistics(EMSelectStatistics.AVG, "StatisticsTo")>
    <ExportData("{" & NameOf(RSTankGaugeEntity.rsReferenceTemperature) & "}", EMExportDataAttribute.emNumber, mOPCTagName:="RefTemperature"), GaugeData("{" & NameOf(RSTankGaugeEntity.rsReferenceTemperature) & "}", EnumGaugeValueType.Tref), DBField()>
    <PropertyLableAutoUnitEditor(EMUnitClass.temperature)>
    Public Property fTref As Nullable(Of Decimal)
        Get
            Return _Tref
        End Get
        Set(value As Nullable(Of Decimal))
            sendPropertyChanging()
            _Tref = value
            sendPropertyChanged("Tref")
        End Set
    End Property
    Private _Tref As Nullable(Of Decimal)

    ''' <summary>
    ''' P1 is registered under the Kfac gauge value type for both manual entry and GaugeData, so
    ''' code keyed on gauge value types finds it as Kfac rather than under a pressure-named type. It
    ''' is in the ForLP subset and its export sets mShowDiagram, as do P2 and P3.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsP1))>
    <ShortDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rPressShort)), SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsBaseData))>
    <AllowCustomShow(), ATUnit(EMUnitClass.pressure), ATManualEnable(EnumGaugeValueType.Kfac), ATStatusXValue("fP1StatusX"), ATImportData(), ATAlertField()>
    <HistoryChartView(), StillMonitorField("{" & NameOf(RSTankGaugeEntity.rsP1) & "}", False, 5), DBStatistics(EMSelectStatistics.AVG, "StatisticsTo")>
    <ExportData("{" & NameOf(RSTankGaugeEntity.rsP1) & "}", EMExportDataAttribute.emNumber, mOPCTagName:="P1", mShowDiagram:=True), DBReadSubset("ForLP")>
    <GaugeData("5:{" & NameOf(RSTankGaugeEntity.rsP1) & "}", EnumGaugeValueType.Kfac)>
    <DBField(), PropertyLableAutoUnitEditor(EMUnitClass.pressure)>
    Public Overridable Property fP1 As Nullable(Of Decimal)
        Get
            Return _fP1
        End Get
        Set(value As Nullable(Of Decimal))
            ' Plain assignment; a new P1 reading does not set dataChanged.
            _fP1 = value
        End Set
    End Property
    Private _fP1 As Nullable(Of Decimal)

    ''' <summary>
    ''' The manual-entry attribute here is given only mManualDisable:=True, with no gauge value
    ''' type, unlike P1 and P3. P2 has no history chart, still-monitoring or ForLP entry, and is
    ''' registered as the P2 gauge value type.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsP2))>
    <ShortDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rPressShort)), SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsBaseData))>
    <AllowCustomShow(), ATUnit(EMUnitClass.pressure), ATStatusXValue("fP2StatusX"), ATAlertField(), ATManualEnable(mManualDisable:=True), ATImportData()>
    <DBStatistics(EMSelectStatistics.AVG, "StatisticsTo")>
    <ExportData("{" & NameOf(RSTankGaugeEntity.rsP2) & "}", EMExportDataAttribute.emNumber, mOPCTagName:="P2", mShowDiagram:=True), GaugeData("5:{" & NameOf(RSTankGaugeEntity.rsP2) & "}", EnumGaugeValueType.P2)>
    <DBField(), PropertyLableAutoUnitEditor(EMUnitClass.pressure)>
    Public Overridable Property fP2 As Nullable(Of Decimal)
        Get
            Return _fP2
        End Get
        Set(value As Nullable(Of Decimal))
            ' Plain assignment without events.
            _fP2 = value
        End Set
    End Property
    Private _fP2 As Nullable(Of Decimal)

    ''' <summary>
    ''' Exported under the tag P3 and registered as VapouPress for both manual entry and GaugeData.
    ''' It is in the ForLP subset like P1 but has no ATAlertField.
    ''' </summary>
    <DBReadSubset("ForLP")>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsP3))>
    <ShortDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rPressShort)), SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsBaseData))>
    <AllowCustomShow(), ATStatusXValue("fVapourPresStatusX"), ATManualEnable(EnumGaugeValueType.VapouPress), ATUnit(EMUnitClass.pressure), ATImportData(), HistoryChartView()>
    <StillMonitorField("{" & NameOf(RSTankGaugeEntity.rsP3) & "}", False, 5), ExportData("{" & NameOf(RSTankGaugeEntity.rsP3) & "}", EMExportDataAttribute.emNumber, mOPCTagName:="P3", mShowDiagram:=True), GaugeData("5:{" & NameOf(RSTankGaugeEntity.rsP3) & "}", EnumGaugeValueType.VapouPress)>
    <DBStatistics(EMSelectStatistics.AVG, "StatisticsTo"), DBField()>
    <PropertyLableAutoUnitEditor(EMUnitClass.pressure)>
    Public Overridable Property fVapourPres As Nullable(Of Decimal)
        Get
            Return _fVapourPres
        End Get
        Set(value As Nullable(Of Decimal))
            ' Plain assignment without events.
            _fVapourPres = value
        End Set
    End Property
    Private _fVapourPres As Nullable(Of Decimal)

    ''' <summary>
    ''' VCF and DCF use MAX within StatisticsTo rather than AVG, so a grouped row reports the
    ''' largest correction factor in the period. VCF is registered as the CTL gauge value type, is
    ''' charted in history, and uses the plain label editor since it has no unit class.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsVCF))> <ShortDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rVCFShort))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsCorrection)), AllowCustomShow(), ATStatusXValue("fVCFStatusX")>
    <DBStatistics(EMSelectStatistics.MAX, "StatisticsTo")> <HistoryChartView()>
    <ExportData("{" & NameOf(RSTankGaugeEntity.rsVCF) & "}", EMExportDataAttribute.emNumber, True, mOPCTagName:="VCF"), GaugeData("{" & NameOf(RSTankGaugeEntity.rsVCF) & "}", EnumGaugeValueType.CTL)> <DBField()> <PropertyLableEditor()>
    Public Overridable Property fVCF As Nullable(Of Decimal)
        Get
            Return _fVCF
        End Get
        Set(value As Nullable(Of Decimal))
            ' Plain assignment without events.
            _fVCF = value
        End Set
    End Property
    Private _fVCF As Nullable(Of Decimal)

    ''' <summary>
    ''' Registered as CDL and, like VCF, reduced with MAX. It has no import, unit or alert attribute
    ''' and no history chart, and is edited with the plain label editor.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsDCF))> <ShortDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rDCFShort))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsCorrection)), AllowCustomShow(), ATStatusXValue("fDCFStatusX")>
    <DBStatistics(EMSelectStatistics.MAX, "StatisticsTo")>
    <ExportData("{" & NameOf(RSTankGaugeEntity.rsDCF) & "}", EMExportDataAttribute.emNumber, True, mOPCTagName:="DCF"), GaugeData("{" & NameOf(RSTankGaugeEntity.rsDCF) & "}", EnumGaugeValueType.CDL)> <DBField()> <PropertyLableEditor()>
    Public Overridable Property fDCF As Nullable(Of Decimal)
        Get
            Return _fDCF
        End Get
        Set(value As Nullable(Of Decimal))
            ' Plain assignment without events.
            _fDCF = value
        End Set
    End Property
    Private _fDCF As Nullable(Of Decimal)

    ''' <summary>
    ''' Registered as CTS and averaged within StatisticsTo. It has neither AllowCustomShow nor a
    ''' short display name, and unlike VCF and DCF it is not Overridable.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsTC))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsCorrection)), ATStatusXValue("fTCStatusX")>
    <DBStatistics(EMSelectStatistics.AVG, "StatisticsTo")>
    <ExportData("{" & NameOf(RSTankGaugeEntity.rsTC) & "}", EMExportDataAttribute.emNumber, mOPCTagName:="TC"), GaugeData("{" & NameOf(RSTankGaugeEntity.rsTC) & "}", EnumGaugeValueType.CTS)> <DBField()> <PropertyLableEditor()>
    Public Property fTC As Nullable(Of Decimal)
        Get
            Return _fTC
        End Get
        Set(value As Nullable(Of Decimal))
            ' Plain assignment without events.
            _fTC = value
        End Set
    End Property
    Private _fTC As Nullable(Of Decimal)

    ''' <summary>
    ''' ATManualEnable is given True and a description text saying the manual feature is temporarily
    ''' disabled, instead of a gauge value type. The HIMS density is in the ForLP subset,
    ''' alert-checked, imported and registered as AveProuductDensity.
    ''' </summary>
    <DBReadSubset("ForLP")> <ATImportData(), ATStatusXValue("fHIMSDensityX")>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsHimsDensity))> <SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsBaseData))>
    <ATAlertField(), ATUnit(EMUnitClass.density), ATManualEnable(True, mDescription:="The manual feature is temporarily disabled")>
    <ExportData("{" & NameOf(RSTankGaugeEntity.rsHimsDensity) & "}", EMExportDataAttribute.emNumber, True, mOPCTagName:="HIMSDensity"), GaugeData("{" & NameOf(RSTankGaugeEntity.rsHimsDensity) & "}", EnumGaugeValueType.AveProuductDensity)>
    <DBStatistics(EMSelectStatistics.AVG, "StatisticsTo"), DBField()>
    <PropertyLableAutoUnitEditor(EMUnitClass.density)>
    Public Overridable Property fHIMSDensity As Nullable(Of Decimal)
        Get
            Return _fHIMSDensity
        End Get
        Set(value As Nullable(Of Decimal))
            ' Plain assignment without events.
            _fHIMSDensity = value
        End Set
    End Property
    Private _fHIMSDensity As Nullable(Of Decimal)

    ''' <summary>
    ''' Servo density is imported and alert-checked but has no manual-entry attribute, history chart
    ''' or still-monitoring entry; it is exported as ServoDensity and averaged within StatisticsTo.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsServoDensity))> <SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsBaseData)), ATImportData(), ATStatusXValue("fServoDensityX"), ATAlertField(), ATUnit(EMUnitClass.density)>
    <ExportData("{" & NameOf(RSTankGaugeEntity.rsServoDensity) & "}", EMExportDataAttribute.emNumber, True, mOPCTagName:="ServoDensity"), GaugeData("{" & NameOf(RSTankGaugeEntity.rsServoDensity) & "}", EnumGaugeValueType.ServoDensity)>
    <DBField(), DBStatistics(EMSelectStatistics.AVG, "StatisticsTo"), PropertyLableAutoUnitEditor(EMUnitClass.density)>
    Public Overridable Property fServoDensity As Nullable(Of Decimal)
        Get
            Return _fServoDensity
        End Get
        Set(value As Nullable(Of Decimal))
            ' Plain assignment without events.
            _fServoDensity = value
        End Set
    End Property
    Private _fServoDensity As Nullable(Of Decimal)

    ''' <summary>
    ''' Registered as MainStorageDensity for both manual entry and GaugeData, and charted in
    ''' history; it is exported as MeasureDensity.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsMeasureDensity))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsBaseData))>
    <ATImportData(), ATStatusXValue("fMeasureDensityStatusX"), ATManualEnable(EnumGaugeValueType.MainStorageDensity), ATAlertField(), ATUnit(EMUnitClass.density), HistoryChartView()>
    <ExportData("{" & NameOf(RSTankGaugeEntity.rsMeasureDensity) & "}", EMExportDataAttribute.emNumber, True, mOPCTagName:="MeasureDensity"), GaugeData("{" & NameOf(RSTankGaugeEntity.rsMeasureDensity) & "}", EnumGaugeValueType.MainStorageDensity)>
    <DBStatistics(EMSelectStatistics.AVG, "StatisticsTo"), DBField()> <PropertyLableAutoUnitEditor(EMUnitClass.density)>
    Public Overridable Property fMeasureDensity As Nullable(Of Decimal)
        Get
            Return _fMeasureDensity
        End Get
        Set(value As Nullable(Of Decimal))
            ' Plain assignment without events.
            _fMeasureDensity = value
        End Set
    End Property
    Private _fMeasureDensity As Nullable(Of Decimal)

    ''' <summary>
    ''' Observed density is still-monitored with 2 as the last argument, the same as level, water
    ''' level and reference density, while the temperatures and pressures pass 5. It is not
    ''' imported, alert-checked or manually enterable.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsObsDensity))>
    <ShortDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsObsDensityShort)), SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsBaseData)), AllowCustomShow(), ATStatusXValue("fObsDensityStatusX"), ATUnit(EMUnitClass.density)>
    <StillMonitorField("{" & NameOf(RSTankGaugeEntity.rsObsDensity) & "}", False, 2)>
    <DBStatistics(EMSelectStatistics.AVG, "StatisticsTo"), ExportData("{" & NameOf(RSTankGaugeEntity.rsObsDensity) & "}", EMExportDataAttribute.emNumber, True, mOPCTagName:="ObsDensity"), GaugeData("{" & NameOf(RSTankGaugeEntity.rsObsDensity) & "}", EnumGaugeValueType.obsDensity)>
    <DBField(), PropertyLableAutoUnitEditor(EMUnitClass.density)>
    Public Overridable Property fObsDensity As Nullable(Of Decimal)
        Get
            Return _fObsDensity
        End Get
        Set(value As Nullable(Of Decimal))
            ' Plain assignment without events.
            _fObsDensity = value
        End Set
    End Property
    Private _fObsDensity As Nullable(Of Decimal)

    ''' <summary>
    ''' Reference density is in the ForLP subset, alert-checked, charted in history and
    ''' still-monitored, and registered as RefDensity. It has no import or manual-entry attribute.
    ''' </summary>
    <DBReadSubset("ForLP")>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsRefDensity)), ShortDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rRefDensityShort))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsBaseData)), AllowCustomShow(), ATUnit(EMUnitClass.density), ATAlertField()>
    <ATStatusXValue("fRefDensityStatusX"), HistoryChartView(), StillMonitorField("{" & NameOf(RSTankGaugeEntity.rsRefDensity) & "}", False, 2)>
    <ExportData("{" & NameOf(RSTankGaugeEntity.rsRefDensity) & "}", EMExportDataAttribute.emNumber, True, mOPCTagName:="RefDensity"), GaugeData("{" & NameOf(RSTankGaugeEntity.rsRefDensity) & "}", EnumGaugeValueType.RefDensity)>
    <DBStatistics(EMSelectStatistics.AVG, "StatisticsTo"), DBField()>
    <PropertyLableAutoUnitEditor(EMUnitClass.density)>
    Public Overridable Property fRefDensity As Nullable(Of Decimal)
        Get
            Return _fRefDensity
        End Get
        Set(value As Nullable(Of Decimal))
            ' Plain assignment without events.
            _fRefDensity = value
        End Set
    End Property
    Private _fRefDensity As Nullable(Of Decimal)

    ''' <summary>
    ''' Registered as the CTSh gauge value type under a volume unit. Its export declares the
    ''' DLG_REAL Modbus data type, as does every exported volume and mass from here on except the
    ''' two float-tray values.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsWallTemCorrectionVolume))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsCorrection)), ATStatusXValue("fCTShStatusX"), ATUnit(EMUnitClass.volume)>
    <DBStatistics(EMSelectStatistics.AVG, "StatisticsTo")>
    <ExportData("{" & NameOf(RSTankGaugeEntity.rsWallTemCorrectionVolume) & "}", EMExportDataAttribute.emNumber, mSupportModbusDataType:=EMModbusDataType.DLG_REAL, mOPCTagName:="CTSh", mShowDiagram:=True), GaugeData("{" & NameOf(RSTankGaugeEntity.rsWallTemCorrectionVolume) & "}", EnumGaugeValueType.CTSh)> <DBField(), PropertyLableAutoUnitEditor(EMUnitClass.volume)>
    Public Property fCTSh As Nullable(Of Decimal)
        Get
            Return _CTSh
        End Get
        Set(value As Nullable(Of Decimal))
            sendPropertyChanging()
            _CTSh = value
            sendPropertyChanged("CTSh")
        End Set
    End Property
    Private _CTSh As Nullable(Of Decimal)

    ''' <summary>
    ''' Paired with the read-only AvaiableRoom below, which exposes the same backing field as a
    ''' non-null Decimal. This one is alert-checked, charted in history and registered as
    ''' remainRoom.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsAvailableEmptyCapacity))>
    <ShortDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsAvailableEmptyCapacityShort))> <SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsVolumeData)), ATStatusXValue("fAvaiableRoomStatusX"), AllowCustomShow()>
    <ATUnit(EMUnitClass.volume), HistoryChartView(), ATAlertField(), DBStatistics(EMSelectStatistics.AVG, "StatisticsTo")>
    <ExportData("{" & NameOf(RSTankGaugeEntity.rsAvailableEmptyCapacity) & "}", EMExportDataAttribute.emNumber, mSupportModbusDataType:=EMModbusDataType.DLG_REAL, mOPCTagName:="AvaiableRoom", mShowDiagram:=True), GaugeData("{" & NameOf(RSTankGaugeEntity.rsAvailableEmptyCapacity) & "}", EnumGaugeValueType.remainRoom)> <DBField()>
    <PropertyLableAutoUnitEditor(EMUnitClass.volume)>
    Public Property fAvaiableRoom As Nullable(Of Decimal)
        Get
            Return _AvaiableRoom
        End Get
        Set(value As Nullable(Of Decimal))
            sendPropertyChanging()
            _AvaiableRoom = value
            sendPropertyChanged("AvaiableRoom")
        End Set
    End Property
    Private _AvaiableRoom As Nullable(Of Decimal)

    ''' <summary>
    ''' Gives callers a non-null Decimal: a stored Nothing reads as 0.0 and a stored 1250.5 reads as
    ''' 1250.5, so through this property an unset room cannot be told apart from an empty one. It is
    ''' hidden from grids and carries no DBField attribute.
    ''' </summary>
    <Browsable(False)>
    Public ReadOnly Property AvaiableRoom As Decimal
        Get
            Return _AvaiableRoom.GetValueOrDefault(0.0D)
        End Get
    End Property

    ''' <summary>
    ''' Registered as allRemainRoom. Unlike available room it has no alert flag, short display name
    ''' or custom-show attribute.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsAllEmptyCapacity))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsVolumeData)), ATUnit(EMUnitClass.volume), HistoryChartView()>
    <DBStatistics(EMSelectStatistics.AVG, "StatisticsTo")> <ExportData("{" & NameOf(RSTankGaugeEntity.rsAllEmptyCapacity) & "}", EMExportDataAttribute.emNumber, mSupportModbusDataType:=EMModbusDataType.DLG_REAL, mOPCTagName:="AllEmptyRoom", mShowDiagram:=True), GaugeData("{" & NameOf(RSTankGaugeEntity.rsAllEmptyCapacity) & "}", EnumGaugeValueType.allRemainRoom)>
    <DBField()> <PropertyLableAutoUnitEditor(EMUnitClass.volume)>
    Public Property fAllEmptyRoom As Nullable(Of Decimal)
        Get
            Return _AllEmptyRoom
        End Get
        Set(value As Nullable(Of Decimal))
            sendPropertyChanging()
            _AllEmptyRoom = value
            sendPropertyChanged("fAllEmptyRoom")
        End Set
    End Property
    Private _AllEmptyRoom As Nullable(Of Decimal)

    ''' <summary>
    ''' Available product is alert-checked, charted in history and registered as avaiableProduct,
    ''' with the status string fAvaiableProductStatusX.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsAvailableProduct))>
    <ShortDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rAvailableProductShort)), SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsVolumeData)), AllowCustomShow(), ATStatusXValue("fAvaiableProductStatusX")>
    <ATUnit(EMUnitClass.volume), HistoryChartView(), ExportData("{" & NameOf(RSTankGaugeEntity.rsAvailableProduct) & "}", EMExportDataAttribute.emNumber, mSupportModbusDataType:=EMModbusDataType.DLG_REAL, mOPCTagName:="AvaiableProduct", mShowDiagram:=True), GaugeData("{" & NameOf(RSTankGaugeEntity.rsAvailableProduct) & "}", EnumGaugeValueType.avaiableProduct), ATAlertField()>
    <DBStatistics(EMSelectStatistics.AVG, "StatisticsTo"), DBField(), PropertyLableAutoUnitEditor(EMUnitClass.volume)>
    Public Property fAvaiableProduct As Nullable(Of Decimal)
        Get
            Return _fAvaiableProduct
        End Get
        Set(value As Nullable(Of Decimal))
            sendPropertyChanging()
            _fAvaiableProduct = value
            sendPropertyChanged("fAvaiableProduct")
        End Set
    End Property
    Private _fAvaiableProduct As Nullable(Of Decimal)

    ''' <summary>
    ''' GTOV is alert-checked but not charted in history; it is averaged within StatisticsTo and
    ''' registered as GTOV.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsGTOV))> <ShortDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rGTOVShort))> <SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsVolumeData)), AllowCustomShow(), ATStatusXValue("fGTOVStatusX"), ATUnit(EMUnitClass.volume), ATAlertField()>
    <DBStatistics(EMSelectStatistics.AVG, "StatisticsTo")>
    <ExportData("{" & NameOf(RSTankGaugeEntity.rsGTOV) & "}", EMExportDataAttribute.emNumber, mSupportModbusDataType:=EMModbusDataType.DLG_REAL, mOPCTagName:="GTOV", mShowDiagram:=True), GaugeData("{" & NameOf(RSTankGaugeEntity.rsGTOV) & "}", EnumGaugeValueType.GTOV)> <DBField()> <PropertyLableAutoUnitEditor(EMUnitClass.volume)>
    Public Property fGTOV As Nullable(Of Decimal)
        Get
            Return _GTOV
        End Get
        Set(value As Nullable(Of Decimal))
            sendPropertyChanging()
            _GTOV = value
            sendPropertyChanged("GTOV")
        End Set
    End Property
    Private _GTOV As Nullable(Of Decimal)

    ''' <summary>
    ''' Besides fSaveTime, the only member in both statistics groups: AVG within StatisticsTo and
    ''' SUM within AllTank. The per-tank grouping averages the volume, while AllTank totals it
    ''' across rows, so tanks holding 100 and 250 give 350.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsTOV))>
    <ShortDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rTOVShort)), SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsVolumeData)), AllowCustomShow(), ATStatusXValue("fTOVStatusX"), ATUnit(EMUnitClass.volume), HistoryChartView()>
    <ATAlertField(), DBStatistics(EMSelectStatistics.AVG, "StatisticsTo"), ExportData("{" & NameOf(RSTankGaugeEntity.rsTOV) & "}", EMExportDataAttribute.emNumber, mSupportModbusDataType:=EMModbusDataType.DLG_REAL, mOPCTagName:="TOV", mShowDiagram:=True), GaugeData("{" & NameOf(RSTankGaugeEntity.rsTOV) & "}", EnumGaugeValueType.TOV)> <DBField(), DBStatistics(EMSelectStatistics.SUM, "AllTank"), PropertyLableAutoUnitEditor(EMUnitClass.volume)>
    Public Property fTOV As Nullable(Of Decimal)
        Get
            Return _TOV
        End Get
        Set(value As Nullable(Of Decimal))
            sendPropertyChanging()
            _TOV = value
            sendPropertyChanged("TOV")
        End Set
    End Property
    Private _TOV As Nullable(Of Decimal)

    ''' <summary>
    ''' Hidden non-null view of the TOV field: a stored Nothing reads as 0.0, and any stored value
    ''' is returned unchanged. It carries no DBField attribute.
    ''' </summary>
    <Browsable(False)>
    Public ReadOnly Property TOV As Decimal
        Get
            Return _TOV.GetValueOrDefault(0.0D)
        End Get
    End Property

    ''' <summary>
    ''' DBField gives the column name fGOV as a literal, independent of the name of the backing
    ''' field _POV. The value is alert-checked and registered as GOV.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsGOV))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsVolumeData)), ATStatusXValue("fGOVStatusX"), ATUnit(EMUnitClass.volume), ATAlertField()>
    <DBStatistics(EMSelectStatistics.AVG, "StatisticsTo")>
    <ExportData("{" & NameOf(RSTankGaugeEntity.rsGOV) & "}", EMExportDataAttribute.emNumber, mSupportModbusDataType:=EMModbusDataType.DLG_REAL, mOPCTagName:="GOV", mShowDiagram:=True), GaugeData("{" & NameOf(RSTankGaugeEntity.rsGOV) & "}", EnumGaugeValueType.GOV)>
    <DBField("fGOV")> <PropertyLableAutoUnitEditor(EMUnitClass.volume)>
    Public Property fGOV As Nullable(Of Decimal)
        Get
            Return _POV
        End Get
        Set(value As Nullable(Of Decimal))
            sendPropertyChanging()
            _POV = value
            sendPropertyChanged("GOV")
        End Set
    End Property
    Private _POV As Nullable(Of Decimal)

    ''' <summary>
    ''' As with GOV, the column name fGSV is given literally while the value is kept in _PSV. GSV is
    ''' charted in history but not alert-checked.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsGSV))>
    <ShortDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rGSVShort)), SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsVolumeData)), AllowCustomShow(), ATStatusXValue("fGSVStatusX"), ATUnit(EMUnitClass.volume), HistoryChartView()>
    <DBStatistics(EMSelectStatistics.AVG, "StatisticsTo")>
    <ExportData("{" & NameOf(RSTankGaugeEntity.rsGSV) & "}", EMExportDataAttribute.emNumber, mSupportModbusDataType:=EMModbusDataType.DLG_REAL, mOPCTagName:="GSV", mShowDiagram:=True), GaugeData("{" & NameOf(RSTankGaugeEntity.rsGSV) & "}", EnumGaugeValueType.GSV)> <DBField("fGSV")> <PropertyLableAutoUnitEditor(EMUnitClass.volume)>
    Public Property fGSV As Nullable(Of Decimal)
        Get
            Return _PSV
        End Get
        Set(value As Nullable(Of Decimal))
            sendPropertyChanging()
            _PSV = value
            sendPropertyChanged("PSV")
        End Set
    End Property
    Private _PSV As Nullable(Of Decimal)

    ''' <summary>
    ''' Registered as NSVbyLastVolume rather than a plain NSV type. Its export, unlike most volumes
    ''' here, does not set mShowDiagram.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsNSV))> <SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsVolumeData)), ATStatusXValue("fNSVStatusX"), ATUnit(EMUnitClass.volume)>
    <DBStatistics(EMSelectStatistics.AVG, "StatisticsTo")>
    <ExportData("{" & NameOf(RSTankGaugeEntity.rsNSV) & "}", EMExportDataAttribute.emNumber, mSupportModbusDataType:=EMModbusDataType.DLG_REAL, mOPCTagName:="NSV"), GaugeData("{" & NameOf(RSTankGaugeEntity.rsNSV) & "}", EnumGaugeValueType.NSVbyLastVolume)> <DBField()> <PropertyLableAutoUnitEditor(EMUnitClass.volume)>
    Public Property fNSV As Nullable(Of Decimal)
        Get
            Return _NSV
        End Get
        Set(value As Nullable(Of Decimal))
            sendPropertyChanging()
            _NSV = value
            sendPropertyChanged("NSV")
        End Set
    End Property
    Private _NSV As Nullable(Of Decimal)

    ''' <summary>
    ''' The status string and the backing field both spell the word Volumn, while the property
    ''' spells Volume; the export tag is vapourVolume and the gauge type is vapourVolume.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsGasToLiquidVolume))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsVolumeData)), ATStatusXValue("fVapourToLiquidVolumnStatusX"), ATUnit(EMUnitClass.volume)>
    <ExportData("{" & NameOf(RSTankGaugeEntity.rsGasToLiquidVolume) & "}", EMExportDataAttribute.emNumber, mSupportModbusDataType:=EMModbusDataType.DLG_REAL, mOPCTagName:="vapourVolume"), GaugeData("{" & NameOf(RSTankGaugeEntity.rsGasToLiquidVolume) & "}", EnumGaugeValueType.vapourVolume)>
    <DBField(), DBStatistics(EMSelectStatistics.AVG, "StatisticsTo"), PropertyLableAutoUnitEditor(EMUnitClass.volume)>
    Public Property fVapourToLiquidVolume As Nullable(Of Decimal)
        Get
            Return _fVapourToLiquidVolumn
        End Get
        Set(value As Nullable(Of Decimal))
            sendPropertyChanging()
            _fVapourToLiquidVolumn = value
            sendPropertyChanged("fVapourToLiquidVolumn")
        End Set
    End Property
    Private _fVapourToLiquidVolumn As Nullable(Of Decimal)

    ''' <summary>
    ''' The property is fTGSV while its display key is rsTNSV, its backing field _TNSV and its gauge
    ''' type TSV; searching by any of these names leads here.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsTNSV))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsVolumeData)), ATStatusXValue("fTGSVStatusX"), ATUnit(EMUnitClass.volume)>
    <ExportData("{" & NameOf(RSTankGaugeEntity.rsTNSV) & "}", EMExportDataAttribute.emNumber, mSupportModbusDataType:=EMModbusDataType.DLG_REAL, mOPCTagName:="TNSV"), GaugeData("{" & NameOf(RSTankGaugeEntity.rsTNSV) & "}", EnumGaugeValueType.TSV)> <DBField()> <DBStatistics(EMSelectStatistics.AVG, "StatisticsTo"), PropertyLableAutoUnitEditor(EMUnitClass.volume)>
    Public Property fTGSV As Nullable(Of Decimal)
        Get
            Return _TNSV
        End Get
        Set(value As Nullable(Of Decimal))
            sendPropertyChanging()
            _TNSV = value
            sendPropertyChanged("fTGSV")
        End Set
    End Property
    Private _TNSV As Nullable(Of Decimal)

    ''' <summary>
    ''' Water volume is alert-checked, charted in history and registered as WaterVolume.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsWaterVolume))>
    <ShortDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rWaterVolumeShort)), SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsVolumeData)), AllowCustomShow(), ATStatusXValue("fWaterVolumeStatusX"), ATUnit(EMUnitClass.volume)>
    <HistoryChartView(), ATAlertField(), DBStatistics(EMSelectStatistics.AVG, "StatisticsTo")>
    <ExportData("{" & NameOf(RSTankGaugeEntity.rsWaterVolume) & "}", EMExportDataAttribute.emNumber, mSupportModbusDataType:=EMModbusDataType.DLG_REAL, mOPCTagName:="WaterVolume", mShowDiagram:=True), GaugeData("{" & NameOf(RSTankGaugeEntity.rsWaterVolume) & "}", EnumGaugeValueType.WaterVolume)> <DBField()> <PropertyLableAutoUnitEditor(EMUnitClass.volume)>
    Public Property fWaterVolume As Nullable(Of Decimal)
        Get
            Return _WaterVolume
        End Get
        Set(value As Nullable(Of Decimal))
            sendPropertyChanging()
            _WaterVolume = value
            sendPropertyChanged("WaterVolume")
        End Set
    End Property
    Private _WaterVolume As Nullable(Of Decimal)

    ''' <summary>
    ''' Registered as the PCV gauge value type under the display key rsPressureCorrectionVolume, and
    ''' exported as HYCorrectionVolume.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsPressureCorrectionVolume))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsVolumeData)), ATStatusXValue("fHYCorrectionVolStatusX"), ATUnit(EMUnitClass.volume)>
    <DBStatistics(EMSelectStatistics.AVG, "StatisticsTo")>
    <ExportData("{" & NameOf(RSTankGaugeEntity.rsPressureCorrectionVolume) & "}", EMExportDataAttribute.emNumber, mSupportModbusDataType:=EMModbusDataType.DLG_REAL, mOPCTagName:="HYCorrectionVolume", mShowDiagram:=True), GaugeData("{" & NameOf(RSTankGaugeEntity.rsPressureCorrectionVolume) & "}", EnumGaugeValueType.PCV)> <DBField()> <PropertyLableAutoUnitEditor(EMUnitClass.volume)>
    Public Property fHYCorrectionVol As Nullable(Of Decimal)
        Get
            Return _HYCorrectionVol
        End Get
        Set(value As Nullable(Of Decimal))
            sendPropertyChanging()
            _HYCorrectionVol = value
            sendPropertyChanged("HYCorrectionVol")
        End Set
    End Property
    Private _HYCorrectionVol As Nullable(Of Decimal)

    ''' <summary>
    ''' Carries no DBField or DBStatistics attribute, unlike its neighbours; the value is read from
    ''' and written to mInnerExtend instead of a backing field here. Its OPC tag is Gross Mass.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsGrossWeight))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsWeightData)), ATUnit(EMUnitClass.mass)>
    <ExportData("{" & NameOf(RSTankGaugeEntity.rsGrossWeight) & "}", EMExportDataAttribute.emNumber, mSupportModbusDataType:=EMModbusDataType.DLG_REAL, mOPCTagName:="Gross Mass", mShowDiagram:=True), GaugeData("{" & NameOf(RSTankGaugeEntity.rsGrossWeight) & "}", EnumGaugeValueType.GrossWeight)>
    <PropertyLableAutoUnitEditor(EMUnitClass.mass)>
    Public Property fGrossWeight As Nullable(Of Decimal)
        Get
            ' When no extension object is attached the getter falls back to Nothing, so the gross
            ' weight reads as absent until mInnerExtend is set.
            Return If(mInnerExtend IsNot Nothing, mInnerExtend.mGrossWeight, Nothing)
        End Get
        Set(value As Nullable(Of Decimal))
            ' With no extension attached the assignment is silently dropped; either way no change
            ' events are raised and dataChanged is not set.
            If mInnerExtend IsNot Nothing Then mInnerExtend.mGrossWeight = value
        End Set
    End Property

    ''' <summary>
    ''' Weight in air is alert-checked, charted in history, exported as MassInAir and registered as
    ''' weightInAir.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsWeightInAir))>
    <ShortDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rWeightInAirShort)), SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsWeightData)), AllowCustomShow(), ATStatusXValue("fWeightInAirStatusX"), ATUnit(EMUnitClass.mass)>
    <HistoryChartView(), ATAlertField(), DBStatistics(EMSelectStatistics.AVG, "StatisticsTo")>
    <ExportData("{" & NameOf(RSTankGaugeEntity.rsWeightInAir) & "}", EMExportDataAttribute.emNumber, mSupportModbusDataType:=EMModbusDataType.DLG_REAL, mOPCTagName:="MassInAir", mShowDiagram:=True), GaugeData("{" & NameOf(RSTankGaugeEntity.rsWeightInAir) & "}", EnumGaugeValueType.weightInAir)> <DBField()>
    <PropertyLableAutoUnitEditor(EMUnitClass.mass)>
    Public Property fWeightInAir As Nullable(Of Decimal)
        Get
            Return _WeightInAir
        End Get
        Set(value As Nullable(Of Decimal))
            sendPropertyChanging()
            _WeightInAir = value
            sendPropertyChanged("MassInAir")
        End Set
    End Property
    Private _WeightInAir As Nullable(Of Decimal)

    ''' <summary>
    ''' Hidden from grids and absent from export and gauge registration, but still mapped through
    ''' DBField and averaged within StatisticsTo.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsWeightInBook))> <Browsable(False)>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsWeightData)), ATUnit(EMUnitClass.mass), DBField(), DBStatistics(EMSelectStatistics.AVG, "StatisticsTo"), PropertyLableAutoUnitEditor(EMUnitClass.mass)>
    Public Property fMandatoryWeight As Nullable(Of Decimal)
        Get
            Return _MandatoryWeight
        End Get
        Set(value As Nullable(Of Decimal))
            sendPropertyChanging()
            _MandatoryWeight = value
            sendPropertyChanged("MandatoryMass")
        End Set
    End Property
    Private _MandatoryWeight As Nullable(Of Decimal)

    ''' <summary>
    ''' Hidden like the mandatory weight; it has a status string but no export or GaugeData, and is
    ''' averaged within StatisticsTo.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsLossWeight))> <Browsable(False)>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsWeightData)), ATUnit(EMUnitClass.mass), ATStatusXValue("fMassCorrectionStatusX"), DBField()>
    <DBStatistics(EMSelectStatistics.AVG, "StatisticsTo"), PropertyLableAutoUnitEditor(EMUnitClass.mass)>
    Public Property fWeightCorrection As Nullable(Of Decimal)
        Get
            Return _WeightCorrection
        End Get
        Set(value As Nullable(Of Decimal))
            sendPropertyChanging()
            _WeightCorrection = value
            sendPropertyChanged("MassCorrection")
        End Set
    End Property
    Private _WeightCorrection As Nullable(Of Decimal)

    ''' <summary>
    ''' The property is named fTotalWeight, but it is displayed as weight in vacuum, exported as
    ''' MassInVacuum and registered as weightInVacuum.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsWeightInVacuum))>
    <ShortDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rWeightInVacuumShort)), SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsWeightData)), AllowCustomShow(), ATStatusXValue("fTotalWeightStatusX"), ATUnit(EMUnitClass.mass), ATAlertField()>
    <HistoryChartView(), DBStatistics(EMSelectStatistics.AVG, "StatisticsTo"), ExportData("{" & NameOf(RSTankGaugeEntity.rsWeightInVacuum) & "}", EMExportDataAttribute.emNumber, mSupportModbusDataType:=EMModbusDataType.DLG_REAL, mOPCTagName:="MassInVacuum", mShowDiagram:=True), GaugeData("{" & NameOf(RSTankGaugeEntity.rsWeightInVacuum) & "}", EnumGaugeValueType.weightInVacuum)> <DBField()> <PropertyLableAutoUnitEditor(EMUnitClass.mass)>
    Public Property fTotalWeight As Nullable(Of Decimal)
        Get
            Return _TotalWeight
        End Get
        Set(value As Nullable(Of Decimal))
            sendPropertyChanging()
            _TotalWeight = value
            sendPropertyChanged("fTotalWeight")
        End Set
    End Property
    Private _TotalWeight As Nullable(Of Decimal)

    ''' <summary>
    ''' Vapour mass in air is filed under the base-data category rather than the weight category,
    ''' and is registered as VapourMassInAir.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsVaporWeightInAir))>
    <ShortDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rVaporWeightInAirShort))> <SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsBaseData)), AllowCustomShow()> <ATUnit(EMUnitClass.mass), ATStatusXValue("fVapourMassInAirStatusX")>
    <DBField(), ExportData("{" & NameOf(RSTankGaugeEntity.rsVaporWeightInAir) & "}", EMExportDataAttribute.emNumber, mSupportModbusDataType:=EMModbusDataType.DLG_REAL, mOPCTagName:="VapourMassInAir", mShowDiagram:=True), GaugeData("{" & NameOf(RSTankGaugeEntity.rsVaporWeightInAir) & "}", EnumGaugeValueType.VapourMassInAir), DBStatistics(EMSelectStatistics.AVG, "StatisticsTo")>
    <PropertyLableAutoUnitEditor(EMUnitClass.mass)>
    Public Property fVapourMassInAir As Nullable(Of Decimal)
        Get
            Return _VapourMassInAir
        End Get
        Set(value As Nullable(Of Decimal))
            sendPropertyChanging()
            _VapourMassInAir = value
            sendPropertyChanged("fVapourMassInAir")
        End Set
    End Property
    Private _VapourMassInAir As Nullable(Of Decimal)

    ''' <summary>
    ''' Carries two GaugeData attributes, so the same value is registered both as VaporMass and as
    ''' VapourMolarMass. It is exported as VapourMassInVacuum.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsVaporWeight))>
    <ShortDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rVaporWeightShort)), SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsBaseData)), AllowCustomShow(), ATUnit(EMUnitClass.mass), ATStatusXValue("fVapourMassStatusX")>
    <ExportData("{" & NameOf(RSTankGaugeEntity.rsVaporWeight) & "}", EMExportDataAttribute.emNumber, mSupportModbusDataType:=EMModbusDataType.DLG_REAL, mOPCTagName:="VapourMassInVacuum", mShowDiagram:=True), GaugeData("{" & NameOf(RSTankGaugeEntity.rsVaporWeight) & "}", EnumGaugeValueType.VaporMass), GaugeData("{" & NameOf(RSTankGaugeEntity.rsVapourMolarMass) & "}", EnumGaugeValueType.VapourMolarMass)>
    <DBField(), DBStatistics(EMSelectStatistics.AVG, "StatisticsTo")> <PropertyLableAutoUnitEditor(EMUnitClass.mass)>
    Public Property fVapourMass As Nullable(Of Decimal)
        Get
            Return _VapourMass
        End Get
        Set(value As Nullable(Of Decimal))
            sendPropertyChanging()
            _VapourMass = value
            sendPropertyChanged("fVapourMass")
        End Set
    End Property
    Private _VapourMass As Nullable(Of Decimal)

    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsConvertVolumeOfFloat))> <SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsVolumeData)), ATStatusXValue("fFloatTrayVolumeStatusX"), ATUnit(EMUnitClass.volume)>
    <DBStatistics(EMSelectStatistics.AVG, "StatisticsTo"), ExportData("{" & NameOf(RSTankGaugeEntity.rsConvertVolumeOfFloat) & "}", EMExportDataAttribute.emNumber, mShowDiagram:=True, mOPCTagName:="FloatTrayToVolume"), GaugeData("{" & NameOf(RSTankGaugeEntity.rsConvertVolumeOfFloat) & "}", EnumGaugeValueType.floatTrayVolume)> <DBField()> <PropertyLableAutoUnitEditor(EMUnitClass.volume)>
    Public Property fFloatTrayVolume As Nullable(Of Decimal)
        Get
            ' Returns the stored value or 0, never Nothing: a stored Nothing reads as 0 and a
            ' stored 3.2 reads as 3.2, while _fFloatTrayVolume itself stays Nothing until
            ' assigned.
            Return _fFloatTrayVolume.GetValueOrDefault()
        End Get
        Set(value As Nullable(Of Decimal))
            sendPropertyChanging()
            _fFloatTrayVolume = value
            sendPropertyChanged("fFloatTrayVolume")
        End Set
    End Property
    ''' <summary>
    ''' Protected, so a derived class can read the raw nullable value that the getter masks as 0.
    ''' </summary>
    Protected _fFloatTrayVolume As Nullable(Of Decimal)

    ''' <summary>
    ''' Unlike the float-tray volume, this getter passes Nothing through unchanged. The export sets
    ''' mShowDiagram but declares no Modbus data type.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsConvertMassOfFloat))> <SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsWeightData)), ATStatusXValue("fFloatTrayMassStatusX"), ATUnit(EMUnitClass.mass)>
    <ExportData("{" & NameOf(RSTankGaugeEntity.rsConvertMassOfFloat) & "}", EMExportDataAttribute.emNumber, mShowDiagram:=True, mOPCTagName:="FloatTrayToMass"), GaugeData("{" & NameOf(RSTankGaugeEntity.rsConvertMassOfFloat) & "}", EnumGaugeValueType.floatTrayMass), DBStatistics(EMSelectStatistics.AVG, "StatisticsTo"), DBField(), PropertyLableAutoUnitEditor(EMUnitClass.mass)>
    Public Property fFloatTrayWeight As Nullable(Of Decimal)
        Get
            Return _fFloatTrayWeight
        End Get
        Set(value As Nullable(Of Decimal))
            sendPropertyChanging()
            _fFloatTrayWeight = value
            sendPropertyChanged("fFloatTrayWeight")
        End Set
    End Property
    ''' <summary>
    ''' Protected backing field; direct writes skip the change events and dataChanged.
    ''' </summary>
    Protected _fFloatTrayWeight As Nullable(Of Decimal)

    ''' <summary>
    ''' The second key column and the only member used in both query conditions, compared with Equal
    ''' in getAllTankData and getProductDataLastMonth. It is reduced with MAX in both AllTank and
    ''' StatisticsTo, so grouped rows report the latest save time. As a non-nullable Date it holds
    ''' Date.MinValue until assigned.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsSaveTime))> <SRCategory(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsBaseData))>
    <DBCondition("getAllTankData", CompareType.Equal), DBStatistics(EMSelectStatistics.MAX, "AllTank"), DBCondition("getProductDataLastMonth", CompareType.Equal), DBStatistics(EMSelectStatistics.MAX, "StatisticsTo"), DBKey(), DBField()> <PropertyLableEditor()>
    Public Overridable Property fSaveTime As Date
        Get
            Return _fSaveTime
        End Get
        Set(value As Date)
            sendPropertyChanging()
            _fSaveTime = value
            sendPropertyChanged("fSaveTime")
        End Set
    End Property
    ''' <summary>
    ''' Protected backing field for the save time; direct writes bypass the events.
    ''' </summary>
    Protected _fSaveTime As Date

#End Region
    ''' <summary>
    ''' Set to True by every setter that calls sendPropertyChanged, through the override below;
    ''' nothing in this class sets it back to False. The auto-implemented setter raises no events.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rsDataChaned)), Browsable(False)>
    Public Property dataChanged As Boolean
    ''' <summary>
    ''' The flag is recorded before delegating, so dataChanged is already True when the base class's
    ''' change handling runs.
    ''' </summary>
    Public Overrides Sub sendPropertyChanged(ByVal propertyName As String)
        dataChanged = True
        MyBase.sendPropertyChanged(propertyName)
    End Sub
    ''' <summary>
    ''' Always reports commonStatus in this class; because it is Overridable, a derived entity can
    ''' return a computed level status instead.
    ''' </summary>
    Public Overridable Function getLevelStatus() As EMDataStatus
        Return EMDataStatus.commonStatus
    End Function
    ''' <summary>
    ''' Reads always return an empty string and writes are discarded, so a value never survives a
    ''' round trip. There is no DBField attribute.
    ''' </summary>
    Public Property fInnerExtendString As String
        Get
            Return String.Empty
        End Get
        Set(value As String)
        End Set
    End Property
    ''' <summary>
    ''' Same fixed behaviour as fInnerExtendString: empty on read, writes ignored.
    ''' </summary>
    Public Property fOuterExtendString As String
        Get
            Return String.Empty
        End Get
        Set(value As String)
        End Set
    End Property

    ''' <summary>
    ''' Always reads 0 and ignores writes here; a derived class may override it to keep a real
    ''' index.
    ''' </summary>
    Public Overridable Property mProductIndex As Integer
        Get
            Return 0
        End Get
        Set(value As Integer)
        End Set
    End Property
    ''' <summary>
    ''' Returns the current local time at each read, so two reads differ and the value is unrelated
    ''' to fSaveTime; writes are ignored.
    ''' </summary>
    Public Overridable Property mUpdateTime As Date
        Get
            Return Date.Now
        End Get
        Set(value As Date)
        End Set
    End Property

    ''' <summary>
    ''' Three auto-implemented free-text columns, each with a DBField size argument of 250. Their
    ''' setters raise no change events, so filling them does not set dataChanged.
    ''' </summary>
    <DBField(250)> Public Property fUserData1 As String
    <DBField(250)> Public Property fUserData2 As String
    <DBField(250)> Public Property fUserData3 As String
End Class
