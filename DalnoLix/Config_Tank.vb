' Holds one storage tank's configuration as a database-mapped entity: identity, geometry, safety
' limits, calculation switches and the flow and level monitoring settings. Most persisted
' properties use one setter pattern. The setter compares the new value with its backing field, and
' only when they differ it calls SendPropertyChanging, stores the value, then calls
' SendPropertyChanged with the property name. SendPropertyChanged runs the inherited
' autoSetChanged before raising PropertyChanged. The monitoring settings and a few others use
' plain setters that skip all of this, while the key is kept in the base class's mGID. Instances
' sort by fTankIndex, clone through the inherited copyTo, and display as their tank name.
Imports System.ComponentModel
Imports Lorvinix.DBProxy
Imports Lorvinix.DBProxy.DBArmor
Imports System.Data.Linq
''' <summary>
''' The DBTable attribute ties this class to Base_Tank, and the Extend type argument binds it to
''' Config_Tank_Extend through EntityExtendAbleBase. Every property marked DBField below is part of
''' that mapping, while properties without the attribute (mRunStateSetText, mUseAmbientTem) and the
''' public emptyLockHold field carry no mapping attribute.
''' </summary>
<DBTable("Base_Tank", "")> _
Public Class Config_Tank
    Inherits EntityExtendAbleBase(Of Config_Tank_Extend)
    Implements INotifyPropertyChanging, INotifyPropertyChanged, IComparable(Of Config_Tank), ICloneable
    ''' <summary>
    ''' The six string fields start as "" so their getters, the String.Equals checks in their
    ''' setters and ToString see empty strings rather than Nothing. fRemark, fCreator and fUpdator
    ''' are not set here and stay Nothing until assigned. Field initializers such as _RunStateSet =
    ''' auto or _fMinVolumeFlow = 30 have already run when this body starts.
    ''' </summary>
    Public Sub New()
        _fTankName = ""
        _fProductName = ""
        _fWarehouse = ""
        _fGroup = ""
        _fMaterial = ""
        _fTankShowName = ""
        ' Read once per construction, so every new instance gets its own creation time. This
        ' includes the fresh object that Clone builds before copyTo runs on it.
        _fCreateTime = Date.Now
        ' _fStatus is an Integer behind a StatusEnum property, so the raw value 1 is stored here
        ' and converted to StatusEnum by the getter on each read.
        _fStatus = 1
    End Sub
    ''' <summary>
    ''' 主键
    ''' </summary>    
    <DBReadSubset("GIDKey"), DBKey(), DBField(mInsertOnly:=True), DBCondition("GIDKey")> _
    Public Property fGID() As Guid
        Get
            ' The key has no field of its own in this class; it reads and writes the base class's
            ' mGID, so base code using mGID and this property always agree on the value.
            Return MyBase.mGID
        End Get
        Set(ByVal value As Guid)
            ' Guids compare by value. Assigning a Guid equal to the current one raises neither
            ' event and does not reach autoSetChanged.
            If MyBase.mGID <> value Then
                SendPropertyChanging()
                MyBase.mGID = value
                SendPropertyChanged("fGID")
            End If
        End Set
    End Property
    ''' <summary>
    ''' 罐名称
    ''' </summary>    
    <DBUnique(), DBField(50, mAllowNull:=False)> _
    Public Property fTankName() As String
        Get
            Return _fTankName
        End Get
        Set(ByVal value As String)
            ' The shared String.Equals(String, String) overload accepts Nothing on either side.
            ' Nothing and "" are unequal, so assigning "" to a field holding Nothing (or the
            ' reverse) counts as a change and raises both notifications. Assigning "" to a field
            ' already holding "" raises nothing.
            If Not String.Equals(_fTankName, value) Then
                ' PropertyChanging is raised while the old value is still stored, and
                ' PropertyChanged only after the store. A changing handler that reads the property
                ' therefore still gets the old value, and a changed handler gets the new one.
                SendPropertyChanging()
                _fTankName = value
                SendPropertyChanged("fTankName")
            End If
        End Set
    End Property
    Private _fTankName As String
    ''' <summary>
    ''' 排列索引
    ''' </summary>    
    <DBField(), DBIndex(True), DBOrder(True)> _
    Public Property fTankIndex() As Integer
        Get
            Return _fTankIndex
        End Get
        Set(ByVal value As Integer)
            ' fTankIndex is the only value CompareTo looks at. Changing it does not reorder a list
            ' that was already sorted until that list is sorted again.
            If _fTankIndex <> value Then
                SendPropertyChanging()
                _fTankIndex = value
                SendPropertyChanged("fTankIndex")
            End If
        End Set
    End Property
    Private _fTankIndex As Integer
    ''' <summary>
    ''' 罐类型
    ''' </summary>   
    <DBField()> _
    Public Property fTankType() As EnumTankType
        Get
            ' The backing field is an Integer, so the getter and setter convert implicitly between
            ' EnumTankType and Integer. The comparison in the setter is numeric, and any integer
            ' stored in the field round-trips, named enum member or not.
            Return _fTankType
        End Get
        Set(ByVal value As EnumTankType)
            If _fTankType <> value Then
                SendPropertyChanging()
                _fTankType = value
                SendPropertyChanged("fTankType")
            End If
        End Set
    End Property
    Private _fTankType As Integer
    ''' <summary>
    ''' 所属仓库名称
    ''' </summary>    
    <DBField(50)> _
    Public Property fWarehouse() As String
        Get
            Return _fWarehouse
        End Get
        Set(ByVal value As String)
            ' The same String.Equals rule as fTankName applies: Nothing versus "" is treated as a
            ' change.
            If Not String.Equals(_fWarehouse, value) Then
                SendPropertyChanging()
                _fWarehouse = value
                SendPropertyChanged("fWarehouse")
            End If
        End Set
    End Property
    Private _fWarehouse As String
    ''' <summary>
    ''' 分组
    ''' </summary>    
    <DBField(150)> _
    Public Property fGroup() As String
        Get
            Return _fGroup
        End Get
        Set(ByVal value As String)
            If Not String.Equals(_fGroup, value) Then
                SendPropertyChanging()
                _fGroup = value
                SendPropertyChanged("fGroup")
            End If
        End Set
    End Property
    Private _fGroup As String
    ''' <summary>
    ''' 罐子材料
    ''' </summary>    
    <DBField(50)> _
    Public Property fMaterial() As String
        Get
            Return _fMaterial
        End Get
        Set(ByVal value As String)
            If Not String.Equals(_fMaterial, value) Then
                SendPropertyChanging()
                _fMaterial = value
                SendPropertyChanged("fMaterial")
            End If
        End Set
    End Property
    Private _fMaterial As String
    ''' <summary>
    ''' 量程
    ''' </summary>    
    <DBField()> _
    Public Property fVolume() As Double
        Get
            Return _fVolume
        End Get
        Set(ByVal value As Double)
            ' Double inequality: 0.0 and -0.0 compare equal, so switching between them raises
            ' nothing. A NaN never equals anything, itself included, so assigning NaN always
            ' raises both events, even when the field already holds NaN.
            If _fVolume <> value Then
                SendPropertyChanging()
                _fVolume = value
                SendPropertyChanged("fVolume")
            End If
        End Set
    End Property
    Private _fVolume As Double
    ''' <summary>
    ''' 最大安全容量
    ''' </summary>    
    <DBField()> _
    Public Property fMaxSafeVolume() As Double
        Get
            Return _fMaxSafeVolume
        End Get
        Set(ByVal value As Double)
            ' The setters for fMaxSafeVolume and fMinSafeVolume check only their own field. No
            ' ordering between the minimum and maximum is enforced here, so any pair can be
            ' stored.
            If _fMaxSafeVolume <> value Then
                SendPropertyChanging()
                _fMaxSafeVolume = value
                SendPropertyChanged("fMaxSafeVolume")
            End If
        End Set
    End Property
    Private _fMaxSafeVolume As Double
    ''' <summary>
    ''' 最小安全容量
    ''' </summary>    
    <DBField()> _
    Public Property fMinSafeVolume() As Double
        Get
            Return _fMinSafeVolume
        End Get
        Set(ByVal value As Double)
            ' Stored as given, with no bound check against fVolume or fMaxSafeVolume.
            If _fMinSafeVolume <> value Then
                SendPropertyChanging()
                _fMinSafeVolume = value
                SendPropertyChanged("fMinSafeVolume")
            End If
        End Set
    End Property
    Private _fMinSafeVolume As Double
    ''' <summary>
    ''' 记录状态
    ''' </summary>    
    <DBField(), DBCondition("fStatus")> _
    Public Property fStatus() As StatusEnum
        Get
            ' The Integer backing is handled as for fTankType: the constructor's raw 1 is what a
            ' new instance reports as its StatusEnum.
            Return _fStatus
        End Get
        Set(ByVal value As StatusEnum)
            ' Compared as numbers after the implicit enum-to-Integer conversion of value.
            If _fStatus <> value Then
                SendPropertyChanging()
                _fStatus = value
                SendPropertyChanged("fStatus")
            End If
        End Set
    End Property
    Private _fStatus As Integer
    ''' <summary>
    ''' 显示罐名
    ''' </summary>   
    <DBField()> _
    Public Property fTankShowName() As String
        Get
            Return _fTankShowName
        End Get
        Set(ByVal value As String)
            ' Independent of fTankName. Setting one never updates the other, and the constructor
            ' starts both at "".
            If Not String.Equals(_fTankShowName, value) Then
                SendPropertyChanging()
                _fTankShowName = value
                SendPropertyChanged("fTankShowName")
            End If
        End Set
    End Property
    Private _fTankShowName As String
    ''' <summary>
    ''' 设置产品名称
    ''' </summary>   
    <DBField()> _
    Public Property fProductName() As String
        Get
            Return _fProductName
        End Get
        Set(ByVal value As String)
            ' The same Nothing-versus-"" change rule applies. The constructor starts this at "".
            If Not String.Equals(_fProductName, value) Then
                SendPropertyChanging()
                _fProductName = value
                SendPropertyChanged("fProductName")
            End If
        End Set
    End Property
    Private _fProductName As String
    ''' <summary>
    ''' 平均温度计算参考液位温度
    ''' </summary>   
    <DBField()> _
    Public Property fRefTemperature() As Double
        Get
            Return _fRefTemperature
        End Get
        Set(ByVal value As Double)
            If _fRefTemperature <> value Then
                SendPropertyChanging()
                _fRefTemperature = value
                SendPropertyChanged("fRefTemperature")
            End If
        End Set
    End Property
    Private _fRefTemperature As Double
    ''' <summary>
    ''' 产品是否含水
    ''' </summary>   
    <DBField()> _
    Public Property fHaveWater() As Boolean
        Get
            Return _fHaveWater
        End Get
        Set(ByVal value As Boolean)
            ' Boolean comparison: assigning the current value is a no-op with no events.
            If _fHaveWater <> value Then
                SendPropertyChanging()
                _fHaveWater = value
                SendPropertyChanged("fHaveWater")
            End If
        End Set
    End Property
    Private _fHaveWater As Boolean
    ''' <summary>
    ''' 水的位置
    ''' </summary>   
    <DBField()> _
    Public Property fWaterAbove() As Boolean
        Get
            Return _fWaterAbove
        End Get
        Set(ByVal value As Boolean)
            ' Only raises events on an actual flip of the value.
            If _fWaterAbove <> value Then
                SendPropertyChanging()
                _fWaterAbove = value
                SendPropertyChanged("fWaterAbove")
            End If
        End Set
    End Property
    Private _fWaterAbove As Boolean
    ''' <summary>
    ''' 油的蒸气是否计算体积
    ''' </summary>    
    <DBField()> _
    Public Property fCalcVapour() As Boolean
        Get
            Return _fCalcVapour
        End Get
        Set(ByVal value As Boolean)
            If _fCalcVapour <> value Then
                SendPropertyChanging()
                _fCalcVapour = value
                SendPropertyChanged("fCalcVapour")
            End If
        End Set
    End Property
    Private _fCalcVapour As Boolean
    ''' <summary>
    ''' 储罐是否计算体积
    ''' </summary>    
    <DBField()> _
    Public Property fCalTankShell() As Boolean
        Get
            Return _fCalTankShell
        End Get
        Set(ByVal value As Boolean)
            If _fCalTankShell <> value Then
                SendPropertyChanging()
                _fCalTankShell = value
                SendPropertyChanged("fCalTankShell")
            End If
        End Set
    End Property
    Private _fCalTankShell As Boolean
    ''' <summary>
    ''' 罐体标定时的温度
    ''' </summary>
    <DBField()> _
    Public Property fGuanBiTemperatureRevise() As Double
        Get
            Return _fGuanBiTemperatureRevise
        End Get
        Set(ByVal value As Double)
            ' Stored without range checks, like the other Double settings in this class.
            If _fGuanBiTemperatureRevise <> value Then
                SendPropertyChanging()
                _fGuanBiTemperatureRevise = value
                SendPropertyChanged("fGuanBiTemperatureRevise")
            End If
        End Set
    End Property
    Private _fGuanBiTemperatureRevise As Double
    ''' <summary>
    ''' 罐体热胀冷缩系数
    ''' </summary>
    <DBField()> _
    Public Property fHeatExpansionCoefficient() As Double
        Get
            Return _fHeatExpansionCoefficient
        End Get
        Set(ByVal value As Double)
            If _fHeatExpansionCoefficient <> value Then
                SendPropertyChanging()
                _fHeatExpansionCoefficient = value
                SendPropertyChanged("fHeatExpansionCoefficient")
            End If
        End Set
    End Property
    Private _fHeatExpansionCoefficient As Double
    ''' <summary>
    ''' 浮顶重量
    ''' </summary>
    <DBField()> _
    Public Property fFuDingWeight() As Double
        Get
            Return _fFuDingWeight
        End Get
        Set(ByVal value As Double)
            If _fFuDingWeight <> value Then
                SendPropertyChanging()
                _fFuDingWeight = value
                SendPropertyChanged("fFuDingWeight")
            End If
        End Set
    End Property
    Private _fFuDingWeight As Double
    ''' <summary>
    ''' 浮顶支撑高度
    ''' </summary>
    <DBField()> _
    Public Property fFuDingZhiChengHeight() As Double
        Get
            Return _fFuDingZhiChengHeight
        End Get
        Set(ByVal value As Double)
            ' No relation to fFuDingBeginHeight or fNotMeasure1L/fNotMeasure1H is checked when any
            ' of them is set.
            If _fFuDingZhiChengHeight <> value Then
                SendPropertyChanging()
                _fFuDingZhiChengHeight = value
                SendPropertyChanged("fFuDingZhiChengHeight")
            End If
        End Set
    End Property
    Private _fFuDingZhiChengHeight As Double
    ''' <summary>
    ''' 浮顶是否按重量计算
    ''' </summary>
    <DBField()> _
    Public Property fFloatTrayCalcByWeight() As Boolean
        Get
            Return _fFloatTrayCalcByWeight
        End Get
        Set(ByVal value As Boolean)
            ' Unlike its neighbours, this setter assigns directly, with no equality check and no
            ' SendPropertyChanging or SendPropertyChanged. Changing this value raises neither
            ' event and does not call autoSetChanged.
            _fFloatTrayCalcByWeight = value
        End Set
    End Property
    Private _fFloatTrayCalcByWeight As Boolean
    ''' <summary>
    ''' 浮顶载入重量时高度
    ''' </summary>
    <DBField()> _
    Public Property fFuDingBeginHeight() As Double
        Get
            Return _fFuDingBeginHeight
        End Get
        Set(ByVal value As Double)
            If _fFuDingBeginHeight <> value Then
                SendPropertyChanging()
                _fFuDingBeginHeight = value
                SendPropertyChanged("fFuDingBeginHeight")
            End If
        End Set
    End Property
    Private _fFuDingBeginHeight As Double

    ''' <summary>
    ''' 浮动人孔重量折算的高度上限，超过此高度则不再进行折算
    ''' </summary>
    <DBField()> _
    Public Property fNotMeasure1H() As Double
        Get
            Return _fNotMeasure1H
        End Get
        Set(ByVal value As Double)
            ' fNotMeasure1H and fNotMeasure1L are set independently. Nothing here requires the
            ' lower limit to stay below the upper one.
            If _fNotMeasure1H <> value Then
                SendPropertyChanging()
                _fNotMeasure1H = value
                SendPropertyChanged("fNotMeasure1H")
            End If
        End Set
    End Property
    Private _fNotMeasure1H As Double
    ''' <summary>
    ''' 浮动人孔重量折算的高度下限,高度小于此高度不进行折算
    ''' </summary>
    <DBField()> _
    Public Property fNotMeasure1L() As Double
        Get
            Return _fNotMeasure1L
        End Get
        Set(ByVal value As Double)
            ' Any value is accepted, including one above fNotMeasure1H.
            If _fNotMeasure1L <> value Then
                SendPropertyChanging()
                _fNotMeasure1L = value
                SendPropertyChanged("fNotMeasure1L")
            End If
        End Set
    End Property
    Private _fNotMeasure1L As Double
    ''' <summary>
    ''' 浮动人孔重量折算的高度上限，超过此高度自则不进行折算
    ''' </summary>
    ''' <remarks>
    ''' 此属性已经不使用
    ''' </remarks>
    <DBField(), Obsolete("不再使用,没有必要，多余项")> _
    Public Property fNotMeasure2H() As Double
        Get
            ' The Obsolete attribute makes the compiler warn where code references this property.
            ' It remains a DBField and still raises both notifications on change.
            Return _fNotMeasure2H
        End Get
        Set(ByVal value As Double)
            If _fNotMeasure2H <> value Then
                SendPropertyChanging()
                _fNotMeasure2H = value
                SendPropertyChanged("fNotMeasure2H")
            End If
        End Set
    End Property
    Private _fNotMeasure2H As Double
    ''' <summary>
    ''' 浮动人孔重量折算的高度下限,高度小于此高度不进行折算
    ''' </summary>
    ''' <remarks>
    ''' 此属性已经不使用
    ''' </remarks>
    <DBField(), Obsolete("不再使用,没有必要，多余项")> _
    Public Property fNotMeasure2L() As Double
        Get
            ' Also Obsolete and still mapped; its setter follows the full notification pattern.
            Return _fNotMeasure2L
        End Get
        Set(ByVal value As Double)
            If _fNotMeasure2L <> value Then
                SendPropertyChanging()
                _fNotMeasure2L = value
                SendPropertyChanged("fNotMeasure2L")
            End If
        End Set
    End Property
    Private _fNotMeasure2L As Double
    ''' <summary>
    ''' 含杂物比率
    ''' </summary>
    <DBField()> _
    Public Property fImpurityRate() As Double
        Get
            Return _fImpurityRate
        End Get
        Set(ByVal value As Double)
            ' Stored as given; no range such as 0 to 1 or 0 to 100 is enforced here.
            If _fImpurityRate <> value Then
                SendPropertyChanging()
                _fImpurityRate = value
                SendPropertyChanged("fImpurityRate")
            End If
        End Set
    End Property
    Private _fImpurityRate As Double
    ''' <summary>
    ''' 是否使用液位体积表计算
    ''' </summary>
    <DBField()> _
    Public Property fComputerWithTable() As Boolean
        Get
            Return _fComputerWithTable
        End Get
        Set(ByVal value As Boolean)
            ' Raises events only when the flag actually flips.
            If _fComputerWithTable <> value Then
                SendPropertyChanging()
                _fComputerWithTable = value
                SendPropertyChanged("fComputerWithTable")
            End If
        End Set
    End Property
    Private _fComputerWithTable As Boolean
    ''' <summary>
    ''' 球罐半径
    ''' </summary>
    <DBField()> _
    Public Property fBallTankRadii() As Double
        Get
            Return _fBallTankRadii
        End Get
        Set(ByVal value As Double)
            If _fBallTankRadii <> value Then
                SendPropertyChanging()
                _fBallTankRadii = value
                SendPropertyChanged("fBallTankRadii")
            End If
        End Set
    End Property
    Private _fBallTankRadii As Double
    ''' <summary>
    ''' 零位高度
    ''' </summary>
    <DBField()> _
    Public Property fZeroLocation() As Double
        Get
            Return _fZeroLocation
        End Get
        Set(ByVal value As Double)
            ' Stored as given, with no relation to fHeight or fEmptyVolume checked.
            If _fZeroLocation <> value Then
                SendPropertyChanging()
                _fZeroLocation = value
                SendPropertyChanged("fZeroLocation")
            End If
        End Set
    End Property
    Private _fZeroLocation As Double

    ''' <summary>
    ''' 空罐液位
    ''' </summary>
    <DBField()> _
    Public Property fEmptyVolume() As Double
        Get
            Return _fEmptyVolume
        End Get
        Set(ByVal value As Double)
            ' The name says volume while the summary speaks of a level; the code itself only
            ' stores the Double and applies no unit or conversion.
            If _fEmptyVolume <> value Then
                SendPropertyChanging()
                _fEmptyVolume = value
                SendPropertyChanged("fEmptyVolume")
            End If
        End Set
    End Property
    Private _fEmptyVolume As Double
    ''' <summary>
    ''' 罐是否完好
    ''' </summary>
    Private _fTankFettle As Integer
    ''' <summary>
    ''' 手工量油
    ''' </summary>
    Private _fUseLevelHand As Boolean
    ''' <summary>
    ''' 手工取样平均温度
    ''' </summary>
    Private _fUseProductTemHand As Boolean
    ''' <summary>
    ''' 水层手工测量
    ''' </summary>
    Private _fWaterLevelHand As Boolean
    ''' <summary>
    ''' 手工检尺密度或者参考密度
    ''' </summary>
    Private _fUseRefDensityRefHand As Boolean
    ''' <summary>
    ''' 设置作业状态
    ''' </summary>
    <DisplayName("设置作业状态"), DBField()> <ExportData("设置作业状态", EMExportDataAttribute.emNumber), Browsable(False), Category("基础数据")> _
    Public Property fRunStateSet() As EnumTankWorkState
        Get
            ' Unlike the Integer-backed enums above, this property's field is typed as
            ' EnumTankWorkState.
            Return _RunStateSet
        End Get
        Set(ByVal value As EnumTankWorkState)
            ' Enum values compare by their underlying numbers; an unchanged state raises nothing.
            If _RunStateSet <> value Then
                SendPropertyChanging()
                _RunStateSet = value
                SendPropertyChanged("fRunStateSet")
            End If
        End Set
    End Property
    ''' <summary>
    ''' The field initializer runs before the constructor body, so every new instance starts in auto
    ''' and mRunStateSetText returns "自动" until this is set.
    ''' </summary>
    Private _RunStateSet As EnumTankWorkState = EnumTankWorkState.auto
    ''' <summary>
    ''' 设置作业状态中文
    ''' </summary>
    <DisplayName("设置作业状态"), Category("基础数据")> _
    Public ReadOnly Property mRunStateSetText() As String
        Get
            ' The label is computed on every read from fRunStateSet and never stored. Each of the
            ' four named states maps to its label, and any other underlying value, such as one
            ' converted from an unexpected integer, falls to Case Else and yields String.Empty.
            Select Case fRunStateSet
                Case EnumTankWorkState.input
                    Return "进罐"
                Case EnumTankWorkState.output
                    Return "出罐"
                Case EnumTankWorkState.auto
                    Return "自动"
                Case EnumTankWorkState.still
                    Return "静止"
                Case Else
                    Return String.Empty
            End Select
        End Get
    End Property

