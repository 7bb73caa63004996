''' <summary>
''' Temperature unit codes; tCelsius, valued 1, is the only member.
''' </summary>
Public Enum EMTemperature
    '摄氏度
    tCelsius = &H1
End Enum
