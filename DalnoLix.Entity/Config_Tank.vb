' Holds the stored configuration of one tank and exposes it both as a typed entity and through the
' ITankConfig and ITankConfigV1 contracts: identity, geometry, safety limits, calculation
' switches, flow-monitor thresholds and audit fields. Most values sit in private fields behind
' properties whose setters ignore an equal assignment and otherwise wrap the write in the base
' class's sendPropertyChanging and sendPropertyChanged, so each real change is announced once. The
' key, the hidden and repair flags and the volume-table version are not stored here; they are read
' from or written to the base class's mGID and mInnerExtend, and getInnerExtendValue reads any
' other public property of that extension object by name through reflection. Json.NET runs in
' opt-in mode, so of the members declared here only fTankName, fTankIndex, fTankType and
' fRunStateSet are serialized, and the first two must be present. Instances sort by fTankIndex and
' print as their fTankName.
Imports System.ComponentModel

Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.Contracts.Share
Imports Lorvinix.ShareModule
Imports DalnoLix.Contracts.Base
Imports Newtonsoft.Json
Imports DalnoLix.Contracts.TankMonitor.V1
Imports DalnoLix.ShareModule
Imports DalnoLix.Entity.My.Resources

''' <summary>
''' 罐信息类
''' </summary>
<Serializable(), JsonObject(MemberSerialization.OptIn)>
<DBTable("Base_Tank", True, "")>
Public Class Config_Tank
    Inherits EntityFixedNameExtendAbleBase(Of Config_Tank_Extend)
    Implements Contracts.TankMonitor.ITankConfig,
    ITankConfigV1,
               IComparable(Of Config_Tank)

    ''' <summary>
    ''' Backing fields for the notifying properties below. A field with no initializer and no
    ''' assignment in the constructor starts at its type's default: Nothing for the remark, creator
    ''' and updator strings, zero for numbers and False for flags.
    ''' </summary>
    Private _fTankName As String
    Private _fTankIndex As Integer
    Private _fTankType As EnumTankType
    Private _fWarehouse As String
    Private _fGroup As String
    Private _fMaterial As String
    Private _fHeight As Decimal
    Private _fMaxSafeHeight As Decimal
    Private _fMinSafeHeight As Decimal
    Private _fVolume As Decimal
    Private _fMaxSafeVolume As Decimal
    Private _fMinSafeVolume As Decimal
    Private _fStatus As StatusEnum
    Private _fTankShowName As String
    Private _fProductGID As Guid
    ''' <summary>
    ''' The initializer and the constructor both set 20, so a new instance reports 20 from
    ''' fRefTemperature until a setter or a loader replaces it.
    ''' </summary>
    Private _fRefTemperature As Decimal = 20
    Private _fHaveWater As Boolean
    Private _fWaterAbove As Boolean
    Private _fCalcVapour As Boolean
    Private _fCalTankShell As Boolean
    Private _fGuanBiTemperatureRevise As Decimal
    Private _fHeatExpansionCoefficient As Decimal
    Private _fFuDingWeight As Decimal
    Private _fFuDingZhiChengHeight As Decimal
    Private _fFuDingBeginHeight As Decimal
    Private _fNotMeasure1H As Decimal
    Private _fNotMeasure1L As Decimal
    Private _fNotMeasure2H As Decimal
    Private _fNotMeasure2L As Decimal
    Private _fImpurityRate As Decimal
    Private _fComputerWithTable As Boolean
    Private _fBallTankRadii As Decimal
    Private _fZeroLocation As Decimal
    Private _fEmptyVolume As Decimal
    Private _fTankFettle As Integer
    Private _fUseLevelHand As Boolean
    Private _fUseProductTemHand As Boolean
    Private _fWaterLevelHand As Boolean
    Private _fUseRefDensityRefHand As Boolean
    ''' <summary>
    ''' Non-zero starting values: fMinVolumeFlow returns 30, fMaxVolumeFlow 10000, fMaxTemperature
    ''' 80 and fMinTemperature -100 until they are assigned.
    ''' </summary>
    Private _fMinVolumeFlow As Decimal = 30
    Private _fDCF As Decimal
    Private _fVCF As Decimal
    Private _fMaxVolumeFlow As Decimal = 10000
    Private _fMaxTemperature As Decimal = 80
    Private _fMinTemperature As Decimal = -100
    Private _fAirDensity As Decimal
    Private _fRemark As String
    Private _fCreator As String
    Private _fCreateTime As DateTime
    Private _fUpdator As String
    Private _fUpdateTime As DateTime

    ''' <summary>
    ''' The name, warehouse, group, material and display-name fields are set to empty strings, so
    ''' their String.Equals checks and ToString start from a real string rather than Nothing.
    ''' fProductGID starts as Guid.Empty and the status as Enabled. The creation time comes from the
    ''' clock at construction, so every new object, including one that is then filled from storage,
    ''' carries that timestamp until fCreateTime is assigned.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me._fTankName = ""
        Me._fProductGID = Guid.Empty
        Me._fWarehouse = ""
        Me._fGroup = ""
        Me._fMaterial = ""
        Me._fTankShowName = ""
        ' Date.Now is local time. Any comparison with fUpdateTime or with other stored times has
        ' to use the same basis.
        Me._fCreateTime = Date.Now
        ' Every new tank starts Enabled, and mTankStatus reports the same value because it only
        ' returns fStatus.
        Me._fStatus = StatusEnum.Enabled
        Me._fRefTemperature = 20
    End Sub

    ''' <summary>
    ''' The key has no field of its own. The value lives in the base class's mGID, so whatever the
    ''' base class does with mGID and what this property shows are always the same value.
    ''' </summary>
    <DBField, DBKey>
    Public Property fGID As Guid Implements Contracts.TankMonitor.ITankConfig.fGID
        Get
            Return MyBase.mGID
        End Get
        Set(value As Guid)
            ' This is the guard-and-notify pattern that every field-backed setter in the class
            ' follows. An equal value returns without any event. Otherwise sendPropertyChanging is
            ' raised before the write, so its handlers can still read the old value, and
            ' sendPropertyChanged is raised after the write with the property's own name.
            If MyBase.mGID <> value Then
                Me.sendPropertyChanging()
                MyBase.mGID = value
                Me.sendPropertyChanged(NameOf(Me.fGID))
            End If
        End Set
    End Property

    ''' <summary>
    ''' Required.Always makes Json.NET reject a payload that lacks this member during
    ''' deserialization. DBUnique marks the name as unique for the store, and ToString prints this
    ''' value.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rTankName))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <DBField>
    <JsonProperty(Required:=Required.Always)>
    <ExportDataAttribute("{" & NameOf(rTankName) & "}", EMExportDataAttribute.emString)>
    <DBUnique()>
    Public Property fTankName As String Implements Contracts.TankMonitor.ITankConfig.fTankName
        Get
            Return Me._fTankName
        End Get
        Set(value As String)
            ' String.Equals on two strings is ordinal and case-sensitive, and it treats Nothing
            ' and "" as different. Changing "T1" to "t1" therefore counts as a change and raises
            ' both notices, and so does replacing "" with Nothing.
            If Not String.Equals(Me._fTankName, value) Then
                Me.sendPropertyChanging()
                Me._fTankName = value
                Me.sendPropertyChanged(NameOf(Me.fTankName))
            End If
        End Set
    End Property

    ''' <summary>
    ''' This index is the only key CompareTo uses to sort tanks. Like the name, it is required in
    ''' JSON.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rTankIndex))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <DBField>
    <JsonProperty(Required:=Required.Always)>
    <ExportDataAttribute("{" & NameOf(rTankIndex) & "}", EMExportDataAttribute.emNumber)>
    Public Property fTankIndex As Integer Implements Contracts.TankMonitor.ITankConfig.fTankIndex
        Get
            Return Me._fTankIndex
        End Get
        Set(value As Integer)
            If Me._fTankIndex <> value Then
                Me.sendPropertyChanging()
                Me._fTankIndex = value
                Me.sendPropertyChanged(NameOf(Me.fTankIndex))
            End If
        End Set
    End Property

    ''' <summary>
    ''' 罐类型
    ''' </summary>
    <DBField>
    <JsonProperty>
    Public Property fTankType As EnumTankType
        Get
            ' This is the typed view of the tank type, and it is the one Json.NET serializes
            ' because it carries JsonProperty.
            Return Me._fTankType
        End Get
        Set(value As EnumTankType)
            If (Me._fTankType <> value) Then
                Me.sendPropertyChanging()
                Me._fTankType = value
                Me.sendPropertyChanged(NameOf(Me.fTankType))
            End If
        End Set
    End Property
    ''' <summary>
    ''' This is the Integer view that ITankConfig requires. The getter returns the enum's underlying
    ''' number.
    ''' </summary>
    Private Property ITankConfig_fTankType As Integer Implements Contracts.TankMonitor.ITankConfig.fTankType
        Get
            Return CInt(Me._fTankType)
        End Get
        Set(value As Integer)
            ' The setter writes the field directly rather than going through fTankType, so a
            ' change made through the interface skips the equality check and raises no change
            ' notifications. CType also accepts any Integer, including one that matches no named
            ' EnumTankType member.
            Me._fTankType = CType(value, EnumTankType)
        End Set
    End Property

    ''' <summary>
    ''' 指定所在的仓库
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rWarehouse))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <DBField(False, "", 255)>
    <ExportDataAttribute("{" & NameOf(rWarehouse) & "}", EMExportDataAttribute.emString)>
    Public Property fWarehouse As String Implements Contracts.TankMonitor.ITankConfig.fWarehouse
        Get
            Return Me._fWarehouse
        End Get
        Set(value As String)
            If Not String.Equals(Me._fWarehouse, value) Then
                Me.sendPropertyChanging()
                Me._fWarehouse = value
                Me.sendPropertyChanged(NameOf(Me.fWarehouse))
            End If
        End Set
    End Property

    ''' <summary>
    ''' 区域/土区
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rGroup))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <DBField(False, "", 255)>
    <ExportDataAttribute("{" & NameOf(rGroup) & "}", EMExportDataAttribute.emString)>
    Public Property fGroup As String Implements Contracts.TankMonitor.ITankConfig.fGroup
        Get
            Return Me._fGroup
        End Get
        Set(value As String)
            If Not String.Equals(Me._fGroup, value) Then
                Me.sendPropertyChanging()
                Me._fGroup = value
                Me.sendPropertyChanged(NameOf(Me.fGroup))
            End If
        End Set
    End Property

    ''' <summary>
    ''' 材料
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rMaterial))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <DBField(False, "", 255)>
    <ExportDataAttribute("{" & NameOf(rMaterial) & "}", EMExportDataAttribute.emString)>
    Public Property fMaterial As String Implements Contracts.TankMonitor.ITankConfig.fMaterial
        Get
            Return Me._fMaterial
        End Get
        Set(value As String)
            If Not String.Equals(Me._fMaterial, value) Then
                Me.sendPropertyChanging()
                Me._fMaterial = value
                Me.sendPropertyChanged(NameOf(Me.fMaterial))
            End If
        End Set
    End Property

    ''' <summary>
    ''' 容量
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rVolume))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <DBField()>
    <ExportDataAttribute("{" & NameOf(rVolume) & "}", EMExportDataAttribute.emNumber)>
    Public Property fVolume As Decimal Implements Contracts.TankMonitor.ITankConfig.fVolume
        Get
            Return Me._fVolume
        End Get
        Set(value As Decimal)
            If Me._fVolume <> value Then
                Me.sendPropertyChanging()
                Me._fVolume = value
                Me.sendPropertyChanged(NameOf(Me.fVolume))
            End If
        End Set
    End Property


    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rMaxSafeVolume))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <DBField()>
    <ExportDataAttribute("{" & NameOf(rMaxSafeVolume) & "}", EMExportDataAttribute.emNumber)>
    Public Property fMaxSafeVolume As Decimal Implements Contracts.TankMonitor.ITankConfig.fMaxSafeVolume
        Get
            Return Me._fMaxSafeVolume
        End Get
        Set(value As Decimal)
            If Me._fMaxSafeVolume <> value Then
                Me.sendPropertyChanging()
                Me._fMaxSafeVolume = value
                Me.sendPropertyChanged(NameOf(Me.fMaxSafeVolume))
            End If
        End Set
    End Property


    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rMinSafeVolume))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <DBField()>
    <ExportDataAttribute("{" & NameOf(rMinSafeVolume) & "}", EMExportDataAttribute.emNumber)>
    Public Property fMinSafeVolume As Decimal Implements Contracts.TankMonitor.ITankConfig.fMinSafeVolume
        Get
            Return Me._fMinSafeVolume
        End Get
        Set(value As Decimal)
            If Me._fMinSafeVolume <> value Then
                Me.sendPropertyChanging()
                Me._fMinSafeVolume = value
                Me.sendPropertyChanged(NameOf(Me.fMinSafeVolume))
            End If
        End Set
    End Property

    ''' <summary>
    ''' 罐状态
    ''' </summary>
    <DBField()>
    Public Property fStatus As StatusEnum Implements Contracts.TankMonitor.ITankConfig.fStatus
        Get
            ' mTankStatus is a read-only mirror of this value for the host-view interfaces, so
            ' both always agree.
            Return Me._fStatus
        End Get
        Set(value As StatusEnum)
            If Me._fStatus <> value Then
                Me.sendPropertyChanging()
                Me._fStatus = value
                Me.sendPropertyChanged(NameOf(Me.fStatus))
            End If
        End Set
    End Property

    ''' <summary>
    ''' There is no DBField attribute here, and Browsable(False) keeps the value out of property
    ''' grids. It is still exported and offered through ITankConfig, and the constructor starts it
    ''' as an empty string.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rTankShowName))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <Browsable(False)>
    <ExportDataAttribute("{" & NameOf(rTankShowName) & "}", EMExportDataAttribute.emString)>
    Public Property fTankShowName As String Implements Contracts.TankMonitor.ITankConfig.fTankShowName
        Get
            Return Me._fTankShowName
        End Get
        Set(value As String)
            If Not String.Equals(Me._fTankShowName, value) Then
                Me.sendPropertyChanging()
                Me._fTankShowName = value
                Me.sendPropertyChanged(NameOf(Me.fTankShowName))
            End If
        End Set
    End Property

    ''' <summary>
    ''' 产品信息
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rProductInfo))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <DBField()>
    <ExportDataAttribute("{" & NameOf(rProductInfo) & "}", EMExportDataAttribute.emString)>
    Public Property fProductGID As Guid Implements Contracts.TankMonitor.ITankConfig.fProductGID
        Get
            Return Me._fProductGID
        End Get
        Set(value As Guid)
            ' Object.Equals boxes both Guids and compares them with Guid's own equality, so the
            ' result matches a plain = test. Assigning Guid.Empty to a fresh instance raises
            ' nothing, because the constructor already set that value.
            If Not Object.Equals(Me._fProductGID, value) Then
                Me.sendPropertyChanging()
                Me._fProductGID = value
                Me.sendPropertyChanged(NameOf(Me.fProductGID))
            End If
        End Set
    End Property

    ''' <summary>
    ''' 参考温度
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rTemperature))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsProperty))>
    <DBField()>
    Public Property fRefTemperature As Decimal Implements Contracts.TankMonitor.ITankConfig.fRefTemperature
        Get
            Return Me._fRefTemperature
        End Get
        Set(value As Decimal)
            ' For example, on a new instance, assigning 20 raises no event because the field
            ' already holds 20, while assigning 15 raises both notices.
            If Me._fRefTemperature <> value Then
                Me.sendPropertyChanging()
                Me._fRefTemperature = value
                Me.sendPropertyChanged(NameOf(Me.fRefTemperature))
            End If
        End Set
    End Property

    ''' <summary>
    ''' 是否有水
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rHaveWater))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <DBField()>
    <ExportDataAttribute("{" & NameOf(rHaveWater) & "}", EMExportDataAttribute.emBool)>
    Public Property fHaveWater As Boolean Implements Contracts.TankMonitor.ITankConfig.fHaveWater
        Get
            Return Me._fHaveWater
        End Get
        Set(value As Boolean)
            If Me._fHaveWater <> value Then
                Me.sendPropertyChanging()
                Me._fHaveWater = value
                Me.sendPropertyChanged(NameOf(Me.fHaveWater))
            End If
        End Set
    End Property

    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rWaterAbove))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <DBField()>
    <ExportDataAttribute("{" & NameOf(rWaterAbove) & "}", EMExportDataAttribute.emBool)>
    Public Property fWaterAbove As Boolean Implements Contracts.TankMonitor.ITankConfig.fWaterAbove
        Get
            Return Me._fWaterAbove
        End Get
        Set(value As Boolean)
            If Me._fWaterAbove <> value Then
                Me.sendPropertyChanging()
                Me._fWaterAbove = value
                Me.sendPropertyChanged(NameOf(Me.fWaterAbove))
            End If
        End Set
    End Property

    ''' <summary>
    ''' 是否计算空间体积
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rCalcVapour))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <DBField()>
    <ExportDataAttribute("{" & NameOf(rCalcVapour) & "}", EMExportDataAttribute.emBool)>
    Public Property fCalcVapour As Boolean Implements Contracts.TankMonitor.ITankConfig.fCalcVapour
        Get
            Return Me._fCalcVapour
        End Get
        Set(value As Boolean)
            If Me._fCalcVapour <> value Then
                Me.sendPropertyChanging()
                Me._fCalcVapour = value
                Me.sendPropertyChanged(NameOf(Me.fCalcVapour))
            End If
        End Set
    End Property


    ''' <summary>
    ''' 修正体积是否计算油罐壁体积
    ''' </summary>
    <Browsable(False)>
    <ExportDataAttribute("{" & NameOf(rCalTankShell) & "}", EMExportDataAttribute.emBool)>
    Public Property fCalTankShell As Boolean Implements Contracts.TankMonitor.ITankConfig.fCalTankShell
        Get
            ' This switch and the two numeric settings that follow carry no DBField attribute,
            ' unlike the floating-roof group after them. They are hidden from grids but still
            ' exported and exposed through ITankConfig.
            Return Me._fCalTankShell
        End Get
        Set(value As Boolean)
            If Me._fCalTankShell <> value Then
                Me.sendPropertyChanging()
                Me._fCalTankShell = value
                Me.sendPropertyChanged(NameOf(Me.fCalTankShell))
            End If
        End Set
    End Property


    ''' <summary>
    ''' 罐壁温度修正百分比
    ''' </summary>
    <Browsable(False)>
    <ExportDataAttribute("{" & NameOf(rGuanBiTemperatureRevise) & "}", EMExportDataAttribute.emNumber)>
    Public Property fGuanBiTemperatureRevise As Decimal Implements Contracts.TankMonitor.ITankConfig.fGuanBiTemperatureRevise
        Get
            Return Me._fGuanBiTemperatureRevise
        End Get
        Set(value As Decimal)
            If Me._fGuanBiTemperatureRevise <> value Then
                Me.sendPropertyChanging()
                Me._fGuanBiTemperatureRevise = value
                Me.sendPropertyChanged(NameOf(Me.fGuanBiTemperatureRevise))
            End If
        End Set
    End Property


    ''' <summary>
    ''' 热膨胀系数
    ''' </summary>
    <Browsable(False)>
    <ExportDataAttribute("{" & NameOf(rHeatExpansionCoefficient) & "}", EMExportDataAttribute.emNumber)>
    Public Property fHeatExpansionCoefficient As Decimal Implements Contracts.TankMonitor.ITankConfig.fHeatExpansionCoefficient
        Get
            Return Me._fHeatExpansionCoefficient
        End Get
        Set(value As Decimal)
            If Me._fHeatExpansionCoefficient <> value Then
                Me.sendPropertyChanging()
                Me._fHeatExpansionCoefficient = value
                Me.sendPropertyChanged(NameOf(Me.fHeatExpansionCoefficient))
            End If
        End Set
    End Property


    ''' <summary>
    ''' 浮顶罐的重量
    ''' </summary>
    <Browsable(False)>
    <ExportDataAttribute("{" & NameOf(rFuDingWeight) & "}", EMExportDataAttribute.emNumber)>
    <DBField()>
    Public Property fFuDingWeight As Decimal Implements Contracts.TankMonitor.ITankConfig.fFuDingWeight
        Get
            Return Me._fFuDingWeight
        End Get
        Set(value As Decimal)
            If Me._fFuDingWeight <> value Then
                Me.sendPropertyChanging()
                Me._fFuDingWeight = value
                Me.sendPropertyChanged(NameOf(Me.fFuDingWeight))
            End If
        End Set
    End Property

    ''' <summary>
    ''' 支撑高度
    ''' </summary>
    <Browsable(False)>
    <ExportDataAttribute("{" & NameOf(rZhiChengHeight) & "}", EMExportDataAttribute.emNumber)>
    <DBField()>
    Public Property fFuDingZhiChengHeight As Decimal Implements Contracts.TankMonitor.ITankConfig.fFuDingZhiChengHeight
        Get
            Return Me._fFuDingZhiChengHeight
        End Get
        Set(value As Decimal)
            If Me._fFuDingZhiChengHeight <> value Then
                Me.sendPropertyChanging()
                Me._fFuDingZhiChengHeight = value
                Me.sendPropertyChanged(NameOf(Me.fFuDingZhiChengHeight))
            End If
        End Set
    End Property


    ''' <summary>
    ''' 是否按重量计算
    ''' </summary>
    <Browsable(False)>
    <ExportDataAttribute("{" & NameOf(rFloatTrayCalcByWeight) & "}", EMExportDataAttribute.emBool)>
    <DBField()>
    Public Property fFloatTrayCalcByWeight As Boolean Implements Contracts.TankMonitor.ITankConfig.fFloatTrayCalcByWeight

    ''' <summary>
    ''' 开始浮动高度
    ''' </summary>
    <Browsable(False)>
    <ExportDataAttribute("{" & NameOf(rFuDingBeginHeight) & "}", EMExportDataAttribute.emNumber)>
    <DBField()>
    Public Property fFuDingBeginHeight As Decimal Implements Contracts.TankMonitor.ITankConfig.fFuDingBeginHeight
        Get
            Return Me._fFuDingBeginHeight
        End Get
        Set(value As Decimal)
            If Me._fFuDingBeginHeight <> value Then
                Me.sendPropertyChanging()
                Me._fFuDingBeginHeight = value
                Me.sendPropertyChanged(NameOf(Me.fFuDingBeginHeight))
            End If
        End Set
    End Property


    ''' <summary>
    ''' 不测区域1上界
    ''' </summary>
    <Browsable(False)>
    <ExportDataAttribute("{" & NameOf(rNotMeasure1H) & "}", EMExportDataAttribute.emNumber)>
    <DBField()>
    Public Property fNotMeasure1H As Decimal Implements Contracts.TankMonitor.ITankConfig.fNotMeasure1H
        Get
            ' Each bound of this region is stored exactly as given, and neither setter compares it
            ' with the other. Keeping fNotMeasure1L below fNotMeasure1H is left to whoever assigns
            ' them.
            Return Me._fNotMeasure1H
        End Get
        Set(value As Decimal)
            If Me._fNotMeasure1H <> value Then
                Me.sendPropertyChanging()
                Me._fNotMeasure1H = value
                Me.sendPropertyChanged(NameOf(Me.fNotMeasure1H))
            End If
        End Set
    End Property

    ''' <summary>
    ''' 不测区域1下界
    ''' </summary>
    <Browsable(False)>
    <ExportDataAttribute("{" & NameOf(rNotMeasure1L) & "}", EMExportDataAttribute.emNumber)>
    <DBField()>
    Public Property fNotMeasure1L As Decimal Implements Contracts.TankMonitor.ITankConfig.fNotMeasure1L
        Get
            Return Me._fNotMeasure1L
        End Get
        Set(value As Decimal)
            If Me._fNotMeasure1L <> value Then
                Me.sendPropertyChanging()
                Me._fNotMeasure1L = value
                Me.sendPropertyChanged(NameOf(Me.fNotMeasure1L))
            End If
        End Set
    End Property

    ''' <summary>
    ''' 不测区域2上界
    ''' </summary>
    <Browsable(False)>
    <ExportDataAttribute("{" & NameOf(rNotMeasure2H) & "}", EMExportDataAttribute.emNumber)>
    Public Property fNotMeasure2H As Decimal Implements Contracts.TankMonitor.ITankConfig.fNotMeasure2H
        Get
            ' The second region's bounds carry no DBField attribute, unlike the first region's,
            ' and otherwise follow the same unchecked guard-and-notify pattern.
            Return Me._fNotMeasure2H
        End Get
        Set(value As Decimal)
            If Me._fNotMeasure2H <> value Then
                Me.sendPropertyChanging()
                Me._fNotMeasure2H = value
                Me.sendPropertyChanged(NameOf(Me.fNotMeasure2H))
            End If
        End Set
    End Property


    ''' <summary>
    ''' 不测区域2下界
    ''' </summary>
    <Browsable(False)>
    <ExportDataAttribute("{" & NameOf(rNotMeasure2L) & "}", EMExportDataAttribute.emNumber)>
    Public Property fNotMeasure2L As Decimal Implements Contracts.TankMonitor.ITankConfig.fNotMeasure2L
        Get
            Return Me._fNotMeasure2L
        End Get
        Set(value As Decimal)
            If Me._fNotMeasure2L <> value Then
                Me.sendPropertyChanging()
                Me._fNotMeasure2L = value
                Me.sendPropertyChanged(NameOf(Me.fNotMeasure2L))
            End If
        End Set
    End Property


    ''' <summary>
    ''' 百分之多少杂志
    ''' </summary>
    <Browsable(False)>
    <ExportDataAttribute("{" & NameOf(rImpurityRate) & "}", EMExportDataAttribute.emNumber)>
    <DBField()>
    Public Property fImpurityRate As Decimal Implements Contracts.TankMonitor.ITankConfig.fImpurityRate
        Get
            Return Me._fImpurityRate
        End Get
        Set(value As Decimal)
            If Me._fImpurityRate <> value Then
                Me.sendPropertyChanging()
                Me._fImpurityRate = value
                Me.sendPropertyChanged(NameOf(Me.fImpurityRate))
            End If
        End Set
    End Property


    ''' <summary>
    ''' 通过标罐系数确定车上量
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rComputerWithTable))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <Browsable(False)>
    <ExportDataAttribute("{" & NameOf(rComputerWithTable) & "}", EMExportDataAttribute.emBool)>
    <DBField()>
    Public Property fComputerWithTable As Boolean Implements Contracts.TankMonitor.ITankConfig.fComputerWithTable
        Get
            ' This flag is hidden from grids by Browsable(False) even though it also has
            ' display-name and category attributes. It is stored and exported as a boolean.
            Return Me._fComputerWithTable
        End Get
        Set(value As Boolean)
            If Me._fComputerWithTable <> value Then
                Me.sendPropertyChanging()
                Me._fComputerWithTable = value
                Me.sendPropertyChanged(NameOf(Me.fComputerWithTable))
            End If
        End Set
    End Property

    ''' <summary>
    ''' 卧罐，球罐半径
    ''' </summary>
    <Browsable(False)>
    <ExportDataAttribute("{" & NameOf(rBallTankRadii) & "}", EMExportDataAttribute.emNumber)>
    <DBField()>
    Public Property fBallTankRadii As Decimal Implements Contracts.TankMonitor.ITankConfig.fBallTankRadii
        Get
            Return Me._fBallTankRadii
        End Get
        Set(value As Decimal)
            If Me._fBallTankRadii <> value Then
                Me.sendPropertyChanging()
                Me._fBallTankRadii = value
                Me.sendPropertyChanged(NameOf(Me.fBallTankRadii))
            End If
        End Set
    End Property


    ''' <summary>
    ''' 零点位置
    ''' </summary>
    <Browsable(False)>
    <ExportDataAttribute("{" & NameOf(rZeroLocation) & "}", EMExportDataAttribute.emNumber)>
    <DBField()>
    Public Property fZeroLocation As Decimal Implements Contracts.TankMonitor.ITankConfig.fZeroLocation
        Get
            Return Me._fZeroLocation
        End Get
        Set(value As Decimal)
            If Me._fZeroLocation <> value Then
                Me.sendPropertyChanging()
                Me._fZeroLocation = value
                Me.sendPropertyChanged(NameOf(Me.fZeroLocation))
            End If
        End Set
    End Property

    ''' <summary>
    ''' 空车体积
    ''' </summary>
    <Browsable(False)>
    <ExportDataAttribute("{" & NameOf(rEmptyVolume) & "}", EMExportDataAttribute.emNumber)>
    <DBField()>
    Public Property fEmptyVolume As Decimal Implements Contracts.TankMonitor.ITankConfig.fEmptyVolume
        Get
            Return Me._fEmptyVolume
        End Get
        Set(value As Decimal)
            If Me._fEmptyVolume <> value Then
                Me.sendPropertyChanging()
                Me._fEmptyVolume = value
                Me.sendPropertyChanged(NameOf(Me.fEmptyVolume))
            End If
        End Set
    End Property

    ''' <summary>
    ''' The run state starts at EnumTankWorkState.Still. A new tank therefore reports Still, and
    ''' mRunStateSetText shows Still's description until the state is changed.
    ''' </summary>
    Private _RunStateSet As EnumTankWorkState = EnumTankWorkState.Still

    ''' <summary>
    ''' This is one of the four members here marked JsonProperty, so it travels in JSON. It is also
    ''' stored and exported as a number.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rRunStateSet))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <Browsable(False)>
    <ExportDataAttribute("{" & NameOf(rRunStateSet) & "}", EMExportDataAttribute.emNumber)>
    <DBField()>
    <JsonProperty>
    Public Property fRunStateSet As EnumTankWorkState
        Get
            Return Me._RunStateSet
        End Get
        Set(value As EnumTankWorkState)
            If (Me._RunStateSet <> value) Then
                Me.sendPropertyChanging()
                Me._RunStateSet = value
                Me.sendPropertyChanged(NameOf(Me.fRunStateSet))
            End If
        End Set
    End Property
    ''' <summary>
    ''' This is the Integer view required by ITankConfig, converting to and from EnumTankWorkState.
    ''' </summary>
    Private Property ITankConfig_fRunStateSet As Integer Implements Contracts.TankMonitor.ITankConfig.fRunStateSet
        Get
            Return CType(Me.fRunStateSet, Integer)
        End Get
        Set(value As Integer)
            ' Unlike the interface setter for fTankType, this one goes through the public
            ' property, so the equality guard and both notifications apply. Setting 2 when the
            ' state already converts to 2 raises nothing.
            Me.fRunStateSet = CType(value, DalnoLix.ShareModule.EnumTankWorkState)
        End Set
    End Property

    ''' <summary>
    '''  运行状态 NMM,
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rHasRunStateSet))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    Public ReadOnly Property mRunStateSetText As System.String Implements Contracts.TankMonitor.ITankConfig.mRunStateSetText
        Get
            ' The description is looked up again from the current run state on every read, so it
            ' never lags behind fRunStateSet. No change notice is ever raised under this
            ' property's own name, because fRunStateSet announces only itself.
            Return ShareEnumProvider.getValueDescription(Me.fRunStateSet)
        End Get
    End Property



    ''' <summary>
    ''' 启用静压罐外部伺服密度测量的P3液位阀值，使用HIMS间接计算获取密度(仅对HIMS预处理算法做出改变)
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rUseServoDensityLevel))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <Browsable(False)>
    <ExportDataAttribute("{" & NameOf(rUseServoDensityLevel) & "}", EMExportDataAttribute.emNumber)>
    <Category(NameOf(CategoryForTankMonitor))>
    Public Property mUseServoDensityLevel As Decimal = 3500 Implements Contracts.TankMonitor.ITankConfig.mUseServoDensityLevel

    ''' <summary>
    ''' Every assignment also overwrites mTempEnableMixDensity with the same value, with no equality
    ''' check and no notifications. For example, if the stored flag is True and a view has set the
    ''' temporary copy to False, assigning True again puts the copy back to True. fAutoConversion,
    ''' by contrast, copies only on a real change.
    ''' </summary>
    Public Property mEnableMixDensity As Boolean Implements Contracts.TankMonitor.ITankConfig.mEnableMixDensity
        Get
            Return Me._EnableMixDensity
        End Get
        Set(value As Boolean)
            Me._EnableMixDensity = value
            Me.mTempEnableMixDensity = value '给实时赋值
        End Set
    End Property
    ''' <summary>
    ''' This backing field has no DBField or JsonProperty, so this class does nothing to persist or
    ''' serialize it.
    ''' </summary>
    Private _EnableMixDensity As Boolean = False

    ''' <summary>
    ''' 精确计算界面之前，临时赋给 View 的值
    ''' </summary>
    <Browsable(False)>
    Public Property mTempEnableMixDensity As Boolean = False Implements Contracts.TankMonitor.ITankConfig.mTempEnableMixDensity

    ''' <summary>
    ''' 静压罐P1_P2偏移量
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rP1Offset))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <Category(NameOf(CategoryForTankMonitor))>
    Public Property mP1Offset As Decimal = 0.0D Implements Contracts.TankMonitor.ITankConfig.mP1Offset

    ''' <summary>
    ''' 静压罐P2_P3偏移量
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rP2Offset))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <Category(NameOf(CategoryForTankMonitor))>
    Public Property mP2Offset As Decimal = 0.0D Implements Contracts.TankMonitor.ITankConfig.mP2Offset

    ''' <summary>
    ''' 保留 
    ''' </summary>
    <Category(NameOf(CategoryForTankMonitor))>
    Public Property mP3Offset As Decimal = 0.0D Implements Contracts.TankMonitor.ITankConfig.mP3Offset

    ''' <summary>
    ''' This setting and the other auto-implemented settings below are declared with starting
    ''' values. Their assignments go straight to hidden backing fields, so unlike the fXxx
    ''' properties they raise no change notices and skip no equal values.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rTankHIMSFluctuationFilter))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <Category(NameOf(CategoryForTankMonitor))>
    Public Property mHIMSFluctuationFilter As Boolean = False Implements Contracts.TankMonitor.ITankConfig.mHIMSFluctuationFilter

    ''' <summary>
    ''' The scale starts at 10, and any Integer is stored as given.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rHIMSFilterScale))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <Category(NameOf(CategoryForTankMonitor))>
    Public Property mHIMSFilterScale As Integer = 10 Implements Contracts.TankMonitor.ITankConfig.mHIMSFilterScale

    ''' <summary>
    ''' This setting has display and category attributes but, unlike its neighbours, no
    ''' Category(CategoryForTankMonitor) attribute.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rAutoCreateTask))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    Public Property mAutoCreateTask As Boolean = False Implements Contracts.TankMonitor.ITankConfig.mAutoCreateTask

    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rStillMonitorEnable))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <Category(NameOf(CategoryForTankMonitor))>
    Public Property mEnableStillMonitor As Boolean = False Implements Contracts.TankMonitor.ITankConfig.mEnableStillMonitor

    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rFlowMonitorForInEnable))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <Category(NameOf(CategoryForTankMonitor))>
    Public Property mEnableFlowMonitorForIn As Boolean = False Implements Contracts.TankMonitor.ITankConfig.mEnableFlowMonitorForIn

    ''' <summary>
    ''' This minute count starts at 10 and pairs with mEnableFlowMonitorForIn. It is a separate
    ''' value from noFlowMinuteForInAutoChangeToStill, which starts at 20, so changing one leaves
    ''' the other as it was.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rFlowMinuteForInMonitor))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <Category(NameOf(CategoryForTankMonitor))>
    Public Property mNoFlowMinuteForIn As Integer = 10 Implements Contracts.TankMonitor.ITankConfig.mNoFlowMinuteForIn

    ''' <summary>
    ''' 长时间无卸车流速自动转为静置
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rAutoChangeToStillWhenLongTimeNoFlow))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <Category(NameOf(CategoryForTankMonitor))>
    Public Property inAutoChangeToStillWhenLongTimeNoFlow As Boolean = False Implements Contracts.TankMonitor.ITankConfig.inAutoChangeToStillWhenLongTimeNoFlow


    ''' <summary>
    ''' This value pairs with inAutoChangeToStillWhenLongTimeNoFlow and starts at 20. It shares its
    ''' display-name resource with mNoFlowMinuteForIn but is stored separately.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rFlowMinuteForInMonitor))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <Category(NameOf(CategoryForTankMonitor))>
    Public Property noFlowMinuteForInAutoChangeToStill As Integer = 20 Implements Contracts.TankMonitor.ITankConfig.noFlowMinuteForInAutoChangeToStill


    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rFlowMonitorForOutEnable))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <Category(NameOf(CategoryForTankMonitor))>
    Public Property mEnableFlowMonitorForOut As Boolean = False Implements Contracts.TankMonitor.ITankConfig.mEnableFlowMonitorForOut


    ''' <summary>
    ''' This is the outbound counterpart of mNoFlowMinuteForIn. It starts at 30, while the inbound
    ''' value starts at 10.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rFlowMinuteForOutMonitor))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <Category(NameOf(CategoryForTankMonitor))>
    Public Property mNoFlowMinuteForOut As Integer = 30 Implements Contracts.TankMonitor.ITankConfig.mNoFlowMinuteForOut

    ''' <summary>
    ''' 长时间无卸车流速自动转为静置
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rAutoChangeToStillWhenLongTimeNoFlow))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <Category(NameOf(CategoryForTankMonitor))>
    Public Property outAutoChangeToStillWhenLongTimeNoFlow As Boolean = False Implements Contracts.TankMonitor.ITankConfig.outAutoChangeToStillWhenLongTimeNoFlow


    ''' <summary>
    ''' This value pairs with outAutoChangeToStillWhenLongTimeNoFlow and starts at 20, independently
    ''' of mNoFlowMinuteForOut.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rFlowMinuteForOutMonitor))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <Category(NameOf(CategoryForTankMonitor))>
    Public Property noFlowMinuteForOutAutoChangeToStill As Integer = 20 Implements Contracts.TankMonitor.ITankConfig.noFlowMinuteForOutAutoChangeToStill

    ''' <summary>创建转入到数据库任务的时候，通知到用户</summary>
    <Browsable(False)>
    Public Property notificationUserBeginInput As Boolean Implements Contracts.TankMonitor.ITankConfig.notificationUserBeginInput

    ''' <summary>创建转出到数据库任务的时候，通知到用户</summary>
    <Browsable(False)>
    Public Property notificationUserBeginOutput As Boolean Implements Contracts.TankMonitor.ITankConfig.notificationUserBeginOutput

    ''' <summary>创建转入到数据库任务的时候，强制用户确定</summary>
    <Browsable(False)>
    Public Property forceUserVerifyInput As Boolean Implements Contracts.TankMonitor.ITankConfig.forceUserVerifyInput

    ''' <summary>创建转出到数据库任务的时候，强制用户确定</summary>
    <Browsable(False)>
    Public Property forceUserVerifyOutput As Boolean Implements Contracts.TankMonitor.ITankConfig.forceUserVerifyOutput

    ''' <summary>清空加锁，用户设置限制了罐不能清空</summary>
    <Browsable(False)>
    Public Property emptyLock As Boolean Implements Contracts.TankMonitor.ITankConfigInfoHostView.emptyLock, DalnoLix.HostSide.ITankConfigInfoHostView.emptyLock

    ''' <summary>
    ''' This is a plain public field beside emptyLock. Reads and writes are not routed through any
    ''' property, so they raise no notifications, and nothing in this class copies it to or from
    ''' emptyLock.
    ''' </summary>
    Public emptyLockHold As Boolean

    ''' <summary>达到罐自定义液位时，自动清空加锁</summary>
    <Browsable(False)>
    Public Property autoEmptyLockByUnderLowLevel As Boolean Implements Contracts.TankMonitor.ITankConfig.autoEmptyLockByUnderLowLevel

    ''' <summary>达到罐自定义液位时，自动清空加锁</summary>
    <Browsable(False)>
    Public Property underTheLevelAutoEmptyLock As Nullable(Of Decimal) Implements Contracts.TankMonitor.ITankConfig.underTheLevelAutoEmptyLock

    ''' <summary>
    ''' These flow-calculation settings return their starting values (30, 30, False, 70 and 30, in
    ''' order) until they are assigned. They are hidden from grids and only pass through
    ''' ITankConfig.
    ''' </summary>
    <Browsable(False)>
    Public Property mCalcFlowGap As Integer = 30 Implements Contracts.TankMonitor.ITankConfig.mCalcFlowGap

    <Browsable(False)>
    Public Property flowStableSecond As Integer = 30 Implements Contracts.TankMonitor.ITankConfig.flowStableSecond


    <Browsable(False)>
    Public Property mStaticRateForFlow As Boolean = False Implements Contracts.TankMonitor.ITankConfig.mStaticRateForFlow

    ''' <summary>
    ''' This rate starts at 70 and is independent of mHistoryFlowRate below, which starts at 30.
    ''' Neither setter checks any relation between the two.
    ''' </summary>
    <Browsable(False)>
    Public Property mRealFlowRate As Decimal = 70 Implements Contracts.TankMonitor.ITankConfig.mRealFlowRate


    <Browsable(False)>
    Public Property mHistoryFlowRate As Decimal = 30 Implements Contracts.TankMonitor.ITankConfig.mHistoryFlowRate


    ''' <summary>
    ''' The setter of this stored flag also keeps the public working copy mTempAutoConversion in
    ''' step, but only when the stored value actually changes.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rAutoConversion))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <ExportData(NameOf(rAutoConversion), EMExportDataAttribute.emBool)>
    <DBField()>
    Public Property fAutoConversion As Boolean Implements Contracts.TankMonitor.ITankConfig.fAutoConversion
        Get
            Return Me._fAutoConversion
        End Get
        Set(value As Boolean)
            If (Me._fAutoConversion <> value) Then
                Me.sendPropertyChanging()
                Me._fAutoConversion = value
                ' The copy is made only inside the guard. For example, suppose fAutoConversion is
                ' True and a view sets mTempAutoConversion to False. Assigning True again then
                ' leaves the copy False, while assigning False updates both fields.
                Me.mTempAutoConversion = value '赋值
                Me.sendPropertyChanged(NameOf(Me.fAutoConversion))
            End If
        End Set
    End Property
    ''' <summary>
    ''' This backing field starts at False, so a new tank has automatic conversion off and the
    ''' working copy is False too.
    ''' </summary>
    Private _fAutoConversion As Boolean

    ''' <summary>
    ''' This is the working copy used by views. Writing it never reaches fAutoConversion, and it is
    ''' overwritten whenever fAutoConversion really changes.
    ''' </summary>
    Public mTempAutoConversion As Boolean


    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rCalcByDCF))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <ExportData(NameOf(rCalcByDCF), EMExportDataAttribute.emBool)>
    <DBField()>
    Public Property fCalcByDCF As Boolean Implements Contracts.TankMonitor.ITankConfig.fCalcByDCF
        Get
            Return Me._fCalcByDCF
        End Get
        Set(value As Boolean)
            If (Me._fCalcByDCF <> value) Then
                Me.sendPropertyChanging()
                Me._fCalcByDCF = value
                Me.sendPropertyChanged(NameOf(Me.fCalcByDCF))
            End If
        End Set
    End Property
    Private _fCalcByDCF As Boolean

    ''' <summary>
    ''' The tank height carries only DBField: it has no display name, category or export attribute,
    ''' unlike the safe-height limits that follow.
    ''' </summary>
    <DBField()>
    Public Property fHeight As Decimal Implements Contracts.TankMonitor.ITankConfig.fHeight
        Get
            Return Me._fHeight
        End Get
        Set(value As Decimal)
            If Me._fHeight <> value Then
                Me.sendPropertyChanging()
                Me._fHeight = value
                Me.sendPropertyChanged(NameOf(Me.fHeight))
            End If
        End Set
    End Property

    ''' <summary>
    ''' 罐最大安全高度(液位)
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rMaxSafeHeight))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <DBField()>
    <ExportDataAttribute("{" & NameOf(rMaxSafeHeight) & "}", EMExportDataAttribute.emNumber)>
    Public Property fMaxSafeHeight As Decimal Implements Contracts.TankMonitor.ITankConfig.fMaxSafeHeight
        Get
            ' The setter stores any Decimal. Keeping the maximum safe height within fHeight and
            ' above fMinSafeHeight is up to the caller, because none of the three setters checks
            ' the others.
            Return Me._fMaxSafeHeight
        End Get
        Set(value As Decimal)
            If Me._fMaxSafeHeight <> value Then
                Me.sendPropertyChanging()
                Me._fMaxSafeHeight = value
                Me.sendPropertyChanged(NameOf(Me.fMaxSafeHeight))
            End If
        End Set
    End Property

    ''' <summary>
    ''' 罐最小安全高度(液位)
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rMinSafeHeight))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <DBField()>
    <ExportDataAttribute("{" & NameOf(rMinSafeHeight) & "}", EMExportDataAttribute.emNumber)>
    Public Property fMinSafeHeight As Decimal Implements Contracts.TankMonitor.ITankConfig.fMinSafeHeight
        Get
            ' As with the maximum, the setter stores any Decimal without comparing it with
            ' fMaxSafeHeight or fHeight.
            Return Me._fMinSafeHeight
        End Get
        Set(value As Decimal)
            If Me._fMinSafeHeight <> value Then
                Me.sendPropertyChanging()
                Me._fMinSafeHeight = value
                Me.sendPropertyChanged(NameOf(Me.fMinSafeHeight))
            End If
        End Set
    End Property

    ''' <summary>
    ''' These flow limits carry no attributes at all, so they are not marked for storage, export or
    ''' display here. They are reachable only through code and ITankConfig.
    ''' </summary>
    Public Property fMinVolumeFlow As Decimal Implements Contracts.TankMonitor.ITankConfig.fMinVolumeFlow
        Get
            Return Me._fMinVolumeFlow
        End Get
        Set(value As Decimal)
            If Me._fMinVolumeFlow <> value Then
                Me.sendPropertyChanging()
                Me._fMinVolumeFlow = value
                Me.sendPropertyChanged(NameOf(Me.fMinVolumeFlow))
            End If
        End Set
    End Property

    Public Property fMaxVolumeFlow As Decimal Implements Contracts.TankMonitor.ITankConfig.fMaxVolumeFlow
        Get
            Return Me._fMaxVolumeFlow
        End Get
        Set(value As Decimal)
            If Me._fMaxVolumeFlow <> value Then
                Me.sendPropertyChanging()
                Me._fMaxVolumeFlow = value
                Me.sendPropertyChanged(NameOf(Me.fMaxVolumeFlow))
            End If
        End Set
    End Property

    ''' <summary>
    ''' These are the starting values returned by the level-flow and weight-flow limits below until
    ''' they are assigned. Each minimum and maximum pair is stored independently.
    ''' </summary>
    Private _fMaxLevelFlow As Decimal = 100000
    Private _fMinLevelFlow As Decimal = 200
    Private _fMaxWeightFlow As Decimal = 10000
    Private _fMinWeightFlow As Decimal = 10

    Public Property fMaxLevelFlow As Decimal Implements Contracts.TankMonitor.ITankConfig.fMaxLevelFlow
        Get
            Return Me._fMaxLevelFlow
        End Get
        Set(value As Decimal)
            If Me._fMaxLevelFlow <> value Then
                Me.sendPropertyChanging()
                Me._fMaxLevelFlow = value
                Me.sendPropertyChanged(NameOf(Me.fMaxLevelFlow))
            End If
        End Set
    End Property

    Public Property fMinLevelFlow As Decimal Implements Contracts.TankMonitor.ITankConfig.fMinLevelFlow
        Get
            Return Me._fMinLevelFlow
        End Get
        Set(value As Decimal)
            If Me._fMinLevelFlow <> value Then
                Me.sendPropertyChanging()
                Me._fMinLevelFlow = value
                Me.sendPropertyChanged(NameOf(Me.fMinLevelFlow))
            End If
        End Set
    End Property

    Public Property fMaxWeightFlow As Decimal Implements Contracts.TankMonitor.ITankConfig.fMaxWeightFlow
        Get
            Return Me._fMaxWeightFlow
        End Get
        Set(value As Decimal)
            If Me._fMaxWeightFlow <> value Then
                Me.sendPropertyChanging()
                Me._fMaxWeightFlow = value
                Me.sendPropertyChanged(NameOf(Me.fMaxWeightFlow))
            End If
        End Set
    End Property

    Public Property fMinWeightFlow As Decimal Implements Contracts.TankMonitor.ITankConfig.fMinWeightFlow
        Get
            Return Me._fMinWeightFlow
        End Get
        Set(value As Decimal)
            If Me._fMinWeightFlow <> value Then
                Me.sendPropertyChanging()
                Me._fMinWeightFlow = value
                Me.sendPropertyChanged(NameOf(Me.fMinWeightFlow))
            End If
        End Set
    End Property

    ''' <summary>
    ''' The setter stores any value. Keeping the minimum at or below fMaxTemperature is left to the
    ''' caller, and a new tank starts with the range -100 to 80.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rMinTemperature))>
    <ExportData(NameOf(rMinTemperature), EMExportDataAttribute.emNumber)>
    <DBField()>
    Public Property fMinTemperature As Decimal Implements Contracts.TankMonitor.ITankConfig.fMinTemperature
        Get
            Return Me._fMinTemperature
        End Get
        Set(value As Decimal)
            If Me._fMinTemperature <> value Then
                Me.sendPropertyChanging()
                Me._fMinTemperature = value
                Me.sendPropertyChanged(NameOf(Me.fMinTemperature))
            End If
        End Set
    End Property

    ''' <summary>
    ''' This is the upper end of the temperature range. It starts at 80 and is not compared with
    ''' fMinTemperature.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rMaxTemperature))>
    <ExportData(NameOf(rMaxTemperature), EMExportDataAttribute.emNumber)>
    <DBField()>
    Public Property fMaxTemperature As Decimal Implements Contracts.TankMonitor.ITankConfig.fMaxTemperature
        Get
            Return Me._fMaxTemperature
        End Get
        Set(value As Decimal)
            If Me._fMaxTemperature <> value Then
                Me.sendPropertyChanging()
                Me._fMaxTemperature = value
                Me.sendPropertyChanged(NameOf(Me.fMaxTemperature))
            End If
        End Set
    End Property

    ''' <summary>
    ''' This flag is stored alongside fCalcByDCF. Each has its own backing field, and neither setter
    ''' changes the other.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rCalcByVCF))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <ExportData(NameOf(rCalcByVCF), EMExportDataAttribute.emBool)>
    <DBField()>
    Public Property fCalcByVCF As Boolean Implements Contracts.TankMonitor.ITankConfig.fCalcByVCF
        Get
            Return Me._fCalcByVCF
        End Get
        Set(value As Boolean)
            If (Me._fCalcByVCF <> value) Then
                Me.sendPropertyChanging()
                Me._fCalcByVCF = value
                Me.sendPropertyChanged(NameOf(Me.fCalcByVCF))
            End If
        End Set
    End Property
    Private _fCalcByVCF As Boolean

    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rAirDensity))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <ExportData(NameOf(rAirDensity), EMExportDataAttribute.emNumber)>
    <DBField()>
    Public Property fAirDensity As Decimal Implements Contracts.TankMonitor.ITankConfig.fAirDensity
        Get
            ' The value starts at zero on a new instance, because neither an initializer nor the
            ' constructor gives it another value.
            Return Me._fAirDensity
        End Get
        Set(value As Decimal)
            If Me._fAirDensity <> value Then
                Me.sendPropertyChanging()
                Me._fAirDensity = value
                Me.sendPropertyChanged(NameOf(Me.fAirDensity))
            End If
        End Set
    End Property

    ''' <summary>
    ''' 备注
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rRemark))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <DBField()>
    <ExportDataAttribute("{" & NameOf(rRemark) & "}", EMExportDataAttribute.emString)>
    Public Property fRemark As String Implements Contracts.TankMonitor.ITankConfig.fRemark
        Get
            ' The remark starts as Nothing, not "", because the constructor does not initialise
            ' it. Its first assignment of "" is therefore a change and raises both notices.
            Return Me._fRemark
        End Get
        Set(value As String)
            If Not String.Equals(Me._fRemark, value) Then
                Me.sendPropertyChanging()
                Me._fRemark = value
                Me.sendPropertyChanged(NameOf(Me.fRemark))
            End If
        End Set
    End Property

    ''' <summary>
    ''' 创建人
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rCreator))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <DBField()>
    <ExportDataAttribute("{" & NameOf(rCreator) & "}", EMExportDataAttribute.emString)>
    Public Property fCreator As String Implements Contracts.TankMonitor.ITankConfig.fCreator
        Get
            ' The creator starts as Nothing, and nothing in this class fills it in. Callers must
            ' assign it.
            Return Me._fCreator
        End Get
        Set(value As String)
            If Not String.Equals(Me._fCreator, value) Then
                Me.sendPropertyChanging()
                Me._fCreator = value
                Me.sendPropertyChanged(NameOf(Me.fCreator))
            End If
        End Set
    End Property

    ''' <summary>
    ''' 创建时间
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rCreateTime))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <DBField()>
    <ExportDataAttribute("{" & NameOf(rCreateTime) & "}", EMExportDataAttribute.emDateTime)>
    Public Property fCreateTime As DateTime Implements Contracts.TankMonitor.ITankConfig.fCreateTime
        Get
            ' The constructor already set this value to the construction time. Loading a stored
            ' value through this setter replaces it and raises notices when the two times differ.
            Return Me._fCreateTime
        End Get
        Set(value As DateTime)
            If Me._fCreateTime <> value Then
                Me.sendPropertyChanging()
                Me._fCreateTime = value
                Me.sendPropertyChanged(NameOf(Me.fCreateTime))
            End If
        End Set
    End Property

    ''' <summary>
    ''' 修改人
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rUpdator))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <DBField()>
    <ExportDataAttribute("{" & NameOf(rUpdator) & "}", EMExportDataAttribute.emString)>
    Public Property fUpdator As String Implements Contracts.TankMonitor.ITankConfig.fUpdator
        Get
            ' Nothing in this class stamps the updater or the update time when other properties
            ' change. Both keep whatever value was last assigned.
            Return Me._fUpdator
        End Get
        Set(value As String)
            If Not String.Equals(Me._fUpdator, value) Then
                Me.sendPropertyChanging()
                Me._fUpdator = value
                Me.sendPropertyChanged(NameOf(Me.fUpdator))
            End If
        End Set
    End Property

    ''' <summary>
    ''' 修改时间
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rUpdateTime))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <DBField()>
    <ExportDataAttribute("{" & NameOf(rUpdateTime) & "}", EMExportDataAttribute.emDateTime)>
    Public Property fUpdateTime As DateTime Implements Contracts.TankMonitor.ITankConfig.fUpdateTime
        Get
            Return Me._fUpdateTime
        End Get
        Set(value As DateTime)
            If Me._fUpdateTime <> value Then
                Me.sendPropertyChanging()
                Me._fUpdateTime = value
                Me.sendPropertyChanged(NameOf(Me.fUpdateTime))
            End If
        End Set
    End Property

    ''' <summary>
    ''' This is auto-implemented with a starting value of False. It is exported and exposed but
    ''' carries no DBField, and its assignments raise no notices.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rNotHeatInsulation))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <Browsable(False)>
    <ExportDataAttribute("{" & NameOf(rNotHeatInsulation) & "}", EMExportDataAttribute.emBool)>
    Public Property fNotHeatInsulation As Boolean = False Implements Contracts.TankMonitor.ITankConfig.fNotHeatInsulation

    ''' <summary>
    ''' This is the single stored flag behind both temperature-source properties; mUseAmbientTem
    ''' below is only its negation.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rUseShellTem))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <Browsable(False)>
    <ExportDataAttribute("{" & NameOf(rUseShellTem) & "}", EMExportDataAttribute.emBool)>
    Public Property fUseShellTem As Boolean Implements Contracts.TankMonitor.ITankConfig.fUseShellTem

    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rUseAmbientTem))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <Browsable(False)>
    <ExportDataAttribute("{" & NameOf(rUseAmbientTem) & "}", EMExportDataAttribute.emBool)>
    Public Property mUseAmbientTem As Boolean Implements Contracts.TankMonitor.ITankConfig.mUseAmbientTem
        Get
            ' The ambient-temperature setting is defined as the opposite of fUseShellTem. A new
            ' instance, where fUseShellTem is False, reports True here.
            Return Not Me.fUseShellTem
        End Get
        Set(value As Boolean)
            ' For example, assigning True here sets fUseShellTem to False. Because fUseShellTem is
            ' auto-implemented, neither property raises a change notice.
            Me.fUseShellTem = Not (value)
        End Set
    End Property


    ''' <summary>
    ''' The version string is read from the extension object each time, and this class keeps no copy
    ''' of it.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rVolumeTableVersion))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    Public ReadOnly Property mVolumeTableVersion As String Implements Contracts.TankMonitor.ITankConfigInfoHostView.mVolumeTableVersion, DalnoLix.HostSide.ITankConfigInfoHostView.mVolumeTableVersion
        Get
            Return MyBase.mInnerExtend.mVolumeTableVersion
        End Get
    End Property

    Private Shared emptyChangingEventArgs As New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    ''' <summary>
    ''' One implementation serves both host-view interfaces. It always returns the current fStatus,
    ''' so it needs no separate storage or notification.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rTankStatus))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    Public ReadOnly Property mTankStatus() As StatusEnum Implements Contracts.TankMonitor.ITankConfigInfoHostView.mTankStatus, DalnoLix.HostSide.ITankConfigInfoHostView.mTankStatus
        Get
            Return Me.fStatus
        End Get
    End Property

    ''' <summary>
    ''' Reads and writes go straight through to the extension object's mHidden. No change notice is
    ''' raised from this class.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rTempHidden))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <Browsable(False)>
    Public Property mHidden As Boolean
        Get
            Return MyBase.mInnerExtend.mHidden
        End Get
        Set(value As Boolean)
            MyBase.mInnerExtend.mHidden = value
        End Set
    End Property

    ''' <summary>
    ''' This is a pass-through to the extension object's mInRepair, like mHidden, with no
    ''' notification of its own.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(rInRepair))>
    <SRCategory(GetType(RSTankGaugeEntity), NameOf(rsBaseData))>
    <Browsable(False)>
    Public Property mInRepair As Boolean
        Get
            Return MyBase.mInnerExtend.mInRepair
        End Get
        Set(value As Boolean)
            MyBase.mInnerExtend.mInRepair = value
        End Set
    End Property


    ''' <summary>
    ''' 用于比较排序
    ''' </summary>
    Public Function CompareTo(other As Config_Tank) As Integer Implements IComparable(Of Config_Tank).CompareTo
        ' Sorting is by fTankIndex alone: a tank with index 3 compares below one with index 7, and
        ' two tanks sharing an index compare as 0. The argument must not be Nothing, because its
        ' index is read directly.
        Return Me.fTankIndex.CompareTo(other.fTankIndex)
    End Function

    Public Overrides Function ToString() As String
        ' This relies on fTankName holding a string. The constructor starts it as "", so a fresh
        ' instance prints as an empty string.
        Return Me.fTankName.ToString
    End Function

    ''' <summary>
    ''' Reads a public property of the extension object by name and returns it wrapped in a success
    ''' or failure result, so callers do not have to handle exceptions. For example, asking for
    ''' "mHidden" with TValue Boolean returns success with the current flag, while an unknown name
    ''' returns a failure whose message contains that name.
    ''' </summary>
    Public Function getInnerExtendValue(Of TValue)(pKeyName As String) As ISuccessFailResult(Of TValue) Implements Contracts.TankMonitor.ITankConfig.getInnerExtendValue
        Try
            ' A name that is Nothing or "" returns a failure at once, before any reflection takes
            ' place. The message is built from a resource format with the parameter name and a
            ' fixed error-code string.
            If String.IsNullOrEmpty(pKeyName) Then
                Return SuccessFailResult(Of TValue).createFail(String.Format(My.Resources.Resources.rsCannotEmptyObjecWithErrCodetFmt, NameOf(pKeyName), "{4E7CCC3A-2414-4932-8770-8557AD1A6450}"))
            End If
            Dim o As New SuccessFailResult(Of TValue)
            ' The lookup uses the runtime type of the extension object, so properties of a more
            ' derived type are found too. Type.GetProperty with only a name matches public members
            ' case-sensitively, so "MHidden" does not find mHidden.
            Dim p As System.Reflection.PropertyInfo = MyBase.mInnerExtend.GetType().GetProperty(pKeyName)
            If p IsNot Nothing Then
                ' If the property's value cannot be converted to TValue, CType throws, and the
                ' Catch below turns the exception into an exception-fail result instead of letting
                ' it escape.
                Dim w As TValue = CType(p.GetValue(MyBase.mInnerExtend), TValue)
                ' This branch can only be taken when TValue is a reference or nullable type and
                ' the property holds Nothing. For a non-nullable value type such as Boolean the
                ' test is always False.
                If w Is Nothing Then
                    o.setFail(String.Format(My.Resources.RSTankGaugeEntity.rPropertyValueEmptyFmt, pKeyName))
                Else
                    o.setTrue(w)
                End If
            Else
                ' An unknown or misspelt name lands here. The result is a failure carrying the
                ' name, not an exception.
                o.setFail(String.Format(My.Resources.RSTankGaugeEntity.rAttributeDoNotExistFmt, pKeyName))
            End If
            Return o
        Catch ex As Exception
            ' Every other exception raised inside the Try, including one from the property getter
            ' itself, is returned through createExceptionFail, so the function itself does not
            ' throw.
            Return SuccessFailResult(Of TValue).createExceptionFail(ex)
        End Try
    End Function
End Class
