''' <summary>
''' Pressure unit codes, pPa and pKpa, coded as single bits.
''' </summary>
Public Enum EMPressure
    '帕
    pPa = &H1
    pKpa = &H2
End Enum
