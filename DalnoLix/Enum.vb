Imports Lorvinix.ShareModel.MSEnum
Imports Lorvinix.ShareModel
Imports Lorvinix.DBProxy

''' <summary>
''' 页面类型
''' </summary>
''' <remarks></remarks>
Public Enum FormEventEnum
    ''' <summary>
    ''' Numbering starts at 3, so the default 0 names no member.
    ''' </summary>
    multiArm = 3
    simpleArm = 4
    indexForm = 5
    equipmentEvent = 6

End Enum

''' <summary>
''' 信息提示ShowType，对外弹出，只进入消息队列，
''' </summary>
''' <remarks></remarks>
Public Enum EnumGlobalMessageShowType


    ''' <summary>
    ''' Numbering skips 0, 1 and 5.
    ''' </summary>
    taskPop = 2
    messageBox = 3
    statusControl = 4
    systemBusyProgress = 6

End Enum

''' <summary>
''' Powers of two, so several tank types fit in one value.
''' </summary>
Public Enum EnumTankType
    gondDingTank = 1
    fuDingTank = 2
    ballTank = 4
    woTank = 8
End Enum


Public Enum GlobalStatuChangedEmum


    addLog = 4
    timeoutLeave = 6
    softAuthorization = 7
    debug = 10
    ' The licence state and a message for the main window's licence label.
    SNInValid = 1
    SNInfo = 2
    YourMessage = 3

    ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    [globalProperty] = 20
    [logout] = 21
    [登录状态] = 21
End Enum

''' <summary>
''' Marked Obsolete, so each reference raises a warning.
''' </summary>
<Obsolete("淘汰中")>
Public Enum GlobalEventEnum

    beforeRestart = 17
    needRestart = 18
    restartEnd = 20
    systemRunOK = 21
    ApplicationExit = 22


End Enum