#Region " 罐监测相关属性"
#Region " 服务器分发配置"
    ''' <summary>
    ''' 伺服密度最低液位
    ''' </summary>
    <DBField(), Browsable(False), DisplayName("切换到伺服密度最低液位")> _
    Public Property mUseServoDensityLevel() As Double
        Get
            ' The properties from here through the flow-rate settings share one accessor shape.
            ' The getter returns the field, and the setter assigns it directly.
            Return _mUseServoDensityLevel
        End Get
        Set(ByVal value As Double)
            ' A plain setter: no equality check, no PropertyChanging or PropertyChanged, and no
            ' autoSetChanged call. Changes to these monitoring settings are not reported through
            ' the events that most other properties raise.
            _mUseServoDensityLevel = value
        End Set
    End Property
    ''' <summary>
    ''' New instances start at 3500 from this initializer; the class applies no range check to later
    ''' assignments.
    ''' </summary>
    Private _mUseServoDensityLevel As Double = 3500
    ''' <summary>
    ''' 启用混合密度测量法
    ''' </summary>
    <DBField(), Browsable(False), DisplayName("启用混合密度测量法")> _
    Public Property mEnableMixDensity() As Boolean
        Get
            Return _mEnableMixDensity
        End Get
        Set(ByVal value As Boolean)
            _mEnableMixDensity = value
        End Set
    End Property
    ''' <summary>
    ''' Off by default; like every switch in this region, its setter accepts any value without
    ''' notification.
    ''' </summary>
    Private _mEnableMixDensity As Boolean = False
    ''' <summary>
    '''  P1偏移量
    ''' </summary>
    <DBField(), Browsable(False), DisplayName("P1偏移量")> _
    Public Property mP1Offset() As Double
        Get
            Return _mP1Offset
        End Get
        Set(ByVal value As Double)
            _mP1Offset = value
        End Set
    End Property
    ''' <summary>
    ''' The P1, P2 and P3 offsets all start at 0 and are stored independently of each other.
    ''' </summary>
    Private _mP1Offset As Double = 0

    ''' <summary>
    ''' P2偏移量
    ''' </summary>
    <DBField(), Browsable(False), DisplayName("P2偏移量")> _
    Public Property mP2Offset() As Double
        Get
            Return _mP2Offset
        End Get
        Set(ByVal value As Double)
            _mP2Offset = value
        End Set
    End Property
    Private _mP2Offset As Double = 0
    ''' <summary>
    ''' P3偏移量
    ''' </summary>
    <DBField(), Browsable(False), DisplayName("P3偏移量")> _
    Public Property mP3Offset() As Double
        Get
            Return _mP3Offset
        End Get
        Set(ByVal value As Double)
            _mP3Offset = value
        End Set
    End Property
    Private _mP3Offset As Double = 0
    ''' <summary>
    ''' HIMS波动过滤
    ''' </summary>
    <DBField(), Browsable(False), DisplayName("HIMS波动过滤")> _
    Public Property mHIMSFluctuationFilter() As Boolean
        Get
            Return _mHIMSFluctuationFilter
        End Get
        Set(ByVal value As Boolean)
            ' A plain assignment. Turning the filter on or off does not touch mHIMSFilterScale.
            _mHIMSFluctuationFilter = value
        End Set
    End Property
    Private _mHIMSFluctuationFilter As Boolean = False
    ''' <summary>
    ''' HIMS波动过滤级别
    ''' </summary>
    <DBField(), Browsable(False), DisplayName("HIMS波动过滤级别")> _
    Public Property mHIMSFilterScale() As Integer
        Get
            Return _mHIMSFilterScale
        End Get
        Set(ByVal value As Integer)
            _mHIMSFilterScale = value
        End Set
    End Property
    ''' <summary>
    ''' Starts at 10; any Integer, including zero or a negative one, is accepted by the setter.
    ''' </summary>
    Private _mHIMSFilterScale As Integer = 10
    ''' <summary>
    ''' 自动创建作业
    ''' </summary>
    <DBField(), Browsable(False), DisplayName("自动创建作业")> _
    Public Property mAutoCreateTask() As Boolean
        Get
            Return _mAutoCreateTask
        End Get
        Set(ByVal value As Boolean)
            _mAutoCreateTask = value
        End Set
    End Property
    ''' <summary>
    ''' Off for new instances.
    ''' </summary>
    Private _mAutoCreateTask As Boolean = False
    ''' <summary>
    ''' 启用静态监测
    ''' </summary>
    <DBField(), Browsable(False), DisplayName("启用静态监测")> _
    Public Property mEnableStillMonitor() As Boolean
        Get
            Return _mEnableStillMonitor
        End Get
        Set(ByVal value As Boolean)
            _mEnableStillMonitor = value
        End Set
    End Property
    ''' <summary>
    ''' Off for new instances; no other property here changes when it is set.
    ''' </summary>
    Private _mEnableStillMonitor As Boolean = False
#Region "出罐设置标签"
    ''' <summary>
    ''' 启用流量监测
    ''' </summary>
    <DBField(), DisplayName("进罐流速监测"), Browsable(False)> _
    Public Property mEnableFlowMonitorForIn() As Boolean
        Get
            Return _mEnableFlowMonitorForIn
        End Get
        Set(ByVal value As Boolean)
            _mEnableFlowMonitorForIn = value
        End Set
    End Property
    ''' <summary>
    ''' The in and out flow monitoring switches are separate fields. Enabling one leaves the other
    ''' at its own value, off by default.
    ''' </summary>
    Private _mEnableFlowMonitorForIn As Boolean = False
    ''' <summary>
    ''' 进罐作业无流速最大时间监测
    ''' </summary>
    <DBField(), DisplayName("进罐作业无流速最大时间监测"), Browsable(False)> _
    Public Property mNoFlowMinuteForIn() As Integer
        Get
            Return _mNoFlowMinuteForIn
        End Get
        Set(ByVal value As Integer)
            _mNoFlowMinuteForIn = value
        End Set
    End Property
    ''' <summary>
    ''' Defaults differ by direction: 10 minutes for incoming work here, 30 for outgoing in
    ''' _mNoFlowMinuteForOut.
    ''' </summary>
    Private _mNoFlowMinuteForIn As Integer = 10
    ''' <summary>
    '''  进罐无流速自动切换到静止
    ''' </summary>
    <DBField(), DisplayName("进罐无流速指定时间后自动切换到静止")> _
    Public Property inAutoChangeToStillWhenLongTimeNoFlow() As Boolean
        Get
            Return _inAutoChangeToStillWhenLongTimeNoFlow
        End Get
        Set(ByVal value As Boolean)
            _inAutoChangeToStillWhenLongTimeNoFlow = value
        End Set
    End Property
    ''' <summary>
    ''' This switch and noFlowMinuteForInAutoChangeToStill are independent fields. Setting the
    ''' minutes does not enable the switch, and the reverse holds as well.
    ''' </summary>
    Private _inAutoChangeToStillWhenLongTimeNoFlow As Boolean = False
    ''' <summary>
    '''  进罐作业无流速自动切换到静止时间
    ''' </summary>
    <DBField(), DisplayName("进罐作业无流速自动切换到静止时间")> _
    Public Property noFlowMinuteForInAutoChangeToStill() As Integer
        Get
            Return _noFlowMinuteForInAutoChangeToStill
        End Get
        Set(ByVal value As Integer)
            _noFlowMinuteForInAutoChangeToStill = value
        End Set
    End Property
    ''' <summary>
    ''' 20 minutes by default, the same as the outgoing counterpart
    ''' _noFlowMinuteForOutAutoChangeToStill.
    ''' </summary>
    Private _noFlowMinuteForInAutoChangeToStill As Integer = 20
    ''' <summary>
    ''' 启用流量监测
    ''' </summary>
    <DBField(), DisplayName("出罐流速监测"), Browsable(False)> _
    Public Property mEnableFlowMonitorForOut() As Boolean
        Get
            Return _mEnableFlowMonitorForOut
        End Get
        Set(ByVal value As Boolean)
            _mEnableFlowMonitorForOut = value
        End Set
    End Property
    Private _mEnableFlowMonitorForOut As Boolean = False
    ''' <summary>
    ''' 出罐作业无流速最大时间监测
    ''' </summary>
    <DBField(), DisplayName("出罐作业无流速最大时间监测"), Browsable(False)> _
    Public Property mNoFlowMinuteForOut() As Integer
        Get
            Return _mNoFlowMinuteForOut
        End Get
        Set(ByVal value As Integer)
            _mNoFlowMinuteForOut = value
        End Set
    End Property
    ''' <summary>
    ''' 30 minutes by default, versus 10 for the incoming counterpart.
    ''' </summary>
    Private _mNoFlowMinuteForOut As Integer = 30
    ''' <summary>
    '''  出罐无流速自动切换到静止
    ''' </summary>
    <DBField(), DisplayName("出罐无流速指定时间后自动切换到静止")> _
    Public Property outAutoChangeToStillWhenLongTimeNoFlow() As Boolean
        Get
            Return _outAutoChangeToStillWhenLongTimeNoFlow
        End Get
        Set(ByVal value As Boolean)
            _outAutoChangeToStillWhenLongTimeNoFlow = value
        End Set
    End Property
    ''' <summary>
    ''' Off by default, like its incoming twin.
    ''' </summary>
    Private _outAutoChangeToStillWhenLongTimeNoFlow As Boolean = False
    ''' <summary>
    '''  出罐作业无流速自动切换到静止时间
    ''' </summary>
    <DBField(), DisplayName("出罐作业无流速自动切换到静止时间")> _
    Public Property noFlowMinuteForOutAutoChangeToStill() As Integer
        Get
            Return _noFlowMinuteForOutAutoChangeToStill
        End Get
        Set(ByVal value As Integer)
            _noFlowMinuteForOutAutoChangeToStill = value
        End Set
    End Property
    Private _noFlowMinuteForOutAutoChangeToStill As Integer = 20

    ''' <summary>
    '''进罐作业开始时通知用户
    ''' </summary>
    <DBField(), DisplayName("进罐作业开始时通知用户")> _
    Public Property notificationUserBeginInput() As Boolean
        Get
            Return _notificationUserBeginInput
        End Get
        Set(ByVal value As Boolean)
            _notificationUserBeginInput = value
        End Set
    End Property
    ''' <summary>
    ''' The begin-input and begin-output notification switches default to off and are set
    ''' independently.
    ''' </summary>
    Private _notificationUserBeginInput As Boolean = False
    ''' <summary>
    '''出罐作业开始时通知用户
    ''' </summary>
    <DBField(), DisplayName("出罐作业开始时通知用户")> _
    Public Property notificationUserBeginOutput() As Boolean
        Get
            Return _notificationUserBeginOutput
        End Get
        Set(ByVal value As Boolean)
            _notificationUserBeginOutput = value
        End Set
    End Property
    Private _notificationUserBeginOutput As Boolean = False
    ''' <summary>
    ''' 强制用户确认进罐
    ''' </summary>
    <DBField(), DisplayName("强制用户确认进罐")> _
    Public Property forceUserVerifyInput() As Boolean
        Get
            Return _forceUserVerifyInput
        End Get
        Set(ByVal value As Boolean)
            _forceUserVerifyInput = value
        End Set
    End Property
    ''' <summary>
    ''' This forced-confirmation flag and its output twin both default to off.
    ''' </summary>
    Private _forceUserVerifyInput As Boolean = False
    ''' <summary>
    ''' 强制用户确认出罐
    ''' </summary>
    <DBField(), DisplayName("强制用户确认出罐")> _
    Public Property forceUserVerifyOutput() As Boolean
        Get
            Return _forceUserVerifyOutput
        End Get
        Set(ByVal value As Boolean)
            _forceUserVerifyOutput = value
        End Set
    End Property
    Private _forceUserVerifyOutput As Boolean = False
    ''' <summary>
    ''' 空罐锁定
    ''' </summary>
    <DBField(), DisplayName("空罐锁定")> _
    Public Property emptyLock() As Boolean
        Get
            Return _emptyLock
        End Get
        Set(ByVal value As Boolean)
            _emptyLock = value
        End Set
    End Property
    ''' <summary>
    ''' The public emptyLockHold field just below has no DBField attribute, unlike emptyLock. This
    ''' class neither reads nor writes either value apart from emptyLock's own accessors.
    ''' </summary>
    Private _emptyLock As Boolean = False
    ''' <summary>
    ''' 记录空罐锁定状态,防止在锁定保持中反复修改设置引起的作业变更
    ''' </summary>
    Public emptyLockHold As Boolean = False
    ''' <summary>
    ''' 自动空罐锁定
    ''' </summary>
    <DBField(), DisplayName("低于指定液位自动空罐锁定")> _
    Public Property autoEmptyLockByUnderLowLevel() As Boolean
        Get
            Return _autoEmptyLockByUnderLowLevel
        End Get
        Set(ByVal value As Boolean)
            ' Stored independently of underTheLevelAutoEmptyLock; enabling it does not give that
            ' level a value.
            _autoEmptyLockByUnderLowLevel = value
        End Set
    End Property
    Private _autoEmptyLockByUnderLowLevel As Boolean = False

    ''' <summary>
    ''' 使用自动空罐锁定的液位
    ''' </summary>
    <DBField(), DisplayName("自动空罐锁定的最低液位")> _
    Public Property underTheLevelAutoEmptyLock() As Nullable(Of Double)
        Get
            ' Nullable with no initializer, so a new instance has no level. Readers must test
            ' HasValue before reading Value, otherwise Value throws InvalidOperationException.
            Return _underTheLevelAutoEmptyLock
        End Get
        Set(ByVal value As Nullable(Of Double))
            _underTheLevelAutoEmptyLock = value
        End Set
    End Property
    Private _underTheLevelAutoEmptyLock As Nullable(Of Double)

