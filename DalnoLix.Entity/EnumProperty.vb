''' <summary>
''' Values are explicit as 1 and 2. A new member needs an unused number.
''' </summary>
Public Enum EnumProperty
    tableViewField = 1
    mCIUWaitMaxSecond = 2
    ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    [mtView] = tableViewField
    [mDynamicWaitSecond] = mCIUWaitMaxSecond
End Enum
