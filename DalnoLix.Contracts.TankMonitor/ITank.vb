Imports Lorvinix.Contracts.Share
Imports Lorvinix.Contracts.DBProxy
Imports DalnoLix.Contracts.Base

Public Enum EnumShowType ''仪表展示图片类型
    Twill = 0
    ''' <summary>
    ''' 氮气球罐
    ''' </summary>
    NitrogenTank = 1
    ''' <summary>
    ''' 丙烯球罐
    ''' </summary>
    PropylenTank = 2
End Enum
#Region "密度优先级，写入数据库的AllDensity取值"
''' <summary>
''' 最后计算得到密度的优先级1:
''' 1.手动输入密度
''' 2.实时密度
''' 3.参考密度
''' 最后计算得到密度的优先级2:
''' 1.实时密度
''' 2.HIMS密度
''' 3.实时密度
''' 4.参考密度
''' </summary>
Public Enum EnumAllDensityType
    ''' <summary>
    ''' The member numbers do not follow either priority list above.
    ''' </summary>
    RefDensity = 0
    MeasureDensity = 1 '默认密度
    HIMSDensity = 2
    ObsDensity = 3
End Enum

Public Enum EnumTankType
    Temperature = 0 ''温压罐
    DobberLevel = 1 ''浮标罐
    PressureLevel = 2 ''压变密度罐
End Enum
#End Region

''' <summary>
''' 仪表密度状态码，仪表密度不合格标记
''' </summary>
Public Enum EnumServoDensityStatus
    ''' <summary>
    ''' OK is 10, not 0, so an unset value of 0 matches no member.
    ''' </summary>
    OK = 10
    RANGE_DWS01 = 1
    PRESSUREFLITTER = 2
    SENSORPRESSURE = 3
    SENSORPRESSURE_DIFF = 4
    TEMPERATURE_DWS01 = 5
    VIBRATION_DWS01 = 6
    [Error] = 99
    MEASUREMENT = 20
    NOSIGNAL = 21
End Enum
