''' <summary>
''' Event kinds the LTD logic can raise; each value is a distinct power of two, so several kinds fit
''' in one combined flag value.
''' </summary>
Public Enum EMLTDRaiseEvent As Integer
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
