''' <summary>
''' refreshAll is its own bit (1), not the union of the others (2+4+8+16 = 30).
''' </summary>
Public Enum EnumTankBaseChanged
    refreshAll = 1
    tankBaseRefDensityChanged = 2
    visibleChanged = 4
    emptyLockChanged = 8
    maintenanceChanged = 16
    ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    [IsConfigObject] = refreshAll
    [TANK_EmptyLock] = emptyLockChanged
End Enum
