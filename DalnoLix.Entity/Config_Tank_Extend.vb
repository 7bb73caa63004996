' Holds the extended per-tank settings that travel as JSON, plus the multi-point density settings
' nested inside them. Both classes use opt-in serialization, so only members tagged JsonProperty
' are written and read; read-only and private members are left out. The display names come from
' resource entries. Most members are plain values. The active module list is created on demand and
' updated in place by level. TankConfig_MixDensity turns a list of servo density readings into one
' density: it averages the readings inside a height window around the sampling level, or falls
' back to the reading nearest that level.
Imports System.ComponentModel
Imports Lorvinix.ShareModule
Imports Newtonsoft.Json

Imports Lorvinix.DBProxy

<Serializable>
<JsonObject(MemberSerialization.OptIn)>
Public Class Config_Tank_Extend
    Inherits ExtendBase

    <DisplayName("Hidden")>
    <JsonProperty>
    Public Property mHidden As Boolean = False

    <DisplayName("CustomStateList")>
    <JsonProperty>
    Public Property mCustomStateList As List(Of String) = New List(Of String)

    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rProductOwnerID))>
    <JsonProperty>
    Public Property mProductOwnerID As String

    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rMaintenanceState))>
    <JsonProperty>
    Public Property mInRepair As Boolean = False

    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rInpurityMoistureOnlyCalculInWeightStage))>
    <JsonProperty>
    Public Property mCalcImpurityByWeight As Boolean = False

    '基本高度
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rRefLevel))>
    <JsonProperty>
    Public Property mBeginLevel As Decimal = Decimal.Zero


    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rUseRefDensityWhenChemical))>
    <JsonProperty>
    Public Property mChemicalCalculatorWeightUseRefDensity As Boolean

    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rEnableHimsCorrectionOnHost))>
    <JsonProperty>
    Public Property mEnableHimsDensityCorrection As Boolean

    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rAutoAnalyzeLP))>
    <JsonProperty>
    Public Property mEnableAutoAnalyzeLP As Boolean

    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rAutoUpdateLP))>
    <JsonProperty>
    Public Property mEnableAutoUpdateLP As Boolean

    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rAutoLPCorrectionMode))>
    <JsonProperty>
    Public Property mAutoLPAmendmentMode As EMLPAmendmentMode

    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rLPDynamicCorrectionRefValue))>
    <JsonProperty>
    Public Property mActiveLPAmendmentBaseValue As Double?

    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rLPDynamicCorrectionMean))>
    <JsonProperty>
    Public Property mActiveLPAmendmentAvgValue As Double?

    ''' <summary>
    ''' The getter never returns Nothing, because it creates an empty list on first read. Callers
    ''' and the serializer can add to it without a null check. The setter can still store Nothing,
    ''' and the next read replaces it with a new empty list.
    ''' </summary>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rDynamicLPModel))>
    <JsonProperty>
    Public Property mActiveLPModuleList As List(Of JOActiveLPModule)
        Get
            If _ActiveLPModuleList Is Nothing Then _ActiveLPModuleList = New List(Of JOActiveLPModule)
            Return _ActiveLPModuleList
        End Get
        Set(value As List(Of JOActiveLPModule))
            _ActiveLPModuleList = value
        End Set
    End Property
    ''' <summary>
    ''' Upserts one module keyed by level: a new level is appended, and an existing level has its
    ''' value replaced in place. The list stays free of new duplicate levels as long as all adds go
    ''' through here.
    ''' </summary>
    Public Function addToActiveLPModuleList(pItem As JOActiveLPModule) As SuccessFailResult
        If _ActiveLPModuleList Is Nothing Then _ActiveLPModuleList = New List(Of JOActiveLPModule)
        ' The levels are matched by equality. If the list already holds several entries with the
        ' same level, for example from a direct assignment, only the first one is updated.
        Dim mFindItem = _ActiveLPModuleList.Find(Function(p) p.mLevel = pItem.mLevel)
        If mFindItem Is Nothing Then
            _ActiveLPModuleList.Add(pItem)
        Else
            ' Only mLP is copied across; the stored object is kept, and every other field of pItem
            ' is discarded.
            mFindItem.mLP = pItem.mLP
        End If
        ' There is no failing path, so every call reports success.
        Return SuccessFailResult.mSuccessResult
    End Function
    ''' <summary>
    ''' This backing list is private and has no JsonProperty tag, so it is not serialized itself;
    ''' its contents travel through mActiveLPModuleList.
    ''' </summary>
    Private Property _ActiveLPModuleList As List(Of JOActiveLPModule)

    <JsonProperty>
    Public Property mPVolumeTableNotMultiplyByDensity As Boolean = False

    <JsonProperty>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rAsphaltVCFCalculationType))>
    Public Property mPitchVCFTableClass As Integer = 1

    <JsonProperty>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rObsDensitySource))>
    Public Property mObsDensityFrom As EMDensitySource = EMDensitySource.pDefault

    <JsonProperty>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rSkinTemAlarmConfig))>
    Public Property mShellTemConfig As EBShellTemAlarmConfig = New EBShellTemAlarmConfig

    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rTankTopDiameter))>
    <JsonProperty()>
    Public Property mTopDiameter As Int32?

    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rTankBottomDiameter))>
    <JsonProperty()>
    Public Property mBottomDiameter As Int32?

    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rSkinTemRadiationRange))>
    <JsonProperty>
    Public Property mShellTemViewRange As Int32 = 5

    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rMixedDensityConfig))>
    <JsonProperty>
    Public Property mMixDensity As New TankConfig_MixDensity

    <JsonProperty>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rVolumeTableVersion))>
    Public Property mVolumeTableVersion As String = "1.0"

    <JsonProperty>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rVolumeTableUpdateTime))>
    Public Property mVolumeTableUpdateTime As Nullable(Of Date)


    <JsonProperty>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rVolumeTableUpdateUser))>
    Public Property mVolumeTableUpdateUser As String

    <JsonProperty>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rVolumeTableUpdateDescription))>
    Public Property mVolumeTableUpdateInfo As String

