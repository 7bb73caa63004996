' Holds one PLus-type gauge reading's computed tank figures (volumes, masses, flow, and observed
' density and temperature) as Decimal properties stored in TM_Gauge_Plus_Data, one-to-one with
' GaugeData per the table attribute. Each property carries DBField and a GaugeData attribute tying
' it to an EnumGaugeValueType member, and only the first four also carry ExportDataAttribute. Both
' constructors hand the base the servo density and multi-temperature counts read from the global
' property at construction time. Clone copies every figure and passes the copy to cloneTo for the
' inherited part.
Imports DalnoLix.Entity
Imports Lorvinix.DBProxy.DBArmor
Imports DalnoLix.Base

<DBTable("TM_Gauge_Plus_Data", True, "和GaugeData是1对1关系")> _
Public Class GaugePLusData
    Inherits GaugeData

#Region "构造函数"
    ''' <summary>
    ''' Without an argument the type is PLus; the typed overload lets Clone keep the source's
    ''' fGaugeType.
    ''' </summary>
    Public Sub New()
        Me.New(DalnoLix.ShareModule.EnumGaugeClass.PLus)
    End Sub
    Public Sub New(ByVal pGaugeType As DalnoLix.ShareModule.EnumGaugeClass)
        ' The two counts are read from MyHub.mBase.mGlobalProperty each time an instance is built,
        ' so instances made before and after a change to those settings can differ.
        MyBase.New(pGaugeType,
                   MyHub.mBase.mGlobalProperty.mServoDensityCount,
                   MyHub.mBase.mGlobalProperty.mMultiTemperatureCount)
    End Sub
#End Region

#Region "定义字段"
    ''' <summary>
    ''' New instances start at 1000 kg/m3, not zero, and Clone overwrites it with the source value.
    ''' </summary>
    Private _RefDensity As Decimal = 1000
    <DalnoLix.Entity.ExportDataAttribute("Plus标准密度(kg/m3)", DalnoLix.Entity.EMExportDataAttribute.Decimal)>
    <DBField(), GaugeData("标准密度(kg/m3)", DalnoLix.ShareModule.EnumGaugeValueType.标准密度)>
    Public Property RefDensity As Decimal
        Get
            Return _RefDensity
        End Get
        Set(ByVal value As Decimal)
            _RefDensity = value
        End Set
    End Property

    ''' <summary>
    ''' Starts at 1 rather than 0, the only default besides RefDensity's; every other figure here
    ''' starts at zero.
    ''' </summary>
    Private _VCF As Decimal = 1
    <DalnoLix.Entity.ExportDataAttribute("Plus体积修正系数(VCF)", DalnoLix.Entity.EMExportDataAttribute.Decimal)>
    <DBField(), GaugeData("体积修正系数(VCF)", DalnoLix.ShareModule.EnumGaugeValueType.体积修正系数)>
    Public Property VCF As Decimal
        Get
            Return _VCF
        End Get
        Set(ByVal value As Decimal)
            _VCF = value
        End Set
    End Property

    Private _GTOV As Decimal
    <DalnoLix.Entity.ExportDataAttribute("Plus毛总体积GTOV(m3)", DalnoLix.Entity.EMExportDataAttribute.Decimal)>
    <DBField(), GaugeData("毛总体积GTOV(m3)", DalnoLix.ShareModule.EnumGaugeValueType.毛总体积)>
    Public Property GTOV As Decimal
        Get
            Return _GTOV
        End Get
        Set(ByVal value As Decimal)
            _GTOV = value
        End Set
    End Property

    Private _HYCorrectionVol As Decimal
    <DalnoLix.Entity.ExportDataAttribute("Plus静压修正体积(m3)", DalnoLix.Entity.EMExportDataAttribute.Decimal)>
    <DBField(), GaugeData("静压修正体积(m3)", DalnoLix.ShareModule.EnumGaugeValueType.静压修正体积)>
    Public Property HYCorrectionVol As Decimal
        Get
            Return _HYCorrectionVol
        End Get
        Set(ByVal value As Decimal)
            _HYCorrectionVol = value
        End Set
    End Property

    Private _TOV As Decimal
    ''' <summary>
    ''' From TOV on, the properties carry no ExportDataAttribute, only DBField and GaugeData.
    ''' </summary>
    <DBField(), GaugeData("总体积TOV(m3)", DalnoLix.ShareModule.EnumGaugeValueType.总体积)>
    Public Property TOV As Decimal
        Get
            Return _TOV
        End Get
        Set(ByVal value As Decimal)
            _TOV = value
        End Set
    End Property

    Private _WaterVolume As Decimal
    <DBField(), GaugeData("水体积(m3)", DalnoLix.ShareModule.EnumGaugeValueType.水体积)>
    Public Property WaterVolume As Decimal
        Get
            Return _WaterVolume
        End Get
        Set(ByVal value As Decimal)
            _WaterVolume = value
        End Set
    End Property

    Private _GOV As Decimal
    <DBField(), GaugeData("产品体积GOV(m3)", DalnoLix.ShareModule.EnumGaugeValueType.产品体积)>
    Public Property GOV As Decimal
        Get
            Return _GOV
        End Get
        Set(ByVal value As Decimal)
            _GOV = value
        End Set
    End Property

    Private _GSV As Decimal
    <DBField(), GaugeData("产品标准体积GSV(m3)", DalnoLix.ShareModule.EnumGaugeValueType.产品标准体积)>
    Public Property GSV As Decimal
        Get
            Return _GSV
        End Get
        Set(ByVal value As Decimal)
            _GSV = value
        End Set
    End Property

    Private _TGSV As Decimal
    <DBField(), GaugeData("产品总标准净体积TGSV(m3)", DalnoLix.ShareModule.EnumGaugeValueType.产品总标准净体积)>
    Public Property TGSV As Decimal
        Get
            Return _TGSV
        End Get
        Set(ByVal value As Decimal)
            _TGSV = value
        End Set
    End Property

    Private _AvaiableRoom As Decimal
    <DBField(), GaugeData("可用空容(m3)", DalnoLix.ShareModule.EnumGaugeValueType.可用空容)>
    Public Property AvaiableRoom As Decimal
        Get
            Return _AvaiableRoom
        End Get
        Set(ByVal value As Decimal)
            _AvaiableRoom = value
        End Set
    End Property

    Private _AvaiableProduct As Decimal
    ''' <summary>
    ''' The property name has an f prefix that its backing field lacks, and the GaugeData attribute
    ''' and Clone both go by the property name.
    ''' </summary>
    <DBField(), GaugeData("可用产品(m3)", DalnoLix.ShareModule.EnumGaugeValueType.可用产品)>
    Public Property fAvaiableProduct As Decimal
        Get
            Return _AvaiableProduct
        End Get
        Set(ByVal value As Decimal)
            _AvaiableProduct = value
        End Set
    End Property

    Private _Flow As Decimal
    ''' <summary>
    ''' Unlike the volume figures, Flow is a rate in m3/h per its label.
    ''' </summary>
    <DBField(), GaugeData("瞬时流量(m3/h)", DalnoLix.ShareModule.EnumGaugeValueType.瞬时流量)>
    Public Property Flow As Decimal
        Get
            Return _Flow
        End Get
        Set(ByVal value As Decimal)
            _Flow = value
        End Set
    End Property

    Private _MassInAir As Decimal
    ''' <summary>
    ''' MassInAir and TotalMass are in tonnes per their labels, unlike the kg/m3 densities.
    ''' </summary>
    <DBField(), GaugeData("空气中质量(T)", DalnoLix.ShareModule.EnumGaugeValueType.空气中质量)>
    Public Property MassInAir As Decimal
        Get
            Return _MassInAir
        End Get
        Set(ByVal value As Decimal)
            _MassInAir = value
        End Set
    End Property

    Private _TotalMass As Decimal
    <DBField(), GaugeData("真空中质量(T)", DalnoLix.ShareModule.EnumGaugeValueType.真空中质量)>
    Public Property TotalMass As Decimal
        Get
            Return _TotalMass
        End Get
        Set(ByVal value As Decimal)
            _TotalMass = value
        End Set
    End Property

    Private _obsDensity As Decimal
    ''' <summary>
    ''' obsDensity and obsTempertature hold the observed values, while RefDensity holds the standard
    ''' density.
    ''' </summary>
    <DBField(), GaugeData("视密度(kg/m3)", DalnoLix.ShareModule.EnumGaugeValueType.视密度)>
    Public Property obsDensity As Decimal
        Get
            Return _obsDensity
        End Get
        Set(ByVal value As Decimal)
            _obsDensity = value
        End Set
    End Property

    Private _obsTempertature As Decimal
    <DBField(), GaugeData("视温度(℃)", DalnoLix.ShareModule.EnumGaugeValueType.视温度)>
    Public Property obsTempertature As Decimal
        Get
            Return _obsTempertature
        End Get
        Set(ByVal value As Decimal)
            _obsTempertature = value
        End Set
    End Property

#End Region

#Region "实现基类的虚函数"
    Public Overrides Function Clone() As Object
        ' The copy is built with this instance's fGaugeType, so the parameterless constructor does
        ' not force it back to PLus, and its base counts come from the current global settings.
        Dim rValue As New GaugePLusData(Me.fGaugeType)
        ' All sixteen properties declared here are copied, and Decimal is a value type, so the
        ' copy shares no figure with the source.
        rValue.AvaiableRoom = Me.AvaiableRoom
        rValue.fAvaiableProduct = Me.fAvaiableProduct
        rValue.Flow = Me.Flow
        rValue.GOV = Me.GOV
        rValue.GSV = Me.GSV
        rValue.GTOV = Me.GTOV
        rValue.HYCorrectionVol = Me.HYCorrectionVol
        rValue.MassInAir = Me.MassInAir
        rValue.obsDensity = Me.obsDensity
        rValue.obsTempertature = Me.obsTempertature
        rValue.RefDensity = Me.RefDensity
        rValue.TGSV = Me.TGSV
        rValue.TotalMass = Me.TotalMass
        rValue.TOV = Me.TOV
        rValue.VCF = Me.VCF
        rValue.WaterVolume = Me.WaterVolume
        ' The base part is copied last by cloneTo, after the derived figures.
        MyBase.cloneTo(rValue)
        Return rValue
    End Function
#End Region

End Class
