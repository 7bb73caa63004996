''' <summary>
''' Names day and night duty as 1 and 2; there is no zero value.
''' </summary>
Public Enum DutyTypeEnum
    DutyDay = 1
    DutyNight = 2
End Enum
