' Names the extended status conditions reported for an LTD gauge, one bit per condition from &H1
' to &H4000. Each description is looked up through RSTankGaugeEntity resources rather than
' EnumDefind.
Imports Lorvinix.ShareModule
Public Enum EMLTDExtendStatus
    ''' <summary>
    ''' No two values overlap. For example, mMetric Or mDriveDisable gives &amp;H30, and And with
    ''' either member is still nonzero, so a condition is tested with And rather than by comparing
    ''' equality.
    ''' </summary>
    <SRDescriptionAttribute(GetType(RSTankGaugeEntity), "rsEMLTDExtendStatus_mBottomReference")>
    mBottomReference = &H1
    <SRDescriptionAttribute(GetType(RSTankGaugeEntity), "rsEMLTDExtendStatus_mLowerSensor")>
    mLowerSensor = &H2
    <SRDescriptionAttribute(GetType(RSTankGaugeEntity), "rsEMLTDExtendStatus_mUpperSensor")>
    mUpperSensor = &H4
    <SRDescriptionAttribute(GetType(RSTankGaugeEntity), "rsEMLTDExtendStatus_mInterlock")>
    mInterlock = &H8
    <SRDescriptionAttribute(GetType(RSTankGaugeEntity), "rsEMLTDExtendStatus_mMetric")>
    mMetric = &H10
    <SRDescriptionAttribute(GetType(RSTankGaugeEntity), "rsEMLTDExtendStatus_mDriveDisable")>
    mDriveDisable = &H20
    <SRDescriptionAttribute(GetType(RSTankGaugeEntity), "rsEMLTDExtendStatus_mReelAlarmDisable")>
    mReelAlarmDisable = &H40
    <SRDescriptionAttribute(GetType(RSTankGaugeEntity), "rsEMLTDExtendStatus_mReelAlarm")>
    mReelAlarm = &H80
    <SRDescriptionAttribute(GetType(RSTankGaugeEntity), "rsEMLTDExtendStatus_mProbeUncalibrated")>
    mProbeUncalibrated = &H100
    ''' <summary>
    ''' mIntervalTimer, declared at the end, is another name for this same bit, &amp;H200, so a name
    ''' lookup of &amp;H200 may return either name.
    ''' </summary>
    <SRDescriptionAttribute(GetType(RSTankGaugeEntity), "rsEMLTDExtendStatus_mInternalTimer")>
    mInternalTimer = &H200
    <SRDescriptionAttribute(GetType(RSTankGaugeEntity), "rsEMLTDExtendStatus_mProbeAtLiquidLevel")>
    mProbeAtLiquidLevel = &H400
    <SRDescriptionAttribute(GetType(RSTankGaugeEntity), "rsEMLTDExtendStatus_mSCNotResponding")>
    mSCNotResponding = &H800
    <SRDescriptionAttribute(GetType(RSTankGaugeEntity), "rsEMLTDExtendStatus_mBitTestMode")>
    mBitTestMode = &H1000
    <SRDescriptionAttribute(GetType(RSTankGaugeEntity), "rsEMLTDExtendStatus_mAlarmBitTestMode")>
    mAlarmBitTestMode = &H2000
    ''' <summary>
    ''' &amp;H4000 is the highest bit. No member has the value zero, so a status with no bits set
    ''' has no member name and prints as the number.
    ''' </summary>
    <SRDescriptionAttribute(GetType(RSTankGaugeEntity), "rsEMLTDExtendStatus_mSimulatorMode")>
    mSimulatorMode = &H4000
    ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    [mIntervalTimer] = mInternalTimer
End Enum
