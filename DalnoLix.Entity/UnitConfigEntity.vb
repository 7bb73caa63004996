' Holds a settings record that pairs each measured quantity's unit enum with an integer count of
' decimal places, and is stored through AppDataStorageClassBase. JSON serialization is opt-in, so
' only properties marked JsonPropertyAttribute are written and read. mModule is left out of the
' JSON and is set only by the two-argument constructor. Every property has an initializer, so a
' property missing from stored JSON keeps its default. Decimal-place counts are plain integers and
' nothing here checks their range.
Imports DalnoLix.ShareModuleV104
Imports Newtonsoft.Json

''' <summary>
''' Under OptIn, Newtonsoft.Json ignores any new property unless it also carries
''' JsonPropertyAttribute.
''' </summary>
<JsonObjectAttribute(MemberSerialization.OptIn)> _
Public Class UnitConfigEntity
    Inherits AppDataStorageClassBase

    ''' <summary>
    ''' Not serialized, so an instance built through the parameterless constructor and then
    ''' deserialized keeps emMeter, whatever module it was saved under.
    ''' </summary>
    Public Property mModule As ExtendModuleEnum = ExtendModuleEnum.emMeter
    <JsonPropertyAttribute()> _
    Public Property fWeightUnit As EMWeightUnit = EMWeightUnit.weTon
    <JsonPropertyAttribute()> _
    Public Property fWeightDecimalPlace As Integer = 3
    <JsonPropertyAttribute()> _
    Public Property fVolumeUnit As EMVolumeUnit = EMVolumeUnit.vM3
    <JsonPropertyAttribute()> _
    Public Property fVolumeDecimalPlace As Integer = 3
    <JsonPropertyAttribute()> _
    Public Property fLengthUnit As EMLengthUnit = EMLengthUnit.lMM
    <JsonPropertyAttribute()> _
    Public Property fLengthDecimalPlace As Integer = 0
    <JsonPropertyAttribute()> _
    Public Property fDensityUnit As EMDensityUnit = EMDensityUnit.dkg_m3
    <JsonPropertyAttribute()> _
    Public Property fDensityDecimalPlace As Integer = 1
    <JsonPropertyAttribute()> _
    Public Property fTemperatureUnit As EMTemperatureUnit = EMTemperatureUnit.tCelsius
    <JsonPropertyAttribute()> _
    Public Property fTemperatureDecimalPlace As Integer = 2
    <JsonPropertyAttribute()> _
    Public Property fPressureUnit As EMPressureUnit = EMPressureUnit.pKpa
    <JsonPropertyAttribute()> _
    Public Property fPressureDecimalPlace As Integer = 3
    <JsonPropertyAttribute()> _
    Public Property fWeightFlowUnit As EMWeightFlowUnit = EMWeightFlowUnit.fWeightT_h
    <JsonPropertyAttribute()> _
    Public Property fWeightFlowDecimalPlace As Integer = 1
    <JsonPropertyAttribute()> _
    Public Property fVolumeFlowUnit As EMVolumeFlowUnit = EMVolumeFlowUnit.fVolumeM3_h
    <JsonPropertyAttribute()> _
    Public Property fVolumeFlowDecimalPlace As Integer = 1
    <JsonPropertyAttribute()> _
    Public Property fLevelFlowUnit As EMLevelFlowUnit = EMLevelFlowUnit.fLevelMM_h
    <JsonPropertyAttribute()> _
    Public Property fLevelFlowDecimalPlace As Integer = 1
    <JsonPropertyAttribute()> _
    Public Property fTimeSpanUnit As EMTimeSpan = EMTimeSpan.tsSecond
    <JsonPropertyAttribute()> _
    Public Property fTimeSpanDecimalPlace As Integer = 0
    <JsonPropertyAttribute()> _
    Public Property fVCFUnit As EMVCF = EMVCF.vcf
    <JsonPropertyAttribute()> _
    Public Property fVCFDecimalPlace As Integer = 4
    <JsonPropertyAttribute()> _
    Public Property fDCFUnit As EMDCF = EMDCF.dcf
    <JsonPropertyAttribute()> _
    Public Property fDCFDecimalPlace As Integer = 4
    <JsonPropertyAttribute()> _
    Public Property fHeatCoefficientUnit As EMHeatCoefficient = EMHeatCoefficient.one
    <JsonPropertyAttribute()> _
    Public Property fHeatCoefficientDecimalPlace As Integer = 5

    ''' <summary>
    ''' Newtonsoft.Json can create the instance through this constructor and then fill in the marked
    ''' properties.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Passes the module's enum member name, such as "emMeter", to the base with the owner id, and
    ''' keeps the enum value itself in mModule.
    ''' </summary>
    Public Sub New(ByVal pOwnerGID As Guid, ByVal pModule As ExtendModuleEnum)
        MyBase.New(pOwnerGID, pModule.ToString())
        Me.mModule = pModule
    End Sub


End Class
