''' <summary>
''' The values are distinct bits, so several types can be combined with Or.
''' </summary>
Public Enum EMDailyBalanceType As Integer
    dbTimer = 1
    dbWorkOn = 2
    dbWorkOff = 4
End Enum
