''' <summary>
''' Holds unit settings tagged with an mModule value: each measured quantity pairs a unit enum
''' property with an Integer decimal-place count. The property initializers supply the defaults that
''' every new instance starts with.
''' </summary>
Public Class UnitConfigEntity
#Region "基本属性"
    ''' <summary>
    ''' This has no initializer, so it starts at the enum's zero value until it is set.
    ''' </summary>
    Public Property mModule As ExtendModuleEnum
#End Region
#Region "重量"
    ''' <summary>
    ''' Initializers run at construction, so a new instance reports tons with 3 decimal places until
    ''' either property is overwritten.
    ''' </summary>
    Public Property fWeightUnit As EMWeight = EMWeight.weTon
    Public Property fWeightDecimalPlace As Integer = 3
#End Region
#Region "体积"
    Public Property fVolumeUnit As EMVolume = EMVolume.vM3
    Public Property fVolumeDecimalPlace As Integer = 3
#End Region
#Region "长度"
    Public Property fLengthUnit As EMLength = EMLength.lMM
    ''' <summary>
    ''' Lengths alone among the first quantities default to 0 decimal places.
    ''' </summary>
    Public Property fLengthDecimalPlace As Integer = 0
#End Region
#Region "密度"
    Public Property fDensityUnit As EMDensity = EMDensity.dkg_m3
    Public Property fDensityDecimalPlace As Integer = 1
#End Region
#Region "温度"
    Public Property fTemperatureUnit As EMTemperature = EMTemperature.tCelsius
    Public Property fTemperatureDecimalPlace As Integer = 2
#End Region
#Region "压力"
    Public Property fPressureUnit As EMPressure = EMPressure.pKpa
    Public Property fPressureDecimalPlace As Integer = 1
#End Region
#Region "单位时间重量流量"
    ''' <summary>
    ''' Flow settings are independent properties, so changing fWeightUnit leaves fWeightFlowUnit
    ''' unchanged.
    ''' </summary>
    Public Property fWeightFlowUnit As EMWeightFlow = EMWeightFlow.fWeightT_h
    Public Property fWeightFlowDecimalPlace As Integer = 1
#End Region
#Region "单位时间体积流量"
    Public Property fVolumeFlowUnit As EMVolumeFlow = EMVolumeFlow.fVolumeM3_h
    Public Property fVolumeFlowDecimalPlace As Integer = 1
#End Region
#Region "单位时间液位变化"
    Public Property fLevelFlowUnit As EMLevelFlow = EMLevelFlow.fLevelMM_h
    Public Property fLevelFlowDecimalPlace As Integer = 1
#End Region
#Region "时间跨度"
    Public Property fTimeSpanUnit As EMTimeSpan = EMTimeSpan.tsSecond
    Public Property fTimeSpanDecimalPlace As Integer = 0
#End Region
End Class
