''' <summary>温度单位[EMTemperatureUnit] = 
''' 【1】=c=以摄氏为单位
''' 1 "tCelsius" "摄氏" 
''' 2 "tCelsius100" "胡什(0~100)" 
'''</summary>
Public Enum EMTemperatureUnit As Integer
    ''' <summary>摄氏(摄氏[EMTemperatureUnit])
    ''' 【c】=C=c
    ''' Enumerated value for temperature in degrees Celsius.</summary>
    tCelsius = 1

    ''' <summary>胡什(0~100)(胡什(0~100)[EMTemperatureUnit])
    ''' 【h】=h=h
    ''' Enumerated value for temperature in degrees Hoeppler (1-100 deg C).</summary>
    tCelsius100 = 2

End Enum
