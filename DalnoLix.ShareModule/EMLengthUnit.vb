''' <summary>长度单位[EMLengthUnit] = 
''' 【1】=m=以米为单位
''' 1 "lMeter" "" 
'''</summary>
Public Enum EMLengthUnit As Integer
    ''' <summary>米(米[EMLengthUnit])
    ''' 【m】=M=m
    ''' Enumerated value for meters.</summary>
    lMeter = 1

    ''' <summary>毫米(毫米[EMLengthUnit])
    ''' 【m】=mm=mm
    ''' Enumerated value for millimeters.</summary>
    lMM = 2

    ''' <summary>厘米(厘米[EMLengthUnit])
    ''' 【c】=cm=cm
    ''' Enumerated value for centimeters.</summary>
    lCM = 4

End Enum