#End Region

    ''' <summary>
    ''' 计算流量间隔
    ''' </summary>
    <DBField(), DisplayName("流速采样间隔秒")> _
    Public Property mCalcFlowGap() As Integer
        Get
            Return _mCalcFlowGap
        End Get
        Set(ByVal value As Integer)
            _mCalcFlowGap = value
        End Set
    End Property
    ''' <summary>
    ''' Starts at 30 seconds; the setter accepts zero or negative values unchanged.
    ''' </summary>
    Private _mCalcFlowGap As Integer = 30

    ''' <summary>
    ''' 流速稳定时间
    ''' </summary>
    <DBField(), DisplayName("流速稳定时间(秒)")> _
    Public Property flowStableSecond() As Integer
        Get
            Return _flowStableSecond
        End Get
        Set(ByVal value As Integer)
            _flowStableSecond = value
        End Set
    End Property
    ''' <summary>
    ''' Also 30 seconds by default and independent of mCalcFlowGap.
    ''' </summary>
    Private _flowStableSecond As Integer = 30

    ''' <summary>
    ''' 流量波动过滤静态比率
    ''' </summary>
    <DBField(), DisplayName("流速波动过滤静态比率"), Browsable(False)> _
    Public Property mStaticRateForFlow() As Boolean
        Get
            Return _mStaticRateForFlow
        End Get
        Set(ByVal value As Boolean)
            _mStaticRateForFlow = value
        End Set
    End Property
    Private _mStaticRateForFlow As Boolean = False
    ''' <summary>
    ''' 实时流量比率
    ''' </summary>
    <DBField(), Browsable(False), DisplayName("实时流量比率")> _
    Public Property mRealFlowRate() As Double
        Get
            Return _mRealFlowRate
        End Get
        Set(ByVal value As Double)
            _mRealFlowRate = value
        End Set
    End Property
    ''' <summary>
    ''' Starts at 70, while mHistoryFlowRate starts at 30. The two are stored separately, and
    ''' neither setter adjusts the other.
    ''' </summary>
    Private _mRealFlowRate As Double = 70
    ''' <summary>
    ''' 历史流量比率
    ''' </summary>
    <DBField(), Browsable(False), DisplayName("历史流量比率")> _
    Public Property mHistoryFlowRate() As Double
        Get
            Return _mHistoryFlowRate
        End Get
        Set(ByVal value As Double)
            _mHistoryFlowRate = value
        End Set
    End Property
    ''' <summary>
    ''' Starts at 30; its setter does not touch mRealFlowRate.
    ''' </summary>
    Private _mHistoryFlowRate As Double = 30
