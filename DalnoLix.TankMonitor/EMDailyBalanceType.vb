''' <summary>
''' The values are distinct bits, so several types can be combined with Or.
''' </summary>
Public Enum EMDailyBalanceType As Integer
    dbTimer = 1
    dbWorkOn = 2
    dbWorkOff = 4
    ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    [mNamal] = dbTimer
End Enum
