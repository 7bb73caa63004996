' Extends GaugeData with a tank reading's volumes, densities, masses and flows, mapped to
' TM_Gauge_Plus_Data. Attributes drive how each value is handled: DBField marks stored columns,
' GaugeData links a property to an EnumGaugeValueType and the Modbus read functions it allows, and
' ExportData labels export columns. LevelFlow and WeightFlow are kept instead in the base class's
' keyed outer values. Clone copies the declared fields one by one and then hands the inherited
' state to cloneTo.
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Contracts.Base
Imports DalnoLix.Contracts.DataEntity
Imports DalnoLix.Contracts.TankMonitor
Imports EnumGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType

''' <summary>
''' Fifteen properties carry GaugeData, each allowing both read-holding-registers and
''' read-input-registers. Only RefDensity, VCF, GTOV, HYCorrectionVol and TOV also carry ExportData,
''' and Flow is stored with DBField but has no GaugeData mapping.
''' </summary>
<DBTable("TM_Gauge_Plus_Data", True)>
Public Class GaugePLusData
    Inherits GaugeData
    Sub New()
        ' The parameterless constructor sets the gauge class to emGaugeSystem. Clone relies on it,
        ' so a copy holds that class before cloneTo runs.
        Me.New(EnumGaugeClass.emGaugeSystem)

    End Sub

    Sub New(pGaugeType As EnumGaugeClass)
        ' Passes the gauge class to GaugeData unchanged. RefDensity starts at 1000 and VCF at 1
        ' rather than zero, whichever constructor is used.
        MyBase.New(pGaugeType)
    End Sub
    ''' <summary>
    ''' 密度，kg/m3
    ''' </summary>
    ''' <returns></returns>
    <ExportData("{rPlusRefDensity}(kg/m3)", EMExportDataAttribute.emNumber)>
    <DBFieldAttribute()>
    <GaugeDataAttribute("{rPlusRefDensity}(kg/m3)", EnumGaugeValueType.emPlusRefDensity, mSupportModbusFunction:={EMModbusFunction.emReadHoldingRegisters, EMModbusFunction.emReadInputRegisters})>
    Public Property RefDensity As Decimal = 1000

    ''' <summary>
    ''' 修正系数
    ''' </summary>
    ''' <returns></returns>
    <ExportData("{rPlusVCF}(VCF)", EMExportDataAttribute.emNumber)>
    <DBFieldAttribute()>
    <GaugeDataAttribute("{rPlusVCF}(VCF)", EnumGaugeValueType.emPlusVCF, mSupportModbusFunction:={EMModbusFunction.emReadHoldingRegisters, EMModbusFunction.emReadInputRegisters})>
    Public Property VCF As Decimal = 1

    ''' <summary>
    ''' 总体积，15の标准体积，m3
    ''' </summary>
    ''' <returns></returns>
    <ExportData("{rPlusGTOV}(m3)", EMExportDataAttribute.emNumber)>
    <DBFieldAttribute()>
    <GaugeDataAttribute("{rPlusGTOV}(m3)", EnumGaugeValueType.emPlusGTOV, mSupportModbusFunction:={EMModbusFunction.emReadHoldingRegisters, EMModbusFunction.emReadInputRegisters})>
    Public Property GTOV As Decimal


    ''' <summary>
    ''' 标准参照体积，m3
    ''' </summary>
    ''' <returns></returns>
    <ExportData("{rPlusSPV}(m3)", EMExportDataAttribute.emNumber)>
    <DBFieldAttribute()>
    <GaugeDataAttribute("{rPlusSPV}(m3)", EnumGaugeValueType.emPlusSPV, mSupportModbusFunction:={EMModbusFunction.emReadHoldingRegisters, EMModbusFunction.emReadInputRegisters})>
    Public Property HYCorrectionVol As Decimal

    ''' <summary>
    ''' 实测体积M3 
    ''' </summary>
    ''' <returns></returns>
    <ExportData("{rPlusTOV}(m3)", EMExportDataAttribute.emNumber)>
    <DBFieldAttribute()>
    <GaugeDataAttribute("{rPlusTOV}(m3)", EnumGaugeValueType.emPlusTOV, mSupportModbusFunction:={EMModbusFunction.emReadHoldingRegisters, EMModbusFunction.emReadInputRegisters})>
    Public Property TOV As Decimal 'It is either the product + water in host,  or the total product in tank
    ''' <summary>
    ''' 水体积，M3 
    ''' </summary>
    ''' <returns></returns>
    <DBFieldAttribute()>
    <GaugeDataAttribute("{rPlusWV}(m3)", EnumGaugeValueType.emPlusWV, mSupportModbusFunction:={EMModbusFunction.emReadHoldingRegisters, EMModbusFunction.emReadInputRegisters})>
    Public Property WaterVolume As Decimal

    ''' <summary>
    ''' 毛体积，M3 
    ''' </summary>
    ''' <returns></returns>
    <DBFieldAttribute()>
    <GaugeDataAttribute("{rPlusGOV}(m3)", EnumGaugeValueType.emPlusGOV, mSupportModbusFunction:={EMModbusFunction.emReadHoldingRegisters, EMModbusFunction.emReadInputRegisters})>
    Public Property GOV As Decimal


    ''' <summary>
    ''' 油气总体积
    ''' </summary>
    ''' <returns></returns>
    <DBFieldAttribute()>
    <GaugeDataAttribute("{rPlusGSV}(m3)", EnumGaugeValueType.emPlusGSV, mSupportModbusFunction:={EMModbusFunction.emReadHoldingRegisters, EMModbusFunction.emReadInputRegisters})>
    Public Property GSV As Decimal


    ''' <summary>
    ''' 临时累加体积
    ''' </summary>
    ''' <returns></returns>
    <DBFieldAttribute()>
    <GaugeDataAttribute("{rPlusTGSV}(m3)", EnumGaugeValueType.emPlusTGSV, mSupportModbusFunction:={EMModbusFunction.emReadHoldingRegisters, EMModbusFunction.emReadInputRegisters})>
    Public Property TGSV As Decimal


    ''' <summary>
    ''' 可用空间，M3 
    ''' </summary>
    ''' <returns></returns>
    <DBFieldAttribute()>
    <GaugeDataAttribute("{rPlusAvailableSpace}(m3)", EnumGaugeValueType.emPlusAvaiableRoom, mSupportModbusFunction:={EMModbusFunction.emReadHoldingRegisters, EMModbusFunction.emReadInputRegisters})>
    Public Property AvaiableRoom As Decimal

    ''' <summary>
    ''' Backing field for fAvaiableProduct. The property adds no logic, so a read returns the last
    ''' value set, or 0 on a new instance.
    ''' </summary>
    Private _AvaiableProduct As Decimal

    ''' <summary>
    ''' 可用产品体积，M3 
    ''' </summary>
    ''' <returns></returns>
    <DBFieldAttribute()>
    <GaugeDataAttribute("{rPlusAvailableProduct}(m3)", EnumGaugeValueType.emPlusAvaiableProduct, mSupportModbusFunction:={EMModbusFunction.emReadHoldingRegisters, EMModbusFunction.emReadInputRegisters})>
    Public Property fAvaiableProduct As Decimal
        Get
            Return _AvaiableProduct
        End Get
        Set(value As Decimal)
            _AvaiableProduct = value
        End Set
    End Property

    ''' <summary>
    ''' 流量m3/h 
    ''' </summary>
    ''' <returns></returns>
    <DBFieldAttribute()>
    Public Property Flow As Decimal

    ''' <summary>
    ''' 体积流量 m3/h 
    ''' </summary>
    ''' <returns></returns>

    Public Property LevelFlow As Decimal
        Get
            ' A missing outer value reads as 0 through GetValueOrDefault, so callers cannot tell
            ' an unset flow from a zero flow. LevelFlow has no DBField attribute and is not among
            ' the columns that DBField marks.
            Return getOuterDecimalValue("LevelFlow").GetValueOrDefault(0D)
        End Get
        Set(value As Decimal)
            ' Written under the key "LevelFlow". The key must match the one the getter reads, or
            ' written values would never be read back.
            setOuterValue("LevelFlow", value)
        End Set
    End Property

    ''' <summary>
    ''' 质量流量  T/小时
    ''' </summary>
    ''' <returns></returns>

    Public Property WeightFlow As Decimal
        Get
            ' Follows the same scheme as LevelFlow under the key "WeightFlow", so an unset value
            ' also reads as 0.
            Return getOuterDecimalValue("WeightFlow").GetValueOrDefault(0D)
        End Get
        Set(value As Decimal)
            setOuterValue("WeightFlow", value)
        End Set
    End Property
    ''' <summary>
    ''' 空气中的质量，吨，Mass (m) =Volume (V)x Density (r)，容重
    ''' </summary>
    ''' <returns></returns>
    <DBFieldAttribute()>
    <GaugeDataAttribute("{rPlusMassInAir}(T)", EnumGaugeValueType.emPlusMassInAir, mSupportModbusFunction:={EMModbusFunction.emReadHoldingRegisters, EMModbusFunction.emReadInputRegisters})>
    Public Property MassInAir As Decimal

    ''' <summary>
    ''' 真空中的质量，吨
    ''' </summary>
    ''' <returns></returns>
    <DBFieldAttribute()>
    <GaugeDataAttribute("{rPlusMassInVacuum}(T)", EnumGaugeValueType.emPlusMassInvacuum, mSupportModbusFunction:={EMModbusFunction.emReadHoldingRegisters, EMModbusFunction.emReadInputRegisters})>
    Public Property TotalMass As Decimal


    ''' <summary>
    ''' 观测密度：kg/m3
    ''' </summary>
    ''' <returns></returns>


    <DBFieldAttribute()>
    <GaugeDataAttribute("{rPlusObsDensity}(kg/m3)", EnumGaugeValueType.emPlusObsDensity, mSupportModbusFunction:={EMModbusFunction.emReadHoldingRegisters, EMModbusFunction.emReadInputRegisters})>
    Public Property obsDensity As Decimal

    ''' <summary>
    ''' 观测温度:℃
    ''' </summary>
    ''' <returns></returns>


    <DBFieldAttribute()>
    <GaugeDataAttribute("{rPlusObsTem}(℃)", EnumGaugeValueType.emPlusObsTempertature, mSupportModbusFunction:={EMModbusFunction.emReadHoldingRegisters, EMModbusFunction.emReadInputRegisters})>
    Public Property obsTempertature As Decimal


    ''' <summary>
    ''' Builds the copy field by field on a new instance made by the parameterless constructor,
    ''' instead of using MemberwiseClone.
    ''' </summary>
    Public Overrides Function Clone() As Object
        ' The new instance starts with RefDensity 1000 and VCF 1, but the assignments below
        ' overwrite both. A source RefDensity of 850 therefore gives a copy with 850.
        Dim stData = New GaugePLusData
        With stData
            ' These sixteen assignments cover the fifteen auto-properties plus fAvaiableProduct.
            ' LevelFlow and WeightFlow are not assigned here, so their values in the copy depend
            ' on what cloneTo transfers.
            .AvaiableRoom = AvaiableRoom
            .fAvaiableProduct = fAvaiableProduct
            .Flow = Flow
            .GOV = GOV
            .GSV = GSV
            .GTOV = GTOV
            .HYCorrectionVol = HYCorrectionVol
            .MassInAir = MassInAir
            .obsDensity = obsDensity
            .obsTempertature = obsTempertature
            .RefDensity = RefDensity
            .TGSV = TGSV
            .TotalMass = TotalMass
            .TOV = TOV
            .VCF = VCF
            .WaterVolume = WaterVolume
            ' cloneTo runs last to fill the inherited GaugeData state on the copy. Any property
            ' added to this class must also be assigned above, or the clone keeps its default.
            cloneTo(stData)
        End With

        ' Returned as Object to match the overridden signature, so callers cast the result back to
        ' GaugePLusData.
        Return stData
    End Function

End Class