#End Region
#End Region

    ''' <summary>
    ''' 测量密度自动转化为标密
    ''' </summary>
    <DBField(), Category("基础数据"), DisplayName("测量密度自动转化为标密")> _
    Public Property fAutoConversion() As Boolean
        Get
            Return _fAutoConversion
        End Get
        Set(ByVal value As Boolean)
            ' Back to the notifying pattern: only a real flip raises PropertyChanging and
            ' PropertyChanged.
            If _fAutoConversion <> value Then
                SendPropertyChanging()
                _fAutoConversion = value
                SendPropertyChanged("fAutoConversion")
            End If
        End Set
    End Property
    Private _fAutoConversion As Boolean
    ''' <summary>
    ''' 是否使用DCF方法计算
    ''' </summary>
    <DBField(), Category("基础数据"), DisplayName("是否使用DCF计算")> _
    Public Property fCalcByDCF() As Boolean
        Get
            Return _fCalcByDCF
        End Get
        Set(ByVal value As Boolean)
            ' fCalcByDCF and fCalcByVCF are separate flags, so both can be true at once as far as
            ' this class is concerned.
            If _fCalcByDCF <> value Then
                SendPropertyChanging()
                _fCalcByDCF = value
                SendPropertyChanged("fCalcByDCF")
            End If
        End Set
    End Property
    Private _fCalcByDCF As Boolean
    ''' <summary>
    ''' 罐高度
    ''' </summary>
    <DBField()> _
    Public Property fHeight() As Double
        Get
            Return _fHeight
        End Get
        Set(ByVal value As Double)
            If _fHeight <> value Then
                SendPropertyChanging()
                _fHeight = value
                SendPropertyChanged("fHeight")
            End If
        End Set
    End Property
    Private _fHeight As Double
    ''' <summary>
    ''' 最大安全高度
    ''' </summary>
    <DBField()> _
    Public Property fMaxSafeHeight() As Double
        Get
            Return _fMaxSafeHeight
        End Get
        Set(ByVal value As Double)
            ' No ordering is enforced between fMaxSafeHeight, fMinSafeHeight and fHeight; each
            ' setter checks only its own field.
            If _fMaxSafeHeight <> value Then
                SendPropertyChanging()
                _fMaxSafeHeight = value
                SendPropertyChanged("fMaxSafeHeight")
            End If
        End Set
    End Property
    Private _fMaxSafeHeight As Double
    ''' <summary>
    ''' 最小安全高度
    ''' </summary>
    <DBField()> Public Property fMinSafeHeight() As Double
        Get
            Return _fMinSafeHeight
        End Get
        Set(ByVal value As Double)
            ' Any value is accepted, including one above fMaxSafeHeight.
            If _fMinSafeHeight <> value Then
                SendPropertyChanging()
                _fMinSafeHeight = value
                SendPropertyChanged("fMinSafeHeight")
            End If
        End Set
    End Property
    Private _fMinSafeHeight As Double
    ''' <summary>
    ''' 最小体积流量
    ''' </summary>
    <DBField(mDefaultValue:="30")> _
    Public Property fMinVolumeFlow() As Double
        Get
            Return _fMinVolumeFlow
        End Get
        Set(ByVal value As Double)
            If _fMinVolumeFlow <> value Then
                SendPropertyChanging()
                _fMinVolumeFlow = value
                SendPropertyChanged("fMinVolumeFlow")
            End If
        End Set
    End Property
    ''' <summary>
    ''' The in-memory start value comes from this initializer. It matches the "30" string on the
    ''' DBField attribute, but the object reads only the field.
    ''' </summary>
    Private _fMinVolumeFlow As Double = 30
    Private _fDCF As Double
    Private _fVCF As Double
    ''' <summary>
    ''' 最大体积流量
    ''' </summary>
    <DBField(mDefaultValue:="10000")> _
    Public Property fMaxVolumeFlow() As Double
        Get
            Return _fMaxVolumeFlow
        End Get
        Set(ByVal value As Double)
            ' Starts at 10000. fMinVolumeFlow and fMaxVolumeFlow are not checked against each
            ' other.
            If _fMaxVolumeFlow <> value Then
                SendPropertyChanging()
                _fMaxVolumeFlow = value
                SendPropertyChanged("fMaxVolumeFlow")
            End If
        End Set
    End Property
    Private _fMaxVolumeFlow As Double = 10000
    ''' <summary>
    ''' 最大液位变化流量
    ''' </summary>
    <DBField(mDefaultValue:="10000")> _
    Public Property fMaxLevelFlow() As Double
        Get
            Return _fMaxLevelFlow
        End Get
        Set(ByVal value As Double)
            If _fMaxLevelFlow <> value Then
                SendPropertyChanging()
                _fMaxLevelFlow = value
                SendPropertyChanged("fMaxLevelFlow")
            End If
        End Set
    End Property
    Private _fMaxLevelFlow As Double = 10000

    ''' <summary>
    ''' 最小液位变化流量
    ''' </summary>
    <DBField(mDefaultValue:="0")> _
    Public Property fMinLevelFlow() As Double
        Get
            Return _fMinLevelFlow
        End Get
        Set(ByVal value As Double)
            ' Starts at 0, matching the attribute string. No check against fMaxLevelFlow is made.
            If _fMinLevelFlow <> value Then
                SendPropertyChanging()
                _fMinLevelFlow = value
                SendPropertyChanged("fMinLevelFlow")
            End If
        End Set
    End Property
    Private _fMinLevelFlow As Double = 0
    ''' <summary>
    ''' 最大重量流量
    ''' </summary>
    <DBField(mDefaultValue:="10000")> _
    Public Property fMaxWeightFlow() As Double
        Get
            Return _fMaxWeightFlow
        End Get
        Set(ByVal value As Double)
            ' Starts at 10000. The weight-flow bounds, like the volume and level ones, are set
            ' independently.
            If _fMaxWeightFlow <> value Then
                SendPropertyChanging()
                _fMaxWeightFlow = value
                SendPropertyChanged("fMaxWeightFlow")
            End If
        End Set
    End Property
    Private _fMaxWeightFlow As Double = 10000
    ''' <summary>
    ''' 最小质量流量
    ''' </summary>
    <DBField(mDefaultValue:="30.0")> _
    Public Property fMinWeightFlow() As Double
        Get
            Return _fMinWeightFlow
        End Get
        Set(ByVal value As Double)
            ' Starts at 30.0, matching its DBField default string.
            If _fMinWeightFlow <> value Then
                SendPropertyChanging()
                _fMinWeightFlow = value
                SendPropertyChanged("fMinWeightFlow")
            End If
        End Set
    End Property
    Private _fMinWeightFlow As Double = 30.0
    ''' <summary>
    ''' 最小温度（摄氏度）
    ''' </summary>
    <DBField(mDefaultValue:="-300.0")> _
    Public Property fMinTemperature() As Double
        Get
            Return _fMinTemperature
        End Get
        Set(ByVal value As Double)
            If _fMinTemperature <> value Then
                SendPropertyChanging()
                _fMinTemperature = value
                SendPropertyChanged("fMinTemperature")
            End If
        End Set
    End Property
    ''' <summary>
    ''' A new object starts at -100 from this initializer. The DBField attribute separately carries
    ''' the string "-300.0", so the object's value and the attribute text differ until this is
    ''' assigned.
    ''' </summary>
    Private _fMinTemperature As Double = -100
    ''' <summary>
    ''' 最大温度（摄氏度）
    ''' </summary>
    <DBField(mDefaultValue:="200.0")> _
    Public Property fMaxTemperature() As Double
        Get
            Return _fMaxTemperature
        End Get
        Set(ByVal value As Double)
            If _fMaxTemperature <> value Then
                SendPropertyChanging()
                _fMaxTemperature = value
                SendPropertyChanged("fMaxTemperature")
            End If
        End Set
    End Property
    ''' <summary>
    ''' A new object starts at 80 here, while the attribute carries "200.0". As with
    ''' fMinTemperature, the getter returns the field value, not the attribute text.
    ''' </summary>
    Private _fMaxTemperature As Double = 80
    ''' <summary>
    ''' 是否使用VCF修正密度
    ''' </summary>
    <DBField()> _
    Public Property fCalcByVCF() As Boolean
        Get
            Return _fCalcByVCF
        End Get
        Set(ByVal value As Boolean)
            If _fCalcByVCF <> value Then
                SendPropertyChanging()
                _fCalcByVCF = value
                SendPropertyChanged("fCalcByVCF")
            End If
        End Set
    End Property
    Private _fCalcByVCF As Boolean
    ''' <summary>
    ''' 空气密度
    ''' </summary>
    <DBField()> _
    Public Property fAirDensity() As Double
        Get
            Return _fAirDensity
        End Get
        Set(ByVal value As Double)
            If _fAirDensity <> value Then
                SendPropertyChanging()
                _fAirDensity = value
                SendPropertyChanged("fAirDensity")
            End If
        End Set
    End Property
    Private _fAirDensity As Double
    ''' <summary>
    ''' 备注
    ''' </summary>
    <DBField(250)> _
    Public Property fRemark() As String
        Get
            Return _fRemark
        End Get
        Set(ByVal value As String)
            ' fRemark is not initialized by the constructor, so the first assignment of "" to a
            ' new instance counts as a change from Nothing.
            If Not String.Equals(_fRemark, value) Then
                SendPropertyChanging()
                _fRemark = value
                SendPropertyChanged("fRemark")
            End If
        End Set
    End Property
    Private _fRemark As String
    ''' <summary>
    ''' 创建人，记录创建该人员账号而不是姓名
    ''' </summary>    
    <DBField(50)> _
    Public Property fCreator() As String
        Get
            Return _fCreator
        End Get
        Set(ByVal value As String)
            ' fCreator is not set by the constructor and stays Nothing until assigned.
            If Not String.Equals(_fCreator, value) Then
                SendPropertyChanging()
                _fCreator = value
                SendPropertyChanged("fCreator")
            End If
        End Set
    End Property
    Private _fCreator As String
    ''' <summary>
    ''' 创建时间
    ''' </summary>    
    <DBField()> _
    Public Property fCreateTime() As DateTime
        Get
            Return _fCreateTime
        End Get
        Set(ByVal value As DateTime)
            ' DateTime equality compares ticks, so even a one-tick difference raises both events.
            ' The constructor has already set this to the construction time.
            If _fCreateTime <> value Then
                SendPropertyChanging()
                _fCreateTime = value
                SendPropertyChanged("fCreateTime")
            End If
        End Set
    End Property
    Private _fCreateTime As DateTime
    ''' <summary>
    ''' 最后更新人，记录账号
    ''' </summary>    
    <DBField(50)> _
    Public Property fUpdator() As String
        Get
            Return _fUpdator
        End Get
        Set(ByVal value As String)
            ' Like fCreator, fUpdator starts as Nothing because the constructor leaves it unset.
            If Not String.Equals(_fUpdator, value) Then
                SendPropertyChanging()
                _fUpdator = value
                SendPropertyChanged("fUpdator")
            End If
        End Set
    End Property
    Private _fUpdator As String
    ''' <summary>
    ''' 更新时间
    ''' </summary>    
    <DBField()> _
    Public Property fUpdateTime() As DateTime
        Get
            Return _fUpdateTime
        End Get
        Set(ByVal value As DateTime)
            ' With no initializer or constructor assignment, fUpdateTime starts as
            ' DateTime.MinValue on a new instance.
            If _fUpdateTime <> value Then
                SendPropertyChanging()
                _fUpdateTime = value
                SendPropertyChanged("fUpdateTime")
            End If
        End Set
    End Property
    Private _fUpdateTime As DateTime
    ''' <summary>
    ''' 记录并发标记
    ''' </summary>    
    Private _fStamp As Binary

    Public Event PropertyChanging(ByVal sender As Object, ByVal e As PropertyChangingEventArgs) Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    Public Event PropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs) Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    ''' <summary>
    ''' One shared instance whose property name is String.Empty. Every PropertyChanging raised by
    ''' this class carries an empty name, so a listener learns that some property is about to change
    ''' but not which one, and no new args object is allocated per raise.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    Protected Overridable Sub SendPropertyChanging()
        ' PropertyChangingEvent is Visual Basic's implicit backing field for the PropertyChanging
        ' event. It is Nothing while no handler is attached, and then nothing is raised.
        If (Not PropertyChangingEvent Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        ' autoSetChanged runs first and unconditionally, even when no PropertyChanged handler
        ' exists. Every notifying setter reaches it on a real change, and the plain setters never
        ' reach it.
        autoSetChanged()
        If (Not PropertyChangedEvent Is Nothing) Then
            ' Unlike the changing event, each changed event gets a new args object carrying the
            ' specific property name passed by the setter.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    Public Function CompareTo(ByVal other As Config_Tank) As Integer Implements IComparable(Of Config_Tank).CompareTo
        ' Orders only by fTankIndex. Two tanks with equal indexes compare as 0, and List.Sort
        ' leaves their relative order unspecified. Example: a tank with index 3 compared with one
        ' of index 5 gives a negative result and sorts first. Passing Nothing as other throws
        ' NullReferenceException when other.fTankIndex is read.
        Return fTankIndex.CompareTo(other.fTankIndex)
    End Function
    Public Function Clone() As Object Implements System.ICloneable.Clone
        ' The new object starts with constructor defaults, including its own Date.Now creation
        ' time and the initializer values for every field.
        Dim result As Config_Tank = New Config_Tank()
        ' The inherited copyTo is called with this class's type and two False flags. Any value it
        ' does not overwrite on result keeps the constructor or initializer value from the
        ' previous step.
        Me.copyTo(result, GetType(Config_Tank), False, False)
        Return result
    End Function
    ''' <summary>
    ''' 返回字符串
    ''' </summary>
    Public Overrides Function ToString() As String
        ' A new instance returns "" because the constructor sets the name to "". If fTankName has
        ' been assigned Nothing, calling ToString on it throws NullReferenceException.
        Return fTankName.ToString
    End Function

    <DBField(mAutoDefaultValue:=True, mAllowNull:=False)> _
    Public Property fNotHeatInsulation() As Boolean
        Get
            Return _fNotHeatInsulation
        End Get
        Set(value As Boolean)
            ' A plain setter: it raises no events and does not call autoSetChanged.
            Me._fNotHeatInsulation = value
        End Set
    End Property
    Private _fNotHeatInsulation As Boolean = False


    ''' <summary>
    ''' 罐壁是否保温 
    ''' </summary>
    ''' <remarks>
    ''' 罐壁温度就使用精密温度
    ''' </remarks>
    <DBField(mAutoDefaultValue:=True, mAllowNull:=False)> _
    Public Property fUseShellTem() As Boolean
        Get
            Return _fUseShellTem
        End Get
        Set(value As Boolean)
            ' Also a plain setter with no notifications, so changing this through mUseAmbientTem
            ' reports nothing either.
            Me._fUseShellTem = value
        End Set
    End Property
    Private _fUseShellTem As Boolean

    ''' <summary>
    ''' 忽略罐壁是否保温
    ''' </summary>
    ''' <remarks>
    ''' 这个属性过旧，不建议使用
    ''' </remarks>
    Public Property mUseAmbientTem() As Boolean
        Get
            ' Has no backing field; it is the negation of fUseShellTem. When fUseShellTem is True
            ' this returns False, and on a new instance, where fUseShellTem starts False, it
            ' returns True.
            Return Not Me.fUseShellTem
        End Get
        Set(value As Boolean)
            ' Writes through to fUseShellTem inverted. Assigning True stores False in
            ' fUseShellTem, and assigning False stores True, so the two properties can never
            ' disagree.
            Me.fUseShellTem = Not value
        End Set
    End Property
End Class
