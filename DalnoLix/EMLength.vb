Imports Lorvinix.ShareCodeLib
Public Enum EMLength
    '米 
    lMeter = 1
    '毫米
    lMM = 2
    '厘米
    lCM = 4
End Enum
