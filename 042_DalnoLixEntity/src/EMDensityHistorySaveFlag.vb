''' <summary>
''' Values are separate bits &amp;H1 to &amp;H8, and setting all of them gives 15.
''' </summary>
Public Enum EMDensityHistorySaveFlag
    emByHimsChange = &H1
    emByServoMission = &H2
    dhsf_RefDensity = &H4
    dhsf_timer = &H8
End Enum
