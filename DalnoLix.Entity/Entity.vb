' Defines the persisted records for tank-gauge data: a profile header that owns a list of measured
' points, the point rows themselves, and a gauge configuration record. Attributes map properties
' to database tables, keys, indexes and named query conditions, and opt-in JSON marks which
' members are serialized. A profile's points are first gathered into a staging list between
' beginReceive and endReceive, and only then swapped into the visible list. Each point keeps a
' back reference to its profile and reads its averages through it. A gauge configuration finds its
' communication settings by matching fCommGID against a supplied list, and it stores its OPC items
' as one JSON text column.
Imports System.ComponentModel
Imports Lorvinix.DBProxy.DBArmor
Imports Lorvinix.ShareModule
Imports Newtonsoft.Json
Imports DalnoLix.Contracts.Base
Imports DalnoLix.Contracts.Main
Imports DalnoLix.Contracts.Models
Imports DalnoLix.Contracts.TankMonitor
Imports DalnoLix.ShareModule
''' <summary>
''' Declares no members.
''' </summary>
Public Class LTDEnumDefind
End Class

''' <summary>
''' Header row of the TMLNG_Profile table, keyed by fProfileGID. Because serialization is opt-in,
''' only members marked JsonProperty travel in JSON; that includes the mPoints list but not the
''' staging list mPointsReceive. fBeginTime is set to the construction time unless it is assigned.
''' fEndTime takes part in the "clearHistory" condition with a less-or-equal comparison and sets the
''' order of results. fGaugeID takes part in "readNewest".
''' </summary>
<Serializable>
<JsonObject(MemberSerialization.OptIn)>
<DBTableAttribute("TMLNG_Profile", False, "")>
Public Class LTDProfile
    Inherits EntityBase

    ''' <summary>
    ''' 标识
    ''' </summary>
    ''' <remarks></remarks>
    <JsonProperty()>
    <DBKey()>
    <DBField()>
    Public Property fProfileGID As Guid

    ''' <summary>
    ''' 名称，同一液位仪、罐，保证同名唯一。
    ''' 根据是否下载区别  NEWT、DOWN、日期   
    ''' </summary>
    ''' <remarks></remarks>
    <JsonProperty()>
    <DBField()>
    <DBUnique()>
    Public Property fProfileText As String

    ''' <summary>
    ''' 所属液位仪标识  回到main成为缓冲罐，从缓冲罐传回main的时候，是一致的。  回到自己的缓冲罐。 
    ''' </summary>
    ''' <remarks></remarks>
    <JsonProperty()>
    <DBField()>
    <DBIndex()>
    <DBUnique()>
    <DBCondition("readNewest")>
    Public Property fGaugeID As Guid

    ''' <summary>
    ''' 所属罐标识，快速查询所需。
    ''' </summary>
    ''' <remarks></remarks>
    <JsonProperty()>
    <DBField()>
    <DBIndex()>
    Public Property fTankID As Guid

    ''' <summary>
    ''' 所属罐快照    一改大家都改。
    ''' </summary>
    ''' <remarks></remarks>
    <JsonProperty()>
    <DBField()>
    Public Property fSnapeGID As Guid
    ''' <summary>
    ''' 剖面开始时间，必填，不可为空。
    ''' TankGauge_Profile(tGID,tName,tProduct,tObjectGID,tGaugeGID,tMeterAddress,tBranchGID,tSnapGaugeGID,tSnapTankGID,tSnapProductGID,tTime,tTotalTime,tUser,DString)
    ''' 2019-3-9,可为空。
    ''' 只在未开始的时候显示，运行中/结束后都传输全值。
    ''' </summary>
    ''' <remarks></remarks>
    <JsonProperty()>
    <DBField()>
    <DBIndex()>
    Public Property fBeginTime As Date = Date.Now

    ''' <summary>
    ''' 剖面结束时间，必填，不可为空。可为空，但是传通知的时候会传结束时间。
    ''' </summary>
    ''' <remarks></remarks>
    <JsonProperty()>
    <DBField()>
    <DBCondition("clearHistory", CompareType.SmallAndEqual)>
    <DBOrder(False)>
    Public Property fEndTime As Date


    ''' <summary>
    ''' 所属用户，必填。  新建/下载 运行中的，置灰。  不能传回main，因为结束、暂停的时候都对。
    ''' </summary>
    ''' <remarks></remarks>
    <JsonProperty()>
    <DBField()>
    Public Property fUser As String

    ''' <summary>
    ''' 平均温度
    ''' </summary>
    ''' <remarks></remarks> 
    <JsonProperty()>
    <DBField()>
    Public Property fAvgTem As Double?

    ''' <summary>
    ''' 平均密度
    ''' </summary>
    ''' <remarks></remarks>
    <JsonProperty()>
    <DBField()>
    Public Property fAvgDensity As Double?

    ''' <summary>
    ''' 实测液位
    ''' </summary>
    ''' <remarks></remarks>
    <JsonProperty()>
    <DBField()>
    Public Property fProductLevel As Double

    ''' <summary>
    ''' 底部最小液位点
    ''' </summary>
    ''' <remarks></remarks>
    <JsonProperty()>
    <DBField()>
    Public Property fFirstPoint As Double

    ''' <summary>
    ''' 增量
    ''' </summary>
    ''' <remarks></remarks>
    <JsonProperty()>
    <DBField()>
    Public Property fIncrement As Double

    ''' <summary>
    ''' 停留时间
    ''' </summary>
    ''' <remarks></remarks>
    <JsonProperty()>
    <DBField()>
    Public Property fDwellTime As Integer

    ''' <summary>
    ''' 顶部起始液位
    ''' </summary>
    ''' <remarks></remarks>
    <JsonProperty()>
    <DBField()>
    Public Property fTopScanDistance As Double
    ''' <summary>
    ''' 1为向下2为向上
    ''' </summary>
    ''' <remarks></remarks>
    <JsonProperty()>
    <DBField()>
    Public Property fTopScanDirection As Integer

    ''' <summary>
    ''' 剖面点类型
    ''' </summary>
    ''' <remarks></remarks>
    <JsonProperty()>
    <DBField()>
    Public Property fProfileType As Integer

    ''' <summary>
    ''' 剖面号
    ''' </summary>
    ''' <remarks></remarks>
    <JsonProperty()>
    <DBField()>
    Public Property fProfileNumber As Integer
    ''' <summary>
    ''' 最大液位  
    ''' </summary>
    ''' <remarks></remarks>
    <JsonProperty()>
    <DBField()>
    Public Property fMaxLevel As Double

    ''' <summary>
    ''' 最小液位
    ''' </summary>
    ''' <remarks></remarks>
    <JsonProperty()>
    <DBField()>
    Public Property fMinLevel As Double

    ''' <summary>
    ''' Starts a new, empty staging list and replaces any staging list already in progress. Points
    ''' added while receiving stay out of mPoints, so readers of mPoints never see a half-filled or
    ''' unordered set.
    ''' </summary>
    Public Sub beginReceive()
        mPointsReceive = New List(Of LTDProfilePoint)
    End Sub

    ''' <summary>
    ''' Publishes the staged points in one assignment and clears the staging reference. Call it only
    ''' after beginReceive; otherwise mPointsReceive is Nothing and mPoints becomes Nothing, which
    ''' code iterating mPoints must then handle.
    ''' </summary>
    Public Sub endReceive()
        mPoints = mPointsReceive
        mPointsReceive = Nothing
    End Sub
    ''' <summary>
    ''' 点集合
    ''' </summary>
    ''' <remarks></remarks>
    <JsonProperty()>
    Public mPoints As List(Of LTDProfilePoint)

    ''' <summary>
    ''' 接受每一条的时候，不能显示无序的东西
    ''' </summary>
    ''' <remarks></remarks>
    Public mPointsReceive As List(Of LTDProfilePoint)

    ''' <summary>
    ''' Starts mPoints as an empty list so a new profile can be iterated and serialized at once;
    ''' mPointsReceive stays Nothing until beginReceive.
    ''' </summary>
    Public Sub New()
        mPoints = New List(Of LTDProfilePoint)
    End Sub

    ''' <summary>
    ''' Makes the body of Dispose run only once, however many times it is called.
    ''' </summary>
    Private _disposed As Boolean = False

    ''' <summary>
    ''' When pDisposing is True, disposes every point in both lists and then clears them; each
    ''' point's own Dispose drops its back reference to this profile. Both list references are set
    ''' to Nothing whether or not pDisposing is True.
    ''' </summary>
    Protected Overrides Sub Dispose(pDisposing As Boolean)
        If Not _disposed Then
            Try
                If pDisposing Then
                    If Not mPoints Is Nothing Then
                        For Each lPoint In mPoints
                            lPoint.Dispose()
                        Next
                        mPoints.Clear()
                    End If
                    If Not mPointsReceive Is Nothing Then
                        For Each lPoint In mPointsReceive
                            lPoint.Dispose()
                        Next
                        mPointsReceive.Clear()
                    End If
                End If
                mPoints = Nothing
                mPointsReceive = Nothing
            Finally
                ' Set in Finally, so a point whose Dispose throws still leaves this profile marked
                ' disposed; the exception then propagates and skips MyBase.Dispose below.
                _disposed = True
            End Try
            MyBase.Dispose(pDisposing)
        End If
    End Sub

