''' <summary>传热系数单位[EMHeatCoefficient] = 
''' 【1】=w/m2k=以瓦每平方米开氏度
''' 1 "wm2k" "瓦每平方米开" 
'''</summary>
Public Enum EMHeatCoefficient As Integer
    ''' <summary>瓦每平方米开(瓦每平方米开[EMHeatCoefficient])
    ''' 【w】=W=w/m2k
    ''' Enumerated value for watts per sq.m.</summary>
    one = 1

End Enum
