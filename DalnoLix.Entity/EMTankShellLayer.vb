Imports Lorvinix.ShareModule
''' <summary>
''' There is no zero member, so a default value of 0 matches neither layer.
''' </summary>
Public Enum EMTankShellLayer
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMTankShellLayer_inside")>
    inside = 1
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMTankShellLayer_outside")>
    outside = 2
    ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    [RST] = inside
    [_全部] = 0
End Enum
