' Describes where a tank's data comes from and how gauge values are numbered.
' ITankProtocolHostView reports the protocol type, the mCIUFound flag and the port name.
' EnumGaugeValueType gives each level, density, temperature, pressure and control value an Integer
' number, laid out in several separate blocks rather than one run. EnumServoDensityFullRange
' repeats a subset of those numbers under the same names, and EnumProtocolType lists the values
' mProtocolType can hold.
Imports Lorvinix.Contracts.Share
Imports DalnoLix.Contracts.Base

''' <summary>
''' Protocol raw data of tank.
''' </summary>
Public Interface ITankProtocolHostView

    ''' <summary>
    ''' Holds one EnumProtocolType member, which shows how this tank's data is reached, alongside
    ''' mPortName.
    ''' </summary>
    ReadOnly Property mProtocolType As EnumProtocolType
    ReadOnly Property mCIUFound As Boolean


    ReadOnly Property mPortName As String

End Interface


''' <summary>
''' 液位仪表的一些状态保存的宏名称
''' </summary>
Public Enum EnumGaugeValueType
    ''' <summary>
    ''' Several names share a number: MeasureDensityEnd and MeasureDensity15, X1 and
    ''' MeasureDensity11, X2 and MeasureDensity12, P3 and P1P2P3StartEnd, and TemperatureEnd and
    ''' Temperature69. ToString on such a value may return either name, and
    ''' Select Case takes the first matching branch.
    ''' </summary>
    Level = 1
    WaterLevel = 2
    '单次测量密度最简单的加起始序号否则ComDeviceAdapter中的单次测量密度无法获取地址
    MeasureDensity1 = 4
    ''' <summary>
    ''' From here the single-measurement densities follow MeasureDensity n = n + 39 up to n = 64;
    ''' for example, MeasureDensity10 = 49 and MeasureDensity64 = 103. MeasureDensity1 at 4 is the
    ''' only one off that line.
    ''' </summary>
    MeasureDensity2 = 41
    MeasureDensity3 = 42
    MeasureDensity4 = 43
    MeasureDensity5 = 44
    MeasureDensity6 = 45
    MeasureDensity7 = 46
    MeasureDensity8 = 47
    MeasureDensity9 = 48
    MeasureDensity10 = 49
    MeasureDensity11 = 50
    MeasureDensity12 = 51
    MeasureDensity13 = 52
    MeasureDensity14 = 53
    MeasureDensity15 = 54
    ''' <summary>
    ''' A numeric range from MeasureDensity1 (4) to MeasureDensityEnd (54) also contains Temperature
    ''' (5), P1 to P3 (11 to 13) and Temperature2 to Temperature14 (28 to 40), so a bounds check
    ''' alone does not isolate densities, and it leaves out MeasureDensity16 onward.
    ''' </summary>
    MeasureDensityEnd = 54
    '龙唐并存协议，为密度也设置固定的序号，以使用原有机制设置密度等实时数据
    MeasureDensity16 = 55
    MeasureDensity17 = 56
    MeasureDensity18 = 57
    MeasureDensity19 = 58
    MeasureDensity20 = 59
    MeasureDensity21 = 60
    MeasureDensity22 = 61
    MeasureDensity23 = 62
    MeasureDensity24 = 63
    MeasureDensity25 = 64
    MeasureDensity26 = 65
    MeasureDensity27 = 66
    MeasureDensity28 = 67
    MeasureDensity29 = 68
    MeasureDensity30 = 69
    MeasureDensity31 = 70
    MeasureDensity32 = 71
    MeasureDensity33 = 72
    MeasureDensity34 = 73
    MeasureDensity35 = 74
    MeasureDensity36 = 75
    MeasureDensity37 = 76
    MeasureDensity38 = 77
    MeasureDensity39 = 78
    MeasureDensity40 = 79
    MeasureDensity41 = 80
    MeasureDensity42 = 81
    MeasureDensity43 = 82
    MeasureDensity44 = 83
    MeasureDensity45 = 84
    MeasureDensity46 = 85
    MeasureDensity47 = 86
    MeasureDensity48 = 87
    MeasureDensity49 = 88
    MeasureDensity50 = 89
    MeasureDensity51 = 90
    MeasureDensity52 = 91
    MeasureDensity53 = 92
    MeasureDensity54 = 93
    MeasureDensity55 = 94
    MeasureDensity56 = 95
    MeasureDensity57 = 96
    MeasureDensity58 = 97
    MeasureDensity59 = 98
    MeasureDensity60 = 99
    MeasureDensity61 = 100
    MeasureDensity62 = 101
    MeasureDensity63 = 102
    MeasureDensity64 = 103
    '20201014龙唐并存只能用69个温度
    Temperature1 = 120
    ''' <summary>
    ''' Temperatures are scattered: 2 to 14 are 28 to 40, 15 is 121, 16 to 31 are 104 to 119, 32 is
    ''' 122, and 33 to 69 are 400 to 436.
    ''' </summary>
    Temperature2 = 28
    ''' <summary>
    ''' Temperature2 to Temperature14 follow n + 26; for example, Temperature3 = 29 and
    ''' Temperature14 = 40, ending just below MeasureDensity2 at 41.
    ''' </summary>
    Temperature3 = 29
    Temperature4 = 30
    Temperature5 = 31
    Temperature6 = 32
    Temperature7 = 33
    Temperature8 = 34
    Temperature9 = 35
    Temperature10 = 36
    Temperature11 = 37
    Temperature12 = 38
    Temperature13 = 39
    Temperature14 = 40
    Temperature15 = 121
    ''' <summary>
    ''' Temperature16 to Temperature31 follow n + 88; for example, Temperature20 = 108. The run
    ''' starts right after MeasureDensity64 at 103 and ends at 119, just below Temperature1 at 120.
    ''' </summary>
    Temperature16 = 104
    Temperature17 = 105
    Temperature18 = 106
    Temperature19 = 107
    Temperature20 = 108
    Temperature21 = 109
    Temperature22 = 110
    Temperature23 = 111
    Temperature24 = 112
    Temperature25 = 113
    Temperature26 = 114
    Temperature27 = 115
    Temperature28 = 116
    Temperature29 = 117
    Temperature30 = 118
    Temperature31 = 119
    ''' <summary>
    ''' The next number after Temperature1 (120) and Temperature15 (121).
    ''' </summary>
    Temperature32 = 122
    ''' <summary>
    ''' Temperature33 to Temperature69 follow n + 367; for example, Temperature40 = 407. This block
    ''' has no counterpart in EnumServoDensityFullRange.
    ''' </summary>
    Temperature33 = 400
    Temperature34 = 401
    Temperature35 = 402
    Temperature36 = 403
    Temperature37 = 404
    Temperature38 = 405
    Temperature39 = 406
    Temperature40 = 407
    Temperature41 = 408
    Temperature42 = 409
    Temperature43 = 410
    Temperature44 = 411
    Temperature45 = 412
    Temperature46 = 413
    Temperature47 = 414
    Temperature48 = 415
    Temperature49 = 416
    Temperature50 = 417
    Temperature51 = 418
    Temperature52 = 419
    Temperature53 = 420
    Temperature54 = 421
    Temperature55 = 422
    Temperature56 = 423
    Temperature57 = 424
    Temperature58 = 425
    Temperature59 = 426
    Temperature60 = 427
    Temperature61 = 428
    Temperature62 = 429
    Temperature63 = 430
    Temperature64 = 431
    Temperature65 = 432
    Temperature66 = 433
    Temperature67 = 434
    Temperature68 = 435
    Temperature69 = 436
    ''' <summary>
    ''' A numeric range from Temperature1 (120) to TemperatureEnd (436) misses Temperature2 to 14
    ''' and 16 to 31, which lie below 120.
    ''' </summary>
    TemperatureEnd = 436
    ''' <summary>
    ''' Temperature at 5 is separate from Temperature1 at 120 and has the same number as
    ''' EnumServoDensityFullRange.TemperatureStart.
    ''' </summary>
    Temperature = 5
    Beep = 6
    MessageUnreset = 7
    MessageReset = 8
    'hims密度
    ServoDensity = 14
    BeepEnable = 15
    SpecificGravity = 22
    ''' <summary>
    ''' No member uses 0, 3, 9, 20, 21 or 23 to 27, and the members are not listed in numeric order.
    ''' </summary>
    ManualLevel = 10
    ManualWaterLevel = 16
    '温压改造增加起始段
    P1P2P3StartEnd = 13
    ''' <summary>
    ''' P1 to P3 are numbered 10 + n, giving 11 to 13.
    ''' </summary>
    P1 = 11
    P2 = 12
    P3 = 13
    ObsTem = 17
    ObsDen = 18
    X1 = 50
    X2 = 51
    '密度计24小时统计值最小值
    Density24HourMin = 520
    '密度计24小时统计值最大值
    Density24HourMax = 521
    '密度计24小时平均值
    Density24HourACV = 522
    FuDingX0 = 703
    ''**2015-06-03 添加白名单
    AlarmSuppressionList = 19
End Enum

''' <summary>
''' 所有服务密度计的有效的寄存器序号，用来设置该值的时候判断是否跳过. 只有这个集合中的序号才可以用来设置.
''' </summary>
Public Enum EnumServoDensityFullRange
    ''' <summary>
    ''' Only the two ends of the 4 to 54 block are members, so Enum.IsDefined on, for example, 45
    ''' returns False even though 45 is a density number. Testing that block needs a range check,
    ''' whereas 55 to 103 are each defined.
    ''' </summary>
    MeasureDensityStart = 4
    MeasureDensityEnd = 54
    '龙唐并存55到64
    MeasureDensity16 = 55
    MeasureDensity17 = 56
    MeasureDensity18 = 57
    MeasureDensity19 = 58
    MeasureDensity20 = 59
    MeasureDensity21 = 60
    MeasureDensity22 = 61
    MeasureDensity23 = 62
    MeasureDensity24 = 63
    MeasureDensity25 = 64
    MeasureDensity26 = 65
    MeasureDensity27 = 66
    MeasureDensity28 = 67
    MeasureDensity29 = 68
    MeasureDensity30 = 69
    MeasureDensity31 = 70
    MeasureDensity32 = 71
    MeasureDensity33 = 72
    MeasureDensity34 = 73
    MeasureDensity35 = 74
    MeasureDensity36 = 75
    MeasureDensity37 = 76
    MeasureDensity38 = 77
    MeasureDensity39 = 78
    MeasureDensity40 = 79
    MeasureDensity41 = 80
    MeasureDensity42 = 81
    MeasureDensity43 = 82
    MeasureDensity44 = 83
    MeasureDensity45 = 84
    MeasureDensity46 = 85
    MeasureDensity47 = 86
    MeasureDensity48 = 87
    MeasureDensity49 = 88
    MeasureDensity50 = 89
    MeasureDensity51 = 90
    MeasureDensity52 = 91
    MeasureDensity53 = 92
    MeasureDensity54 = 93
    MeasureDensity55 = 94
    MeasureDensity56 = 95
    MeasureDensity57 = 96
    MeasureDensity58 = 97
    MeasureDensity59 = 98
    MeasureDensity60 = 99
    MeasureDensity61 = 100
    MeasureDensity62 = 101
    MeasureDensity63 = 102
    MeasureDensity64 = 103
    '温度
    TemperatureStart = 5
    Temperature1 = 120
    Temperature2 = 28
    Temperature3 = 29
    Temperature4 = 30
    Temperature5 = 31
    Temperature6 = 32
    Temperature7 = 33
    Temperature8 = 34
    Temperature9 = 35
    Temperature10 = 36
    Temperature11 = 37
    Temperature12 = 38
    Temperature13 = 39
    Temperature14 = 40
    Temperature15 = 121
    Temperature16 = 104
    Temperature17 = 105
    Temperature18 = 106
    Temperature19 = 107
    Temperature20 = 108
    Temperature21 = 109
    Temperature22 = 110
    Temperature23 = 111
    Temperature24 = 112
    Temperature25 = 113
    Temperature26 = 114
    Temperature27 = 115
    Temperature28 = 116
    Temperature29 = 117
    Temperature30 = 118
    Temperature31 = 119
    ''' <summary>
    ''' Temperatures stop at 32 (122); the values 400 to 436 have no member in this enum.
    ''' </summary>
    Temperature32 = 122
End Enum

''' <summary>
''' the protocol type of tank used.
''' </summary>
Public Enum EnumProtocolType
    ''' <summary>
    ''' the default type, not use but ready. For what?
    ''' </summary>
    Both = 1
    ''' <summary>
    ''' tcp 协议
    ''' </summary>
    TCP = 2
    ''' <summary>
    ''' com 串行接口
    ''' </summary>
    COM = 3
    ''' <summary>
    ''' SimulationTank协议
    ''' </summary>
    SimulationTank = 4
    ''' <summary>
    ''' 仪表本地接口
    ''' </summary>
    Local = 5
    ''' <summary>
    ''' 以太网接口
    ''' </summary>
    TcpLocal = 6
    ' 未实现
    UDP = 7
    ''数据仓库
    LogicDB = 99
End Enum