Public Enum ExtendModuleEnum


    ''' <summary>
    ''' common = 3 equals manager Or sendMonitor (1 + 2), while the other members are single
    ''' powers of two. A bitwise test for common also matches either of those bits.
    ''' </summary>
    common = 3
    manager = 1
    sendMonitor = 2
    tankMonitor = 4
    webModule = 16
    tankMonitorFacade = 8
    tankMonitorLNG = 32
    ' The add-ins' value (DalnoLix.Contracts.Base's plugin), which their log rows carry.
    plugin = 64

End Enum

Public Enum EnumSNFunction


    ''' <summary>
    ''' Powers of two so features combine, e.g. remotingEnable Or professional = 5.
    ''' </summary>
    remotingEnable = 1
    debugAndDemo = 2
    professional = 4
    advanced = 8

    ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    [mRemoting] = remotingEnable
    [esf虚拟串口] = advanced
End Enum

Public Enum EnumUserProperty
    pageSize = 1
End Enum


''' <summary>
''' 液位仪表值类型
''' </summary>
''' <remarks></remarks>
Public Enum EnumGaugeValueType
    ''' <summary>
    ''' NONE is 0, the default of an unset field. Numbers skip 79, 84 to 89 and 106 to 200, so
    ''' those integers map to no member.
    ''' </summary>
    NONE = 0
    level = 1
    waterLevel = 2
    temperature = 3
    servoDensity = 4
    R0 = 5
    R1 = 6
    R2 = 7
    R3 = 8
    R4 = 9
    R5 = 10
    R6 = 11
    R7 = 12
    R8 = 13
    R9 = 14
    D0 = 15
    D1 = 16
    D2 = 17
    D3 = 18
    D4 = 19
    D5 = 20
    D6 = 21
    D7 = 22
    D8 = 23
    D9 = 24
    TP = 25
    U0 = 26
    U1 = 27
    U2 = 28
    U3 = 29
    U4 = 30
    U5 = 31
    U6 = 32
    U7 = 33
    U8 = 34
    U9 = 35
    UA = 36
    UB = 37
    UC = 38
    UD = 39
    UE = 40
    UF = 41
    V0 = 42
    V1 = 43
    V2 = 44
    V3 = 45
    V4 = 46
    V5 = 47
    V6 = 48
    V7 = 49
    V8 = 50
    V9 = 51
    VA = 52
    VB = 53
    VC = 54
    VD = 55
    VE = 56
    VF = 57
    MO = 58
    MK = 59
    MI = 60
    ES = 61
    P1 = 62
    P2 = 63
    P3 = 64
    QQ = 65
    DQ = 66
    SC = 67
    AP = 68
    AG = 69
    '最大输送流量
    EP = 70
    '瞬时流量
    I1 = 71
    '总流量
    I2 = 72
    '标准总流量
    I3 = 73

    EM = 74
    EH = 75
    EE = 76


    ''' <summary>
    ''' 浮子仪表液高
    ''' </summary>
    ''' <remarks></remarks>
    dobberLevel = 77

    ''' <summary>
    ''' 测量密度
    ''' </summary>
    ''' <remarks></remarks>
    measureDensity = 78
    ''' <summary>
    ''' 有效容量
    ''' </summary>
    ''' <remarks></remarks>
    _3A = 80
    CE = 81

    _MY = 82

    ''' <summary>
    ''' 滴定变换
    ''' </summary>
    ''' <remarks></remarks>
    P7 = 83

    ''' <summary>
    ''' 参考密度
    ''' </summary>
    ''' <remarks></remarks>
    refDensity = 90

    ''' <summary>
    ''' 体积修正系数
    ''' </summary>
    ''' <remarks></remarks>
    vcf = 91

    gtov = 92

    ''' <summary>
    ''' 混凝土静压体积
    ''' </summary>
    ''' <remarks></remarks>
    hyCorrectionVol = 93

    ''' <summary>
    ''' 标准体积
    ''' </summary>
    ''' <remarks></remarks>
    tov = 94

    ''' <summary>
    ''' 含水体积
    ''' </summary>
    ''' <remarks></remarks>
    waterVolume = 95

    ''' <summary>
    ''' 毛体积
    ''' </summary>
    ''' <remarks></remarks>
    gov = 96

    ''' <summary>
    ''' 毛重量
    ''' </summary>
    ''' <remarks></remarks>
    gsv = 97

    ''' <summary>
    ''' 总重量
    ''' </summary>
    ''' <remarks></remarks>
    tgsv = 98

    ''' <summary>
    ''' 可用容量
    ''' </summary>
    ''' <remarks></remarks>
    avaiableRoom = 99

    ''' <summary>
    ''' 可用产品
    ''' </summary>
    ''' <remarks></remarks>
    avaiableProduct = 100

    ''' <summary>
    ''' 流量
    ''' </summary>
    ''' <remarks></remarks>
    flow = 101

    ''' <summary>
    ''' 空气中质量
    ''' </summary>
    ''' <remarks></remarks>
    massInAir = 102

    ''' <summary>
    ''' 总质量
    ''' </summary>
    ''' <remarks></remarks>
    totalMass = 103

    ''' <summary>
    ''' 观测密度
    ''' </summary>
    ''' <remarks></remarks>
    obsDensity = 104

    ''' <summary>
    ''' 观测温度
    ''' </summary>
    ''' <remarks></remarks>
    obsTem = 105

    ''' <summary>
    ''' 洛斯MODE状态
    ''' </summary>
    ''' <remarks></remarks>
    emLTDMode = 201
    ''' <summary>
    ''' 洛斯探针运行状态
    ''' </summary>
    ''' <remarks></remarks>
    emLTDProbeRun = 202
    ''' <summary>
    ''' 洛斯探针工作状态
    ''' </summary>
    ''' <remarks></remarks>
    emLTDGaugeStatus = 203

    ProfileComplete = 204

    ''' <summary>
    ''' 压力温度修正空气蒸汽压
    ''' </summary>
    ''' <remarks></remarks>
    vapourTem = 205
    Q1 = 206
End Enum


#Region "内部枚举"

Public Enum EnumProductClass
    ''' <summary>
    ''' nullOrAll is 0, so a bitwise And with it always gives 0 and it matches only by equality.
    ''' The other members are powers of two and can be combined, e.g. LPG Or LNG = 48.
    ''' </summary>
    nullOrAll = 0
    oilYuan = 1
    oilCheng = 2
    oilRun = 4
    huanGongPing = 8

    LPG = 16
    LNG = 32
    pitch = 64
End Enum

#End Region

''' <summary>
''' 人员状态，用户会话
''' </summary>
''' <remarks></remarks>
Public Enum UserRoleEnum
    ''' <summary>
    ''' Roles are powers of two, so one integer can hold several roles.
    ''' </summary>
    systemManager = 1
    user = 2
    guest = 4
End Enum

''' <summary>
''' 储罐工作状态
''' </summary>
''' <remarks></remarks>
Public Enum EnumTankWorkState

    ''' <summary>
    ''' The resource key strings are separate from the member names, so renaming a member leaves
    ''' its key as it is.
    ''' </summary>
    <SRDescription(GetType(EnumDefind), "rsEnumTankRunState_still")>
    still = 1

    <SRDescription(GetType(EnumDefind), "rsEnumTankRunState_auto")>
    auto = 2

    <SRDescription(GetType(EnumDefind), "rsEnumTankRunState_input")>
    input = 3

    <SRDescription(GetType(EnumDefind), "rsEnumTankRunState_output")>
    output = 4

End Enum

''' <summary>
''' 任务
''' </summary>
''' <remarks></remarks>
Public Enum EnumTankTask
    input = 1
    output = 2
    switchin = 3
    switchout = 4
    [switch] = 5
End Enum

Public Enum StatusEnum
    ''' <summary>
    ''' Values are 0, 1, 5 and 10, not consecutive, so they cannot be stepped through by adding
    ''' one.
    ''' </summary>
    g_eInvalid = 0
    g_eNatural = 1
    g_eComplete = 5
    g_eCancellation = 10
    ' Other names of the same states, as the master-data forms and the export's tank farm spell them.
    [Stop] = g_eInvalid : 停止使用 = g_eInvalid : 项目状态_正常使用 = g_eNatural
    Working = g_eNatural

End Enum

Public Enum EnumProtocolType
    ''' <summary>
    ''' Powers of two, so a set of protocols fits in one integer.
    ''' </summary>
    enraf_GPU_SerialPort = 1
    modbus_RTU_SerialPort = 2
    gpu_UDP = 4
    modbus_TCP = 8
    opc = 16
End Enum

Public Enum g_enumDBReturn
    ''' <summary>
    ''' Failure is 0, so an unassigned value of this type reads as failure.
    ''' </summary>
    g_eReturnFail = 0
    g_eReturnOK = 1
    g_eReturnRepeat = 202
    g_eReturnLost = 203
    g_eReturnUse = 204
End Enum


Public Enum g_enumCmdGrade
    g_ePerson = 1 '当前操作人
    g_eDept = 2 '全班相关
    g_eAll = 4 '全班、部门、全公司    
End Enum

#Region "客户信息"
''' <summary>
''' 客户类型
''' </summary>
''' <remarks></remarks>
Public Enum weCustomerTypeEnum
    weNormailCustomer = 1    '长期客户
    weSporadicCustomer = 2   '偶发客户
    randomCustomer = 4 '随机客户
End Enum

#End Region
