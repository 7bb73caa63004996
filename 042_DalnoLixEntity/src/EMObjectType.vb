''' <summary>
''' otNone is 0, the default value. The others are bits 1, 2 and 4, and 3 is unassigned.
''' </summary>
Public Enum EMObjectType
    otNone = 0
    tank = 1
    gauge = 2
    otTankGroup = 4
    ' The tank monitor's (038) names.
    mNothing = otNone
    ' The tank monitor's (038) names of the same values (and its own values where it names more).
    [None] = otNone
    [MObjectTypeTank] = tank
    [MObjectTypeGauge] = gauge
    [MObjectTypePartGauge] = gauge
    [MObjectTypeTankAndGauge] = tank Or gauge
    [仪表] = gauge
    [TankData] = tank
    [GaugeGroup] = 8
    [TankGroup] = otTankGroup
    [PTank] = tank
    [PGauge] = gauge
    [mTank] = tank
    [mTankFarm] = otTankGroup
    [mTankGroup] = otTankGroup
End Enum
