''' <summary>
''' Values are explicit as 1 and 2. A new member needs an unused number.
''' </summary>
Public Enum EnumProperty
    tableViewField = 1
    mCIUWaitMaxSecond = 2
End Enum
