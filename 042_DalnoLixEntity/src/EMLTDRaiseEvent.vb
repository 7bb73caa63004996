''' <summary>
''' There are thirteen distinct bits from 1 to 4096, and setting all of them gives 8191.
''' </summary>
Public Enum EMLTDRaiseEvent
    LTDModeChanged = 1
    ProfileDataLoaded = 2
    ProbeRunChanged = 4
    StatusChanged = 8
    DensityAlarm = 16
    TemAlarm = 32
    LevelAlarm = 64
    ProfileTemAlarm = 128
    ProfileDensityAlarm = 256
    ProfileTemperatureDeviation = 512
    ProfileDensityDeviation = 1024
    BeforeProfileDataLoaded = 2048
    ProfileMeasureComplete = 4096
End Enum
