' Holds a per-quantity display setting pair, a unit enum and an integer count of decimal places,
' each with a default set by its initializer. It derives from AppDataStorageClassBase. One
' constructor takes no arguments and is the one used when loading. The other binds an owner GUID
' and a module, passing both to the base before keeping the module locally.
Imports Lorvinix.ShareModuleV200
Imports Newtonsoft.Json

''' <summary>
''' Opt-in serialization saves only members marked JsonProperty, so mModule is not stored and stays
''' common after loading through the parameterless constructor.
''' </summary>
<JsonObject(MemberSerialization.OptIn)>
Public Class UnitConfigEntity
    Inherits AppDataStorageClassBase

    ''' <summary>
    ''' Only the two-argument constructor changes this value. Assigning it later does not alter the
    ''' module text already handed to the base.
    ''' </summary>
    Public Property mModule As ExtendModuleEnum = ExtendModuleEnum.common
    ''' <summary>
    ''' Each unit property is paired with the decimal-place property after it. No range check is
    ''' made here, so any integer, including a negative one, is kept and serialized as given.
    ''' </summary>
    <JsonProperty>
    Public Property fWeightUnit As EMWeightUnit = EMWeightUnit.weTon
    <JsonProperty>
    Public Property fWeightDecimalPlace As Integer = 3
    <JsonProperty>
    Public Property fVolumeUnit As EMVolumeUnit = EMVolumeUnit.vM3
    <JsonProperty>
    Public Property fVolumeDecimalPlace As Integer = 3
    <JsonProperty>
    Public Property fLengthUnit As EMLengthUnit = EMLengthUnit.lMM
    <JsonProperty>
    Public Property fLengthDecimalPlace As Integer = 0
    <JsonProperty>
    Public Property fDensityUnit As EMDensityUnit = EMDensityUnit.dkg_m3
    <JsonProperty>
    Public Property fDensityDecimalPlace As Integer = 1
    <JsonProperty>
    Public Property fTemperatureUnit As EMTemperatureUnit = EMTemperatureUnit.tCelsius
    <JsonProperty>
    Public Property fTemperatureDecimalPlace As Integer = 2
    <JsonProperty>
    Public Property fPressureUnit As EMPressureUnit = EMPressureUnit.pKpa
    <JsonProperty>
    Public Property fPressureDecimalPlace As Integer = 3
    <JsonProperty>
    Public Property fWeightFlowUnit As EMWeightFlowUnit = EMWeightFlowUnit.fWeightT_h
    <JsonProperty>
    Public Property fWeightFlowDecimalPlace As Integer = 1
    <JsonProperty>
    Public Property fVolumeFlowUnit As EMVolumeFlowUnit = EMVolumeFlowUnit.fVolumeM3_h
    <JsonProperty>
    Public Property fVolumeFlowDecimalPlace As Integer = 1
    <JsonProperty>
    Public Property fLevelFlowUnit As EMLevelFlowUnit = EMLevelFlowUnit.fLevelMM_h
    <JsonProperty>
    Public Property fLevelFlowDecimalPlace As Integer = 1
    <JsonProperty>
    Public Property fTimeSpanUnit As EMTimeSpan = EMTimeSpan.tsSecond
    <JsonProperty>
    Public Property fTimeSpanDecimalPlace As Integer = 0
    <JsonProperty>
    Public Property fVCFUnit As EMVCF = EMVCF.vcf
    <JsonProperty>
    Public Property fVCFDecimalPlace As Integer = 4
    <JsonProperty>
    Public Property fDCFUnit As EMDCF = EMDCF.dcf
    <JsonProperty>
    Public Property fDCFDecimalPlace As Integer = 4
    <JsonProperty>
    Public Property fHeatCoefficientUnit As EMHeatCoefficient = EMHeatCoefficient.one
    <JsonProperty>
    Public Property fHeatCoefficientDecimalPlace As Integer = 5

    ''' <summary>
    ''' Json.NET calls this constructor and then overwrites only the JsonProperty members found in
    ''' the JSON. Any pair missing from older data keeps its initializer default, for example weight
    ''' stays weTon with 3 places.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(pOwnerGID As Guid, pModule As ExtendModuleEnum)
        ' The base receives the module's enum member name as text, so renaming that member changes
        ' the string passed.
        MyBase.New(pOwnerGID, pModule.ToString())
        ' VB requires MyBase.New to come first, so the typed copy can only be stored after the
        ' base call.
        Me.mModule = pModule
    End Sub
End Class