End Class


''' <summary>
''' One row of TMLNG_Profile_Points, keyed by the pair fProfileGID and fLevel, so a profile holds at
''' most one point per level. The "ProfileGID" condition selects a profile's points, and fLevel sets
''' their order. The two average properties are neither database fields nor JSON members; they are
''' read live from mProfile.
''' </summary>
<Serializable>
<JsonObject(MemberSerialization.OptIn)>
<DBTableAttribute("TMLNG_Profile_Points", False, "")>
Public Class LTDProfilePoint
    Inherits EntityBase
    Implements ICloneable


    ''' <summary>
    ''' 所属剖面标识
    ''' </summary>
    ''' <remarks></remarks>
    <JsonProperty()>
    <DBKey()>
    <DBField()>
    <DBCondition("ProfileGID")>
    <Browsable(False)>
    Public Property fProfileGID As Guid

    ''' <summary>
    ''' 液位  液位点从底部开始记录
    ''' </summary>
    ''' <remarks></remarks>
    <JsonProperty()>
    <DBField()>
    <DBKey()>
    <DBOrder(True)>
    <PropertyLableEditor("mm", 0)>
    <SRCategory(GetType(RSTankGaugeEntity), "rsCurrentPoint")>
    <SRDisplayName(GetType(RSTankGaugeEntity), "rsCurrentPointLevel")>
    Public Property fLevel As Double

    ''' <summary>
    ''' 温度
    ''' </summary>
    ''' <remarks></remarks>
    <JsonProperty()>
    <DBField()>
    <PropertyLableEditor("℃", 2)>
    <SRCategory(GetType(RSTankGaugeEntity), "rsCurrentPoint")>
    <DisplayName("rsCurrentPointTemperature")>
    Public Property fTem As Double

    ''' <summary>
    ''' 密度
    ''' </summary>
    ''' <remarks></remarks>
    <JsonProperty()>
    <DBField()>
    <PropertyLableEditor("㎏/㎥", 1)>
    <SRCategory(GetType(RSTankGaugeEntity), "rsCurrentPoint")>
    <DisplayName("rsCurrentPointDensity")>
    Public Property fDensity As Double

    ''' <summary>
    ''' 平均温度
    ''' </summary>
    ''' <remarks></remarks>
    <PropertyLableEditor("℃", 2)>
    <SRCategory(GetType(RSTankGaugeEntity), "rsAverageValue")>
    <DisplayName("rsAverageTemperature")>
    Public Property fAvgTem As Double?
        Get
            ' Every point of a profile reports the same profile-level average. The setter below
            ' ignores assigned values.
            If Not mProfile Is Nothing Then
                Return mProfile.fAvgTem
            End If
            ' A point not attached to a profile reports no average rather than zero.
            Return Nothing
        End Get
        Set(value As Double?)
        End Set
    End Property
    ''' <summary>
    ''' 平均密度
    ''' </summary>
    ''' <remarks></remarks>
    <PropertyLableEditor("㎏/㎥", 1)>
    <SRCategory(GetType(RSTankGaugeEntity), "rsAverageValue")>
    <DisplayName("rsAverageDensity")>
    Public Property fAvgDensity As Double?
        Get
            ' Same delegation as fAvgTem, reading the profile's average density.
            If Not mProfile Is Nothing Then
                Return mProfile.fAvgDensity
            End If
            Return Nothing
        End Get
        Set(value As Double?)
        End Set
    End Property

    ''' <summary>
    ''' Makes a shallow copy, so the clone shares the same mProfile instance. The two average
    ''' assignments do nothing because their setters are empty; the clone gets its averages by
    ''' sharing mProfile. For example, if the source profile has fAvgTem 15.2, the clone also reads
    ''' 15.2, and it follows later changes to that profile.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        Dim lPoint = New LTDProfilePoint()
        With Me
            lPoint.fAvgDensity = .fAvgDensity
            lPoint.fAvgTem = .fAvgTem
            lPoint.fDensity = .fDensity
            lPoint.fLevel = .fLevel
            lPoint.fProfileGID = .fProfileGID
            lPoint.fTem = .fTem
            lPoint.mProfile = .mProfile
        End With
        Return lPoint
    End Function

    ''' <summary>
    ''' 所属ctkg_profile实例
    ''' </summary>
    ''' <remarks></remarks>
    Public mProfile As LTDProfile

    ''' <summary>
    ''' mProfile stays Nothing until a caller attaches a profile, so the averages read as no value
    ''' until then.
    ''' </summary>
    Public Sub New()
    End Sub

    Private _disposed As Boolean = False

    ''' <summary>
    ''' Only drops the reference to the owning profile; the profile itself is not disposed here. The
    ''' guard flag makes repeat calls do nothing.
    ''' </summary>
    Protected Overrides Sub Dispose(pDisposing As Boolean)
        If Not _disposed Then
            Try
                mProfile = Nothing
            Finally
                _disposed = True
            End Try
            MyBase.Dispose(pDisposing)
        End If
    End Sub
End Class
''' <summary>
''' Gauge configuration row in TM_Gauge_Config, built on an extendable base parameterised by
''' TM_GaugeConfig_InnerExtend. Its identity is the base's mGID, exposed through fGID. The interface
''' getters at the end pass the fields through, returning the enum-typed fields as integers.
''' </summary>
<DBTableAttribute("TM_Gauge_Config", True, "")>
Public Class TM_Gauge_Config
    Inherits EntityFixedNameExtendAbleBase(Of TM_GaugeConfig_InnerExtend)
    Implements IGaugeConfigHostView

    ''' <summary>
    ''' Set only by linkCommunication; it stays Nothing until a matching communication entry is
    ''' found.
    ''' </summary>
    Private _Communication As Config_Communication
    Private _fGaugeName As String
    ''' <summary>
    ''' Backing store shared by mOPCItems, which exposes the list, and fOPCItems, which exposes it
    ''' as JSON, so a change through either one shows in the other.
    ''' </summary>
    Private _OPCItems As List(Of Lorvinix.OpcClient.OPCItemConfig)

    ''' <summary>
    ''' Wraps the base mGID, so the database key and the entity identity are always the same value.
    ''' The "gaugeName" condition pairs a not-equal test on this key with a Like test on fGaugeName.
    ''' </summary>
    <DBKey()>
    <DBField()>
    <DBReadSubset("GIDKey")>
    <DBCondition("gaugeName", CompareType.NotEqual)>
    <DBUnique()>
    Public Property fGID As Guid
        Get
            Return mGID
        End Get
        Set(value As Guid)
            mGID = value
        End Set
    End Property

    ''' <summary>
    ''' 内部地址
    ''' </summary>
    ''' <remarks></remarks>
    <DBField()>
    <DBOrder(True)>
    Public Property fMeterAddress As Integer

    ''' <summary>
    ''' 所属罐组标识
    ''' </summary>
    ''' <remarks></remarks>
    <DBCondition("fTankGID")>
    <DBCondition("fTankGIDAndNormal")> 
    <DBField()>
    Public Property fTankGID As Guid

    ''' <summary>
    ''' 防止重复分组时候的交叉影响
    ''' </summary>
    ''' <remarks></remarks>
    <DBField()>
    Public Property fCommGID As Guid = Guid.Empty

    ''' <summary>
    ''' 通信地址信息
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property mCommunicationConfig As Config_Communication Implements IGaugeConfigHostView.mCommunicationConfig
        Get
            Return _Communication
        End Get
    End Property

    ''' <summary>
    ''' Searches the list in order, and the first entry whose mGID equals fCommGID wins. When
    ''' nothing matches, or the list is empty, it returns False and leaves any previously linked
    ''' entry in place. A Nothing list throws when the loop starts. With the default Guid.Empty, it
    ''' links to an entry whose mGID is also empty.
    ''' </summary>
    Public Function linkCommunication(pList As List(Of Config_Communication)) As Boolean Implements IGaugeConfigHostView.linkCommunication
        For Each lComm In pList
            If fCommGID = lComm.mGID Then
                _Communication = lComm
                Return True
            End If
        Next
        Return False
    End Function
    <Obsolete("This property is expired and will be cancelled, please use with caution")>
    Public ReadOnly Property fIsAssistant As Boolean Implements IGaugeConfig.fIsAssistant
        Get
            ' True for every duty other than main, so any added duty value counts as assistant.
            Return fGaugeDuty <> EMGaugeDuty.main
        End Get
    End Property

    ''' <summary>
    ''' 液位仪设置型号。  要分测量值，后期计算值都放这里。
    ''' </summary>
    ''' <remarks></remarks>
    <DBField()>
    Public Property fGaugeType As EnumGaugeClass


    ''' <summary>
    ''' 密度测量方式。
    ''' </summary>
    ''' <remarks></remarks>
    <DBField()>
    Public Property fDensityMeasureType As EnumTankMonitor.EMDensityMeasureType

    ''' <summary>
    ''' 温度测量方式
    ''' </summary>
    ''' <remarks></remarks>
    <DBField()>
    Public Property fTemMeasureType As EnumTankMonitor.EnumTemMeasureType

    ''' <summary>
    ''' 压力测量方式
    ''' </summary>
    ''' <remarks></remarks>
    <DBField()>
    Public Property fPressMeasureType As EnumTankMonitor.EnumPressMeasureType


    ''' <summary>
    ''' The cycle collection instruction is given by the DALNOLIX and 
    ''' does not change with the model of the detector.
    ''' </summary>
    ''' <remarks>
    ''' Hide This Property 
    ''' Special instructions are required for the collector and need to be written through a class. 
    ''' Store them cumbersome. Auto-matching at every startup.
    ''' </remarks>
    <Obsolete("No longer used by the mInnerExtend. ConfigEnrafcommand instead")>
    <DBField()>
    Public Property fCycleCommand As String


    ''' <summary>
    ''' 状态
    ''' </summary>
    ''' <remarks></remarks>
    <DBField()>
    <DBCondition("fTankGIDAndNormal")>
    Public Property fState As StatusEnum

    ''' <summary>
    ''' 液位仪名称
    ''' </summary>
    ''' <remarks></remarks>
    <DBField(50)>
    <DBCondition("gaugeName", CompareType.Like)>
    Public Property fGaugeName As String
        Get
            ' An empty or missing name falls back to the meter address as text; for example, an
            ' unnamed gauge at address 12 reads as "12". This means the getter does not return an
            ' empty string.
            If String.IsNullOrEmpty(_fGaugeName) Then
                Return CStr(_fMeterAddress)
            End If
            Return _fGaugeName
        End Get
        Set(value As String)
            _fGaugeName = value
        End Set
    End Property

    ''' <summary>
    ''' 主/副表标识
    ''' </summary>
    ''' <remarks></remarks>
    <DBField()>
    Public Property fGaugeDuty As EMGaugeDuty

    ''' <summary>
    ''' 备注
    ''' </summary>
    ''' <remarks></remarks>
    <DBField(200)>
    Public Property fRemark As String


    <DBField(50)>
    Public Property fLastUser As String


    <DBField()>
    Public Property fLastTime As Date

    ''' <summary>
    ''' 最小液位高度   小于该高度，密度自动设置为0.（液位仪测量密度，在低液位的时候数据不可信，所以设置该值）  0为关闭该功能
    ''' </summary>
    ''' <remarks></remarks>
    <DBField()>
    <SRDisplayName(GetType(RSTankGaugeEntity), "rNotCalcDensityUnderLevel")>
    Public Property mNotCalcBelow As Double = 0  'mm.

    ''' <summary>
    ''' 底压自动计算密度
    ''' </summary>
    ''' <remarks></remarks>
    <DBField()>
    <SRDisplayName(GetType(RSTankGaugeEntity), "rBottomPressCalcDensity")>
    Public Property mAutoPressureToDensity As Boolean = False

    ''' <summary>
    ''' P2 是大气压 还是 正压
    ''' </summary>
    ''' <remarks></remarks> 
    <DBField()>
    <SRDisplayName(GetType(RSTankGaugeEntity), "rP2AsAtmosphericPressure")>
    Public Property p2AsAirPressure As Boolean = False

    ''' <summary>
    ''' 底压安装高度。
    ''' </summary>
    ''' <remarks></remarks>
    <DBField()>
    <SRDisplayName(GetType(RSTankGaugeEntity), "rBottomPressInstallHeight")>
    Public Property mLP As Double = 0  'mm.

    ''' <summary>
    ''' 底压转化密度的时候，密度修正值
    ''' </summary>
    ''' <remarks></remarks>
    <DBField()>
    <SRDisplayName(GetType(RSTankGaugeEntity), "rBottomPressCal;cDensityRevise")>
    Public Property mDensityRevise As Double

    ''' <summary>
    ''' OPC项
    ''' </summary>
    ''' <remarks></remarks>
    Public Property mOPCItems As List(Of Lorvinix.OpcClient.OPCItemConfig)
        Get
            Return _OPCItems
        End Get
        Set(value As List(Of Lorvinix.OpcClient.OPCItemConfig))
            _OPCItems = value
        End Set
    End Property

    ''' <summary>
    ''' Database column of up to 8000 characters that holds the OPC item list as JSON.
    ''' </summary>
    <DBField(8000, mNotCheckOriginalValue:=True)>
    Public Property fOPCItems As String
        Get
            ' A Nothing list is saved as an empty string rather than as JSON null.
            If Me._OPCItems Is Nothing Then Return String.Empty
            Return serializeJSON(Of List(Of Lorvinix.OpcClient.OPCItemConfig))(_OPCItems)
        End Get
        Set(value As String)
            ' Empty text loads as an empty list, so saving a Nothing list and reading it back
            ' gives an empty list, not Nothing.
            If String.IsNullOrEmpty(value) Then
                _OPCItems = New List(Of Lorvinix.OpcClient.OPCItemConfig)
            Else
                _OPCItems = deserializeJSON(Of List(Of Lorvinix.OpcClient.OPCItemConfig))(value)
            End If
        End Set
    End Property

