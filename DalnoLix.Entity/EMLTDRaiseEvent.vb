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
    ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    [ProfileSanComplete] = ProfileMeasureComplete
    [ProfileReadComplete] = ProfileDataLoaded
    [BeforeProfileRead2] = BeforeProfileDataLoaded
    [LTDProbeRunChanged] = ProbeRunChanged
    [LTDStatus] = StatusChanged
    [Density] = DensityAlarm
    [Temeprature] = TemAlarm
    [Level] = LevelAlarm
    [ProfileTemperature] = ProfileTemAlarm
    [ProfileDensity] = ProfileDensityAlarm
    [None] = 0
End Enum
