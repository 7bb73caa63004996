' Stores per-tank extended settings for a gauge group and serializes them through Newtonsoft
' opt-in, so only members marked JsonProperty are written or read. Most properties are plain
' backing-field wrappers for HIMS calculation inputs, display switches, maintenance and hide
' flags, and communication addressing. The two command-list properties never return Nothing: their
' getters create and keep an empty list on first read, and the create subs replace the list with
' an empty or preset one. getDefaultEnrafCommand builds a fresh preset list for display without
' storing it. The receiver-buffer list has no such lazy creation and stays Nothing until assigned.
Imports Lorvinix.ShareModule
Imports Newtonsoft.Json
Imports DalnoLix.Contracts.TankMonitor
Imports EnumGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType

''' <summary>
''' 单个储罐内的测量管一组扩展
''' </summary>
''' <remarks></remarks>
<Serializable()>
<JsonObject(MemberSerialization.OptIn)>
Public Class TM_GaugeConfig_InnerExtend
    Inherits Lorvinix.DBProxy.ExtendBase
    Public Sub New()

    End Sub


    ''' <summary>
    ''' Defaults to False, so the simplified scheme is used only when it is switched on explicitly.
    ''' </summary>
    Private _mSoftCalcHimsDensityUseSimpleScheme As Boolean

    ''' <summary>
    ''' 仅使用罐底液体密度计算的HIMS罐的第二液密度取值时，使用简略取值算法进行取值
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), "rUseSimplifiedHimsCalculation")>
    <JsonProperty()>
    Public Property mSoftCalcHimsDensityUseSimpleScheme() As Boolean
        Get
            Return _mSoftCalcHimsDensityUseSimpleScheme
        End Get
        Set(ByVal value As Boolean)
            _mSoftCalcHimsDensityUseSimpleScheme = value
        End Set
    End Property

    ''' <summary>
    ''' The four HIMS numbers mLM, mRF, mRG and mLG all start at 0 and hold whatever is set; nothing
    ''' here checks their range.
    ''' </summary>
    Private _mLM As Decimal = 0.0D

    ''' <summary>
    ''' HIMS算法中的LM
    ''' </summary>
    ''' <remarks></remarks>
    <SRDisplayName(GetType(RSTankGaugeEntity), "rTankHeightByHimsCalc")>
    <JsonProperty()>
    Public Property mLM() As Decimal
        Get
            Return _mLM
        End Get
        Set(ByVal value As Decimal)
            _mLM = value
        End Set
    End Property

    Private _mRF As Decimal = 0.0D

    ''' <summary>
    ''' HIMS算法中的RF
    ''' </summary>
    ''' <remarks></remarks>
    <SRDisplayName(GetType(RSTankGaugeEntity), "rAtmosphericDensityByHimsCalc")>
    <JsonProperty()>
    Public Property mRF() As Decimal
        Get

            Return _mRF

        End Get
        Set(ByVal value As Decimal)
            _mRF = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to False; this flag only records the choice, and the code that acts on it lies
    ''' elsewhere.
    ''' </summary>
    Private _mRFUseSelf As Boolean
    ''' <summary>
    ''' 使用独立的大气密度参数, 而非HIMS罐设置中的
    ''' </summary>
    ''' <remarks></remarks>
    <SRDisplayName(GetType(RSTankGaugeEntity), "rIndependentAtmosphericDensity")>
    <JsonProperty()>
    Public Property mRFUseSelf() As Boolean
        Get
            Return _mRFUseSelf
        End Get
        Set(ByVal value As Boolean)
            _mRFUseSelf = value
        End Set
    End Property

    Private _mRG As Decimal = 0.0D

    ''' <summary>
    ''' HIMS算法中的RG
    ''' </summary>
    ''' <remarks></remarks>
    <SRDisplayName(GetType(RSTankGaugeEntity), "rVaporPhaseDensity")>
    <JsonProperty()>
    Public Property mRG() As Decimal
        Get
            Return _mRG
        End Get
        Set(ByVal value As Decimal)
            _mRG = value
        End Set
    End Property


    Private _mLG As Decimal = 0.0D

    ''' <summary>
    ''' HIMS算法中的LG
    ''' </summary>
    ''' <remarks></remarks>
    <SRDisplayName(GetType(RSTankGaugeEntity), "rGravityAccelerationByHimsCalc")>
    <JsonProperty()>
    Public Property mLG() As Decimal
        Get
            Return _mLG
        End Get
        Set(ByVal value As Decimal)
            _mLG = value
        End Set
    End Property


    ''' <summary>
    ''' Defaults to False, the same as mRFUseSelf, and pairs with mLG in the same way.
    ''' </summary>
    Private _mLGUseSelf As Boolean
    ''' <summary>
    ''' 使用独立的重力加速度参数, 而非HIMS罐设置中的
    ''' </summary>
    ''' <remarks></remarks>
    <SRDisplayName(GetType(RSTankGaugeEntity), "rIndependentGravityAcceleration")>
    <JsonProperty()>
    Public Property mLGUseSelf() As Boolean
        Get
            Return _mLGUseSelf
        End Get
        Set(ByVal value As Boolean)
            _mLGUseSelf = value
        End Set
    End Property

    ''' <summary>
    ''' No initializer, so the correction starts at Decimal's default of 0, which adds nothing.
    ''' </summary>
    Private _mP1Revise As Decimal

    ''' <summary>
    ''' 罐底压力修正
    ''' </summary>
    ''' <remarks></remarks>
    <SRDisplayName(GetType(RSTankGaugeEntity), "rBottomPressureCorrection")>
    <JsonProperty()>
    Public Property mP1Revise() As Decimal
        Get
            Return _mP1Revise
        End Get
        Set(ByVal value As Decimal)
            _mP1Revise = value
        End Set
    End Property

    ''' <summary>
    ''' Like mP1Revise, this starts at 0.
    ''' </summary>
    Private _mP3Revise As Decimal

    ''' <summary>
    ''' 气相压力修正
    ''' </summary>
    ''' <remarks></remarks>
    <SRDisplayName(GetType(RSTankGaugeEntity), "rGasPhasePressureCorrection")>
    <JsonProperty()>
    Public Property mP3Revise() As Decimal
        Get
            Return _mP3Revise
        End Get
        Set(ByVal value As Decimal)
            _mP3Revise = value
        End Set
    End Property

    ''' <summary>
    ''' Auto-property with no display-name attribute; it defaults to False and is still serialized.
    ''' </summary>
    <JsonProperty()>
    Public Property mCalcDensityWriteBack As Boolean

    Private _mFullPatternServoMeasure As Boolean
    ''' <summary>
    ''' 以完整样式(呈现组成\称重\密度\水数据)呈现伺服测量结果, 还是只是单存的密度数值
    ''' </summary>
    ''' <remarks></remarks>
    <SRDisplayName(GetType(RSTankGaugeEntity), "rFullPatternServoMeasure")>
    <JsonProperty()>
    Public Property mFullPatternServoMeasure() As Boolean
        Get
            Return _mFullPatternServoMeasure
        End Get
        Set(ByVal value As Boolean)
            _mFullPatternServoMeasure = value
        End Set
    End Property

    ''' <summary>
    ''' Separate from mFullPatternServoMeasure, so the water result and the servo result can each
    ''' take their own style.
    ''' </summary>
    Private _mFullPatternWaterMeasure As Boolean
    ''' <summary>
    ''' 以完整样式呈现伺服-水测量结果, 还是只是单存的密度数值
    ''' </summary>
    ''' <remarks></remarks>
    <SRDisplayName(GetType(RSTankGaugeEntity), "rFullPatternWaterMeasure")>
    <JsonProperty()>
    Public Property mFullPatternWaterMeasure() As Boolean
        Get
            Return _mFullPatternWaterMeasure
        End Get
        Set(ByVal value As Boolean)
            _mFullPatternWaterMeasure = value
        End Set
    End Property

    Private _mShowDobber As Boolean
    ''' <summary>
    ''' 动态显示浮子的流速变化值
    ''' </summary>
    ''' <remarks></remarks>
    <SRDisplayName(GetType(RSTankGaugeEntity), "rDisplayFloat")>
    <JsonProperty()>
    Public Property mShowDobber() As Boolean
        Get
            Return _mShowDobber
        End Get
        Set(ByVal value As Boolean)
            _mShowDobber = value
        End Set
    End Property


    ''' <summary>
    ''' 收发模块的连接配置
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), "rReceiveBufferConfig")>
    <JsonProperty()>
    Public Property mReceiverBufferConfig() As List(Of ETReceiverBufferConfig)


    ''' <summary>
    ''' Starts as False explicitly.
    ''' </summary>
    Private _mInRepair As Boolean = False
    ''' <summary>
    ''' 维护状态
    ''' </summary>
    ''' <remarks></remarks>
    <SRDisplayName(GetType(RSTankGaugeEntity), "rMaintenanceState")>
    <JsonProperty()>
    Public Property mInRepair() As Boolean
        Get
            Return _mInRepair
        End Get
        Set(ByVal value As Boolean)
            _mInRepair = value
        End Set
    End Property

    ''' <summary>
    ''' Nullable, so Nothing (never set, or missing from the JSON) stays distinct from an explicit
    ''' False.
    ''' </summary>
    Private _mHide As Boolean?
    ''' <summary>
    ''' 隐藏通道组
    ''' </summary>
    ''' <remarks></remarks>
    <SRDisplayName(GetType(RSTankGaugeEntity), "rHiddenGauge")>
    <JsonProperty()>
    Public Property mHide() As Boolean?
        Get
            Return _mHide
        End Get
        Set(ByVal value As Boolean?)
            _mHide = value
        End Set
    End Property

    ''' <summary>
    ''' Three-state like mHide; Nothing means the setting was never given.
    ''' </summary>
    Private _seroHaveWaterMeasure As Boolean?

    ''' <summary>
    ''' 有水计量的Sero罐
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), "rServoIncludesWaterMeasurement")>
    <JsonProperty()>
    Public Property seroHaveWaterMeasure() As Boolean?
        Get
            Return _seroHaveWaterMeasure
        End Get
        Set(ByVal value As Boolean?)
            _seroHaveWaterMeasure = value
        End Set
    End Property

    ''' <summary>
    ''' Both address fields start at 0; this code sets no meaning for their values.
    ''' </summary>
    Private _commAddressType As Byte
    <JsonProperty()>
    <SRDisplayName(GetType(RSTankGaugeEntity), "rCommAddressType")>
    Public Property commAddressType() As Byte
        Get
            Return _commAddressType
        End Get
        Set(ByVal value As Byte)
            _commAddressType = value
        End Set
    End Property
    Private _commOtherAddress As Integer
    <JsonProperty()>
    <SRDisplayName(GetType(RSTankGaugeEntity), "rCommAddress")>
    Public Property commOtherAddress() As Integer
        Get
            Return _commOtherAddress
        End Get
        Set(ByVal value As Integer)
            _commOtherAddress = value
        End Set
    End Property

    ''' <summary>
    ''' Can hold Nothing after construction, after deserialization without the field, or after the
    ''' setter is given Nothing; the getter covers every one of these cases.
    ''' </summary>
    Private _enrafCommandConfig As List(Of EnrafCommand)
    <JsonProperty()>
    <SRDisplayName(GetType(RSTankGaugeEntity), "rGPUCmdList")>
    Public Property enrafCommandConfig As List(Of EnrafCommand)
        Get
            ' The new empty list is stored, not just returned, so later reads return that same
            ' instance and items a caller adds to it persist.
            If _enrafCommandConfig Is Nothing Then
                createEmptyEnrafCommand()
            End If

            Return _enrafCommandConfig
        End Get
        Set(value As List(Of EnrafCommand))
            ' Accepts Nothing without complaint; the next Get turns it into an empty list.
            _enrafCommandConfig = value
        End Set
    End Property
    ''' <summary>
    ''' Discards any existing entries by swapping in a new list; a reference a caller held earlier
    ''' keeps the old contents.
    ''' </summary>
    Sub createEmptyEnrafCommand()
        _enrafCommandConfig = New List(Of EnrafCommand)
    End Sub
    ''' <summary>
    ''' Replaces the stored list with the two preset entries, the same ones getDefaultEnrafCommand
    ''' returns, but these are kept.
    ''' </summary>
    Sub createDefaultEnrafCommand()
        _enrafCommandConfig = New List(Of EnrafCommand)
        _enrafCommandConfig.Add(New EnrafCommand("BB", 1, EnumGaugeValueType.Value))
        _enrafCommandConfig.Add(New EnrafCommand("BC", 5, EnumGaugeValueType.GaugeDensity))
    End Sub
    ''' <summary>
    ''' Keeps only the first of the two preset entries.
    ''' </summary>
    Sub createDefaultEnrafCommandOnlyLevel()
        _enrafCommandConfig = New List(Of EnrafCommand)
        _enrafCommandConfig.Add(New EnrafCommand("BB", 1, EnumGaugeValueType.Value))
    End Sub


    ''' <summary>
    ''' 为了设置界面展示出其配置值, 构造出一个不存储的默认值
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function getDefaultEnrafCommand()
        ' Builds a new list on every call and never touches _enrafCommandConfig, so editing the
        ' result changes no setting. Declared without a return type, the function hands callers an
        ' Object that they must cast.
        Return New List(Of EnrafCommand) From {New EnrafCommand("BB", 1, EnumGaugeValueType.Value),
                           New EnrafCommand("BC", 5, EnumGaugeValueType.GaugeDensity)}
    End Function


    ''' <summary>
    ''' Separate from _enrafCommandConfig, with its own lazy creation and preset.
    ''' </summary>
    Private _enrafHourCommandConfig As List(Of EnrafCommand)

    <JsonProperty()>
    <SRDisplayName(GetType(RSTankGaugeEntity), "rGPUHourLookupCmdList")>
    Public Property enrafHourCommandConfig As List(Of EnrafCommand)
        Get
            ' Same pattern as enrafCommandConfig: the new empty list is stored so later reads
            ' share it.
            If _enrafHourCommandConfig Is Nothing Then
                createEmptyEnrafHourCommand()
            End If

            Return _enrafHourCommandConfig
        End Get
        Set(value As List(Of EnrafCommand))
            _enrafHourCommandConfig = value
        End Set
    End Property
    ''' <summary>
    ''' Replaces any existing entries with a new empty list.
    ''' </summary>
    Sub createEmptyEnrafHourCommand()
        _enrafHourCommandConfig = New List(Of EnrafCommand)
    End Sub
    ''' <summary>
    ''' Replaces the list with a single preset entry.
    ''' </summary>
    Sub createDefaultEnrafHourCommand()
        _enrafHourCommandConfig = New List(Of EnrafCommand)
        _enrafHourCommandConfig.Add(New EnrafCommand("BZLP", 24, EnumGaugeValueType.Value))
    End Sub

    ''' <summary>
    ''' Gauge address used as the device address; also held by TM_Gauge_InnerExtend.
    ''' </summary>
    <JsonProperty()>
    Public Property gaugeAddressAsDeviceAddress As Boolean?

    ''' <summary>
    ''' Level correction added to each level read; also held by TM_Gauge_InnerExtend.
    ''' </summary>
    <JsonProperty()>
    Public Property levelCorrection As Integer
End Class
