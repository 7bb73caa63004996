Public Enum EMObjectType
    '储罐
    tank = &H1

    '仪表
    gauge = &H2

    ' The output module's (DalnoLix.TankMonitorFacade) names of the same objects.
    eTank = tank
    mEMTank = tank
    rTank = tank
    eGauge = gauge
    mEMGauge = gauge
    rGauge = gauge
End Enum
