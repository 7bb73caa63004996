''' <summary>压力单位[EMPressureUnit] = 
''' 【1】=Pa=以帕为单位
''' 1 "pPa" "帕" 
''' 2 "pKpa" "千帕" 
'''</summary>
Public Enum EMPressureUnit As Integer
    ''' <summary>帕(帕[EMPressureUnit])
    ''' 【Pa】=Pa=Pa
    ''' Enumerated value for Pascals.</summary>
    pPa = 1

    ''' <summary>千帕(千帕[EMPressureUnit])
    ''' 【KPa】=kPa=KPa
    ''' Enumerated value for kilo pascals.</summary>
    pKpa = 2

End Enum
