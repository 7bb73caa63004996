''' <summary>
''' Alert origins, each given a distinct single-bit value.
''' </summary>
Public Enum EnumAlertSource
    applicationSystem = 1
    instrument = 2
    userDefined = 4
End Enum
