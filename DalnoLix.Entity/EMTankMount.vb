Imports Lorvinix.ShareModule
''' <summary>
''' Separate bits 1, 2 and 4, so mounts can be combined in a mask.
''' </summary>
Public Enum EMTankMount
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMTankMount_ceiling")>
    ceiling = 1
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMTankMount_wall")>
    wall = 2
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMTankMount_floor")>
    floor = 4
    ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    [Shell] = wall
    [_全部] = 0
End Enum
