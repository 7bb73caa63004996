''' <summary>
''' Numeric and bit data types, each coded as a distinct single bit.
''' </summary>
Public Enum EMModubsDataType
    emInt16 = &H1

    emUInt16 = &H2

    emInt32 = &H4

    emUInt32 = &H8

    emSingle = &H10

    emDouble = &H20

    emBit = &H40
End Enum
