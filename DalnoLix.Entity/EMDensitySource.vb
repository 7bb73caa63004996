Imports Lorvinix.ShareModule
''' <summary>
''' The bits differ from EMDensityMeasureType: HIMS is 4 in both enums, but servo is 8 here and 2
''' there. Casts between them do not map.
''' </summary>
Public Enum EMDensitySource
    ' No source chosen: the default one applies (Config_Tank_Extend.mObsDensityFrom).
    pDefault = 0
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMDensitySource_manualDensity")>
    manualDensity = 1
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMDensitySource_mixDensity")>
    mixDensity = 2
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMDensitySource_himsDensity")>
    himsDensity = 4
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMDensitySource_servoDensity")>
    servoDensity = 8
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMDensitySource_otherDensity")>
    otherDensity = 16
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMDensitySource_ltdDensity")>
    ltdDensity = 32
    ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    [None] = pDefault
    [Hims] = himsDensity
    [Servo] = servoDensity
    [Mix] = mixDensity
End Enum
