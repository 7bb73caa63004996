''' <summary>
''' otNone is 0, the default value. The others are bits 1, 2 and 4, and 3 is unassigned.
''' </summary>
Public Enum EMObjectType
    otNone = 0
    tank = 1
    gauge = 2
    otTankGroup = 4
    ' The tank monitor's (DalnoLix.TankMonitor) own values.
    [MObjectTypeTankAndGauge] = tank Or gauge
    [GaugeGroup] = 8
End Enum
