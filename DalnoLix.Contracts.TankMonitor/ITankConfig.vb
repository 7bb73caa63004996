Imports Lorvinix.Contracts.Share
Imports DalnoLix.Contracts.Base

''' <summary>
''' Interface of Tank config.
''' </summary>
Public Interface ITankConfig
    Inherits ITankConfigInfoHostView

    ''' <summary>
    ''' These are writable counterparts of the read-only members mTankGID, mTankName, mTankIndex and
    ''' mProductGID. The contract does not tie each pair together.
    ''' </summary>
    Property fGID() As Guid
    Property fTankName() As String
    Property fTankIndex() As Integer
    Property fProductGID() As Guid
    Property fVolume() As Decimal
    Property fZeroLocation() As Decimal
    Property fHeight() As Decimal
    ''' <summary>
    ''' rst aggregation on TankData.mTankStatus
    ''' </summary>
    ''' <returns></returns>
    Property fRunStateSet() As Integer
    ReadOnly Property mRunStateSetText() As String
    ''' <summary>
    ''' This is the writable twin of the read-only mTankStatus; both are StatusEnum.
    ''' </summary>
    Property fStatus() As StatusEnum
    Property fRemark() As String
    Property fTankType() As Integer
    Property fGroup() As String
    Property fWarehouse() As String
    Property fMaterial() As String
    Property fCreator() As String
    Property fCreateTime() As Date
    Property fUpdator() As String
    Property fUpdateTime() As Date

    ''' <summary>
    ''' exist in VB6.TankConfig.FTB but not in TankConfig.xml, it can show in TankMonitor/TankConfig for UI set by user for flow control. 
    ''' </summary>
    Property mHistoryFlowRate() As Decimal
    Property mRealFlowRate() As Decimal

    ''' <summary>
    ''' true: safeLevel oberflow to lower status for tank, false: safeLevel oberflow to upper status and higher status.
    ''' </summary>
    ''' <returns></returns>
    Property forceUserVerifyInput() As Boolean

    ''' <summary>
    ''' true: safeLevel oberflow to lower status for tank, false: safeLevel oberflow to upper status and higher status.
    ''' </summary>
    ''' <returns></returns>
    Property forceUserVerifyOutput() As Boolean

    Property notificationUserBeginInput As Boolean
    Property notificationUserBeginOutput As Boolean
    ''' <summary>
    ''' Nullable, so Nothing means no level is set. The switch on the next line turns the rule on or
    ''' off.
    ''' </summary>
    Property underTheLevelAutoEmptyLock() As Decimal?    ' = 0 ; //20171010在前一天的工作日任务后，液位低于这个液位自动执行空罐锁>等于<这个液位自业务说明
    Property autoEmptyLockByUnderLowLevel() As Boolean   ' = false ; //20171201是否启用上述自动空罐锁

#Region "流量监控设置"
    Property mEnableMixDensity() As Boolean
    Property mTempEnableMixDensity() As Boolean
    Property mEnableFlowMonitorForIn() As Boolean
    Property mEnableFlowMonitorForOut() As Boolean
    Property mEnableStillMonitor() As Boolean
    Property mAutoCreateTask() As Boolean
    Property mP1Offset() As Decimal
    Property mP2Offset() As Decimal
    Property mP3Offset() As Decimal
    Property mHIMSFluctuationFilter() As Boolean
    ''' <summary>
    ''' Pairs with the filter switch above. The contract sets no range for it.
    ''' </summary>
    Property mHIMSFilterScale() As Integer
    Property mUseServoDensityLevel() As Decimal
    Property mUseAmbientTem() As Boolean

    ''' <summary>
    ''' true:向前N分钟内取平均密度 计算流量  false：与前一分钟相比的值 计算流量 默认false
    ''' </summary>
    ''' <returns></returns>
    Property mStaticRateForFlow() As Boolean

    Property mCalcFlowGap() As Integer

    Property mNoFlowMinuteForIn() As Integer

    Property mNoFlowMinuteForOut() As Integer
    ''' <summary>
    ''' 20190228-流量稳定时间，只有经过稳定时间的计算流量才能用来预测罐是否满/空
    ''' </summary>
    ''' <returns></returns>
    Property flowStableSecond() As Integer
#End Region

    ''' <summary>
    ''' 20200306-就地长时间不流动，自动调整为静止
    ''' </summary>
    ''' <returns></returns>
    Property inAutoChangeToStillWhenLongTimeNoFlow() As Boolean
    ''' <summary>
    ''' 20200306-不流动的时间
    ''' </summary>
    ''' <returns></returns>
    Property noFlowMinuteForInAutoChangeToStill() As Integer

    ''' <summary>
    ''' 20200306-出就地长时间不流动，自动调整为静止
    ''' </summary>
    ''' <returns></returns>
    Property outAutoChangeToStillWhenLongTimeNoFlow() As Boolean
    ''' <summary>
    ''' 20200306-不流动的时间
    ''' </summary>
    ''' <returns></returns>
    Property noFlowMinuteForOutAutoChangeToStill() As Integer


#Region "32位寄存器"
    ''' <summary>
    ''' Returns a result rather than a bare TValue, so check for success before using the value.
    ''' </summary>
    Function getInnerExtendValue(Of TValue)(ByVal pKeyName As String) As ISuccessFailResult(Of TValue)

    ''' <summary>
    ''' Safe limits are Decimal here but Double on ITankData's fMaxSafeVolume and related members.
    ''' </summary>
    Property fMaxSafeVolume() As Decimal
    Property fMinSafeVolume() As Decimal
    Property fMaxSafeHeight() As Decimal
    Property fMinSafeHeight() As Decimal
    Property fEmptyVolume() As Decimal
    Property fMaxTemperature() As Decimal
    Property fMinTemperature() As Decimal
    Property fRefTemperature() As Decimal
    Property fGuanBiTemperatureRevise() As Decimal
    Property fHeatExpansionCoefficient() As Decimal
    Property fImpurityRate() As Decimal
    Property fHaveWater() As Boolean

    Property fCalTankShell() As Boolean
    Property fUseShellTem() As Boolean
    Property fNotMeasure1L() As Decimal
    Property fNotMeasure1H() As Decimal
    Property fNotMeasure2L() As Decimal
    Property fNotMeasure2H() As Decimal
    Property fAirDensity() As Decimal
    Property fTankShowName() As String
    Property fAutoConversion() As Boolean
    Property fMinLevelFlow() As Decimal
    Property fMaxLevelFlow() As Decimal
    Property fMinVolumeFlow() As Decimal
    Property fMaxVolumeFlow() As Decimal
    Property fMinWeightFlow() As Decimal
    Property fMaxWeightFlow() As Decimal
    Property fNotHeatInsulation() As Boolean
    Property fCalcByDCF() As Boolean
    Property fCalcByVCF() As Boolean
    Property fComputerWithTable() As Boolean
    Property fFuDingZhiChengHeight() As decimal
    Property fFuDingBeginHeight() As decimal
    Property fFuDingWeight() As decimal
    Property fFloatTrayCalcByWeight() As Boolean
    Property fCalcVapour() As Boolean
    Property fWaterAbove() As Boolean
    Property fBallTankRadii() As Decimal
#End Region

End Interface