End Class
''' <summary>
''' 多点密度配置
''' </summary>
<Serializable>
<JsonObject(MemberSerialization.OptIn)>
Public Class TankConfig_MixDensity
    Inherits ExtendBase

    ''' <summary>
    ''' This is the centre of the sampling window. With the defaults, the window runs from 1000 −
    ''' 500 = 500 to 1000 + 1000 = 2000.
    ''' </summary>
    <JsonProperty>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rMixedDensityLevelSampling))>
    Public Property mLevelSampling As Integer = 1000
    ''' <summary>
    ''' This value is derived, not serialized, and is recomputed from mLevelSampling and the margins
    ''' on every read, so changing either one moves the window at once.
    ''' </summary>
    Public ReadOnly Property mSamplingBottom As Double
        Get
            Return mLevelSampling - mBottomMargin
        End Get
    End Property
    Public ReadOnly Property mSamplingTop As Double
        Get
            Return mLevelSampling + mTopMargin
        End Get
    End Property
    <JsonProperty>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rMixedDensityTopLevelSampling))>
    Public Property mTopMargin As Double = 1000
    <JsonProperty>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rMixedDensityBottomLevelSampling))>
    Public Property mBottomMargin As Double = 500
    <JsonProperty>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rMixedDensityAmendType))>
    Public Property mFactorType As Integer = 1
    ''' <summary>
    ''' The bits of mFactorType: 1 corrects by the HIMS and servo densities (mActiveFactor), 2 adds the fixed factor (mSettledFactor).
    ''' </summary>
    <Flags>
    Public Enum EnumFactorType
        通过两种密度值调整 = 1
        固定修正系数 = 2
    End Enum
    <JsonProperty>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rMixedDensityDynamicCorrectionRatio))>
    Public Property mActiveFactor As Double = 1 ''动态系数
    <JsonProperty>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rMixedDensityFixedCorrectionRatio))>
    Public Property mSettledFactor As Double = 0 ''固定系数
    <JsonProperty>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rUseNearestValueWhenNoValue))>
    Public Property mGetNearbyWhenNoValue As Boolean = True
    <JsonProperty>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rNotCorrectedWhenBelowSpecifiedLevel))>
    Public Property mDisableFactorWhenLowLevel As Boolean = True
    <JsonProperty>
    <SRDisplayName(GetType(RSTankGaugeEntity), NameOf(RSTankGaugeEntity.rNotCorrectedLevel))>
    Public Property mFactorLevel As Double = 1000

    ''' <summary>
    ''' 多点密度
    ''' </summary>
    ''' <param name="pMulitDensity">多点密度值</param>
    Public Function getSamplingAvgDensity(pMulitDensity As List(Of ServoDensityItem)) As SuccessFailResult(Of Decimal)
        ' A missing or empty list fails early with a resource message. As a result, the fallback
        ' search below always has at least one reading.
        If pMulitDensity Is Nothing OrElse pMulitDensity.Count = 0 Then Return SuccessFailResult(Of Decimal).createFail(My.Resources.RSTankGaugeEntity.rNoMultipointServoDensityValue)
        Dim mDensityCount As Integer
        Dim mDensityValue As Decimal
        For Each mDensity In pMulitDensity
            ' Both bounds are inclusive. When a reading has no height, the comparison yields
            ' Nothing, which If treats as False, so that reading is skipped here.
            If mDensity.mMeterHeight >= mSamplingBottom AndAlso mDensity.mMeterHeight <= mSamplingTop Then
                ' A reading with no density value adds zero but still counts toward the divisor,
                ' so it pulls the average down.
                mDensityValue += mDensity.mDensityValue.GetValueOrDefault(0.0D)
                mDensityCount += 1
            End If
        Next
        ' The fallback also runs when readings are in range but sum to zero, for example when
        ' every one of them lacks a density value.
        If mDensityCount = 0 OrElse mDensityValue = 0 Then
            If mGetNearbyWhenNoValue Then
                ' The nearest search works as follows. With a sampling level of 1000 and readings
                ' at heights 300 and 2500, the gaps are 700 and 1500, so the density at height 300
                ' is returned.
                Dim mDensityGap As Double = Double.MaxValue
                Dim mTempGap As Double = Double.MaxValue
                Dim mNearDensity As Decimal
                For Each mdensity In pMulitDensity
                    ' A reading with no height is treated as height 0, so it still takes part and
                    ' can win when the sampling level is low.
                    mDensityGap = Math.Abs(mdensity.mMeterHeight.GetValueOrDefault(0) - mLevelSampling)
                    ' The comparison is strictly less-than, so on equal gaps the earlier reading
                    ' in the list wins.
                    If mDensityGap < mTempGap Then
                        mNearDensity = mdensity.mDensityValue.GetValueOrDefault(0)
                        mTempGap = mDensityGap
                    End If
                Next
                ' If the nearest reading has no density value, this returns success with 0.
                Return SuccessFailResult(Of Decimal).createSuccess(Math.Round(mNearDensity, 3))
            Else
                Return SuccessFailResult(Of Decimal).createFail(My.Resources.RSTankGaugeEntity.rNoServoDensityValueInSamplingRange) '没有范围内的数据
            End If
        End If
        ' For example, with the default window of 500 to 2000 and readings of 0.85 at 900 and 0.87
        ' at 1500, the sum is 1.72 over 2 readings, giving 0.860.
        Return SuccessFailResult(Of Decimal).createSuccess(Math.Round(mDensityValue / mDensityCount, 3))
    End Function
End Class
