Imports DalnoLix.Contracts.Base

''' <summary>
''' Takes only a message; this class has no constructor that keeps an inner exception.
''' </summary>
Public Class UnitChangeException : Inherits System.Exception
    Sub New(ByVal pMessage As String)
        MyBase.New(pMessage)
    End Sub
End Class

''' <summary>
''' 单位配置
''' </summary>
<Newtonsoft.Json.JsonObject(Newtonsoft.Json.MemberSerialization.OptIn)>
Public Class UnitConfigEntity : Inherits AppDataStorageClassBase

    ''' <summary>
    ''' 配置模块分类
    ''' </summary>
    <Newtonsoft.Json.JsonProperty()>
    Public Property mModule As ExtendModuleEnum = ExtendModuleEnum.tankMonitor

    ''' <summary>
    ''' 重量质量单位
    ''' </summary>
    <Newtonsoft.Json.JsonProperty()>
    Public Property fWeightUnit As EMWeightUnit = EMWeightUnit.weKg

    ''' <summary>
    ''' 重量质量小数位
    ''' </summary>
    <Newtonsoft.Json.JsonProperty()>
    Public Property fWeightDecimalPlace As Integer = 3

    ''' <summary>
    ''' 体积单位
    ''' </summary>
    <Newtonsoft.Json.JsonProperty()>
    Public Property fVolumeUnit As EMVolumeUnit = EMVolumeUnit.M3

    ''' <summary>
    ''' 体积小数
    ''' </summary>
    <Newtonsoft.Json.JsonProperty()>
    Public Property fVolumeDecimalPlace As Integer = 3

    ''' <summary>
    ''' 长度单位
    ''' </summary>
    <Newtonsoft.Json.JsonProperty()>
    Public Property fLengthUnit As EMLengthUnit = EMLengthUnit.lMM

    ''' <summary>
    ''' 长度小数
    ''' </summary>
    <Newtonsoft.Json.JsonProperty()>
    Public Property fLengthDecimalPlace As Integer = 0

    ''' <summary>
    ''' 密度
    ''' </summary>
    <Newtonsoft.Json.JsonProperty()>
    Public Property fDensityUnit As EMDensityUnit = EMDensityUnit.Kg_m3

    ''' <summary>
    ''' 密度小数位
    ''' </summary>
    <Newtonsoft.Json.JsonProperty()>
    Public Property fDensityDecimalPlace As Integer = 1

    ''' <summary>
    ''' 含水小数位
    ''' </summary>
    <Newtonsoft.Json.JsonProperty()>
    Public Property fMoistrueDecimalPlace As Integer = 4

    ''' <summary>
    ''' 温度单位
    ''' </summary>
    <Newtonsoft.Json.JsonProperty()>
    Public Property fTemperatureUnit As EMTemperatureUnit = EMTemperatureUnit.Celsius

    ''' <summary>
    ''' 温度小数
    ''' </summary>
    <Newtonsoft.Json.JsonProperty()>
    Public Property fTemperatureDecimalPlace As Integer = 2

    ''' <summary>
    ''' 压力单位
    ''' </summary>
    <Newtonsoft.Json.JsonProperty()>
    Public Property fPressureUnit As EMPressureUnit = EMPressureUnit.Kpa

    ''' <summary>
    ''' 压力小数位
    ''' </summary>
    <Newtonsoft.Json.JsonProperty()>
    Public Property fPressureDecimalPlace As Integer = 3

    ''' <summary>
    ''' 质量流量单位
    ''' </summary>
    <Newtonsoft.Json.JsonProperty()>
    Public Property fWeightFlowUnit As EMWeightFlowUnit = EMWeightFlowUnit.Kg_h

    ''' <summary>
    ''' 质量流量小数位
    ''' </summary>
    <Newtonsoft.Json.JsonProperty()>
    Public Property fWeightFlowDecimalPlace As Integer = 1

    ''' <summary>
    ''' 体积流量单位
    ''' </summary>
    <Newtonsoft.Json.JsonProperty()>
    Public Property fVolumeFlowUnit As EMVolumeFlowUnit = EMVolumeFlowUnit.M3_h

    ''' <summary>
    ''' 体积流量小数位
    ''' </summary>
    <Newtonsoft.Json.JsonProperty()>
    Public Property fVolumeFlowDecimalPlace As Integer = 1

    ''' <summary>
    ''' 液位流速单位
    ''' </summary>
    <Newtonsoft.Json.JsonProperty()>
    Public Property fLevelFlowUnit As EMLevelFlowUnit = EMLevelFlowUnit.MM_S

    ''' <summary>
    ''' 液位流速小数位
    ''' </summary>
    <Newtonsoft.Json.JsonProperty()>
    Public Property fLevelFlowDecimalPlace As Integer = 1

    ''' <summary>
    ''' 时间间隔单位
    ''' </summary>
    <Newtonsoft.Json.JsonProperty()>
    Public Property fTimeSpanUnit As EMTimeSpan = EMTimeSpan.Minute

    ''' <summary>
    ''' 时间间隔小数位
    ''' </summary>
    <Newtonsoft.Json.JsonProperty()>
    Public Property fTimeSpanDecimalPlace As Integer = 0

    ''' <summary>
    ''' VCF
    ''' </summary>
    <Newtonsoft.Json.JsonProperty()>
    Public Property fVCFUnit As EMVCF = EMVCF.NO_UNIT

    ''' <summary>
    ''' VCF小数位
    ''' </summary>
    <Newtonsoft.Json.JsonProperty()>
    Public Property fVCFDecimalPlace As Integer = 4

    ''' <summary>
    ''' DCF
    ''' </summary>
    <Newtonsoft.Json.JsonProperty()>
    Public Property fDCFUnit As EMDCF = EMDCF.NO_UNIT

    ''' <summary>
    ''' DCF小数位
    ''' </summary>
    <Newtonsoft.Json.JsonProperty()>
    Public Property fDCFDecimalPlace As Integer = 5

    ''' <summary>
    ''' 热值系数
    ''' </summary>
    <Newtonsoft.Json.JsonProperty()>
    Public Property fHeatCoefficientUnit As EMHeatCoefficient = EMHeatCoefficient.MJ_kg

    ''' <summary>
    ''' 热值系数小数位
    ''' </summary>
    <Newtonsoft.Json.JsonProperty()>
    Public Property fHeatCoefficientDecimalPlace As Integer = 5

    ''' <summary>
    ''' 重力加速度小数位
    ''' </summary>
    <Newtonsoft.Json.JsonProperty()>
    Public Property fGravitationalAccelerationDecimalPlace As Integer = 3

    ''' <summary>
    ''' 摩尔小数位
    ''' </summary>
    <Newtonsoft.Json.JsonProperty()>
    Public Property fMolDecimalPlace As Integer = 4

    ''' <summary>
    ''' Only the length and moisture settings change; every other unit and place count keeps its
    ''' current value.
    ''' </summary>
    Public Sub initForUI()
        ' Shows length in metres to three places, so a reading of 1234 mm shows as 1.234 m
        ' rather than 1234.
        Me.fLengthUnit = EMLengthUnit.lMeter
        Me.fLengthDecimalPlace = 3
        ' This is relative: each call lowers the moisture places by two, so the default 4
        ' becomes 2 and a second call gives 0.
        Me.fMoistrueDecimalPlace -= 2
    End Sub

    Public Sub initForDefault()

    End Sub

    Public Sub initForGauge()

    End Sub

    ''' <summary>
    ''' Json.NET can create instances through this constructor. Property initialisers then give
    ''' the defaults for any setting missing from the stored JSON. Under OptIn, only members
    ''' marked JsonProperty are saved.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal pOwnerGID As Guid, ByVal pModule As ExtendModuleEnum)
        ' The base receives the enum name as its key string, for example ExtendModuleEnum.tankMonitor
        ' passes "tankMonitor". Renaming an enum member changes that key.
        MyBase.New(pOwnerGID, pModule.ToString)
        ' This is also stored here so the module is written out with the JSON settings.
        mModule = pModule
    End Sub

End Class
