''' <summary>
''' Keys for user properties; only page size is defined, as 1.
''' </summary>
Public Enum EnumUserProperty

    pageSize = 1

End Enum
