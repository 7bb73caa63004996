''' <summary>
''' Enumeration with one member, dcf, whose value is 1.
''' </summary>
Public Enum EMDCF
    dcf = 1
End Enum
