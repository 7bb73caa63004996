''' <summary>
''' Values are separate bits 1, 2 and 4, so modes can be combined in a mask.
''' </summary>
Public Enum EMLPAmendmentMode
    simpleMode = 1
    activeMode = 2
    historyMode = 4
    ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    [mDynamic] = activeMode
    [MLP] = simpleMode
    [eSingleLevelAmendmentByRealObsDensity] = simpleMode
    [eLPCalcForDataSource] = activeMode
    [LPSimpleAjuse] = historyMode
    [SimspleAmendment] = simpleMode
    [mType2] = activeMode
    [IntervalPeriod] = historyMode
    [AcitveLPAmendmentMode] = activeMode
    [HistoryLPAmendmentMode] = historyMode
    [Close] = 0
End Enum