#Region "RS"


    ''' <summary>
    ''' Joins the name and the address with an underscore. For example, name "T1" at address 3 gives
    ''' "T1_3". Because an unnamed gauge already reads as its address, an unnamed gauge at address 3
    ''' gives "3_3".
    ''' </summary>
    Public Overrides Function ToString() As String
        If String.IsNullOrEmpty(fGaugeName) Then
            Return fGaugeDuty.ToString & "_" & fMeterAddress
        End If
        Return fGaugeName.ToString & "_" & fMeterAddress
    End Function
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Gives the gauge a fresh identity and an empty OPC item list. fCommGID and the other fields
    ''' stay as they were, so linkCommunication is still needed to attach communication settings.
    ''' </summary>
    Public Overloads Sub init(pCommConfig As Config_Communication)
        mGID = Guid.NewGuid()
        mOPCItems = New List(Of Lorvinix.OpcClient.OPCItemConfig)
    End Sub
    Public Function getGaugeGID() As Guid Implements IGaugeConfig.getGaugeGID
        Return mGID
    End Function

    Public Function getTankGID() As Guid Implements IGaugeConfig.getTankGID
        Return fTankGID
    End Function

    Public Function getCommGID() As Guid Implements IGaugeConfig.getCommGID
        Return fCommGID
    End Function

    Public Function getGaugeAddress() As Integer Implements IGaugeConfig.getGaugeAddress
        Return fMeterAddress
    End Function

    Public Function getGaugeName() As String Implements IGaugeConfig.getGaugeName
        Return fGaugeName
    End Function

    ''' <summary>
    ''' Returns the enum's underlying integer value; the getters below do the same for duty, state
    ''' and measure types.
    ''' </summary>
    Public Function getGaugeType() As Integer Implements IGaugeConfig.getGaugeType
        Return fGaugeType
    End Function

    Public Function getGaugeDuty() As Integer Implements IGaugeConfig.getGaugeDuty
        Return fGaugeDuty
    End Function

    Public Function getGaugeState() As Integer Implements IGaugeConfig.getGaugeState
        Return fState
    End Function

    Public Function getDensityMeasureType() As Integer Implements IGaugeConfig.getDensityMeasureType
        Return fDensityMeasureType
    End Function

    Public Function getTemMeasureType() As Integer Implements IGaugeConfig.getTemMeasureType
        Return fTemMeasureType
    End Function

    Public Function getPressMeasureType() As Integer Implements IGaugeConfig.getPressMeasureType
        Return fPressMeasureType
    End Function
#End Region


End Class
''' <summary>
''' Serves as the resource type passed to the SRCategory and SRDisplayName attributes on the
''' properties above; it declares no members itself.
''' </summary>
Public Class RSTankGaugeEntity
End Class
