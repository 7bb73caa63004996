''' <summary>
''' Values are separate bits &amp;H1 to &amp;H8, and setting all of them gives 15.
''' </summary>
Public Enum EMDensityHistorySaveFlag
    emByHimsChange = &H1
    emByServoMission = &H2
    dhsf_RefDensity = &H4
    dhsf_timer = &H8
    ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    [mMission] = emByServoMission
    [mTiming] = dhsf_timer
    [mDensity] = emByHimsChange
End Enum
