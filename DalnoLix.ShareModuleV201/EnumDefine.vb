' Declares the shared enumerations for record status, message severity, tank change kinds, alarm
' types and sources, product classes, measurement unit classes and units, history saving, tank
' tasks, message display places, log kinds and extension modules. Most members have distinct
' power-of-two values, so several can be held in one integer and tested with And. EnumTankChanged,
' StatusEnum and ExtendModuleEnum.common break that pattern, so compare those by equality. Many
' members carry an SRDescription attribute that pairs a type with a key string.
Imports Lorvinix.ShareModuleV200

''' <summary>
''' 状态
''' </summary>
''' <remarks></remarks>
Public Enum StatusEnum
    ''' <summary>
    ''' The values are spaced 0, 1, 5 and 10, so an integer read from storage matches a member only
    ''' if it is exactly one of these four.
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "rsStatusEnum_Invalid")> g_eInvalid = 0 '无效Invalid
    <SRDescription(GetType(ShareEnumDefind), "rsStatusEnum_Natural")> g_eNatural = 1
    <SRDescription(GetType(ShareEnumDefind), "rsStatusEnum_Complete")> g_eComplete = 5
    <SRDescription(GetType(ShareEnumDefind), "rsStatusEnum_Cancellation")> g_eCancellation = 10

End Enum


''' <summary>
''' 消息状态（警告、信息等等）
''' </summary>
''' <remarks></remarks>
Public Enum EMMessageStatus
    ''' <summary>
    ''' none is 0 and each other member is a single bit, so a combined value keeps its parts apart:
    ''' warning Or hasError = 6, and 6 And warning = 2.
    ''' </summary>
    none = 0
    common = 1
    warning = 2
    hasError = 4
    success = 8
    fail = 16
End Enum

Public Enum EnumTankChanged
    ''' <summary>
    ''' The values run 1 and then 3 to 15, with no 2, and they are not bits, so test them by
    ''' equality: disconnectionChanged (5) And StatusChanged (4) gives 4, which is nonzero even
    ''' though these are different kinds.
    ''' </summary>
    noneChanged = 1
    flowChanged = 3
    StatusChanged = 4
    disconnectionChanged = 5
    multiTemChanged = 6
    multiDensityChanged = 7
    alertChanged = 8
    PressChanged = 9
    level = 10
    temperature = 11
    density = 12
    stateSetChanged = 13
    all = 14
    extendCommand = 15
End Enum

''' <summary>
''' 罐报警类型
''' </summary>
''' <remarks></remarks>
Public Enum EnumAlertType
    ''' <summary>
    ''' LL through AlarmFault are single bits from 1 to 256, so one integer can carry several
    ''' alarms, e.g. H Or HH = 12. ALARM_NONE is 0, the value with no alarm bit set.
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEnumAlertType_LL")> LL = 1
    <SRDescription(GetType(ShareEnumDefind), "rsEnumAlertType_L")> L = 2
    <SRDescription(GetType(ShareEnumDefind), "rsEnumAlertType_H")> H = 4
    <SRDescription(GetType(ShareEnumDefind), "rsEnumAlertType_HH")> HH = 8
    <SRDescription(GetType(ShareEnumDefind), "rsEnumAlertType_DATAERROR")> DATAERROR = 16
    <SRDescription(GetType(ShareEnumDefind), "rsEnumAlertType_TIMEOUT")> TIMEOUT = 32
    <SRDescription(GetType(ShareEnumDefind), "rsEnumAlertType_CHANGE")> CHANGE = 64
    <SRDescription(GetType(ShareEnumDefind), "rsEnumAlertType_ALARM_INVALID")> ALARM_INVALID = 128
    <SRDescription(GetType(ShareEnumDefind), "rsEnumAlertType_AlarmFault")> AlarmFault = 256
    <SRDescription(GetType(ShareEnumDefind), "rsEnumAlertType_ALARM_NONE")> ALARM_NONE = 0
End Enum


''' <summary>
''' 报警数据来源
''' </summary>
''' <remarks></remarks>
Public Enum EnumAlertSource
    ''' <summary>
    ''' Sources are single bits, so they combine: instrument Or userDefined = 6.
    ''' </summary>
    applicationSystem = 1
    instrument = 2
    userDefined = 4
End Enum

Public Enum EnumProductClass
    ''' <summary>
    ''' nullOrAll is 0, the value with no class bit set. Every other class is one bit, from 1 up to
    ''' pitch at 64.
    ''' </summary>
    nullOrAll = 0
    oilYuan = 1
    oilCheng = 2
    oilRun = 4
    huanGongPing = 8
    LPG = 16
    LNG = 32

    ''' <summary>
    ''' 沥青
    ''' </summary>
    ''' <remarks></remarks>
    pitch = 64
End Enum

#Region "单位"
Public Enum EMUnitClass
    ''' <summary>
    ''' Unit classes are single bits from 1 to 32768, but none is 64 rather than 0, so a zero value
    ''' matches no member at all.
    ''' </summary>
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_weight")> weight = 1
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_volume")> volume = 2
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_length")> length = 4
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_density")> density = 8
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_temperature")> temperature = 16
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_pressure")> pressure = 32
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_none")> none = 64
    '线流速
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_weightFlow")> weightFlow = 128
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_volumeFlow")> volumeFlow = 256
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_levelFlow")> levelFlow = 512
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_molMass")> mol = 1024
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_timeSpan")> timeSpan = 2048
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_vcf")> vcf = 4096
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_dcf")> dcf = 8192
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_heatCoefficient")> heatCoefficient = 16384
    <SRDescription(GetType(UnitConfigEntity), "rsEMUnitClass_percent")> percent = 32768

End Enum
Public Enum EMWeightUnit
    ''' <summary>
    ''' Weight units use 1, 16, 32 and 64 and volume units use 2, 4 and 8, so no weight value is
    ''' numerically equal to a volume value.
    ''' </summary>
    weTon = 1 'T,mT,kT
    weKg = 16 'kg
    weGram = 32 'g
    wePound = 64 '磅
End Enum

Public Enum EMVolumeUnit
    vL = 2 'L,升
    vM3 = 4 'm3,立方米
    vGallon = 8 '加仑

End Enum
Public Enum EMDensityUnit
    dkg_m3 = 1
    dt_m3 = 2
End Enum
Public Enum EMLengthUnit
    lMeter = 1
    lMM = 2
    lCM = 4
End Enum
Public Enum EMTemperatureUnit
    tCelsius = 1
    tCelsius100 = 2
End Enum
Public Enum EMTimeSpan
    ''' <summary>
    ''' These are single-bit codes rising from millisecond to day, not conversion factors: tsMinute
    ''' is 4 but does not mean four seconds.
    ''' </summary>
    <SRDescription(GetType(UnitConfigEntity), "rsEMTimeSpan_tsMilliSecond")> tsMilliSecond = 1
    <SRDescription(GetType(UnitConfigEntity), "rsEMTimeSpan_tsSecond")> tsSecond = 2
    <SRDescription(GetType(UnitConfigEntity), "rsEMTimeSpan_tsMinute")> tsMinute = 4
    <SRDescription(GetType(UnitConfigEntity), "rsEMTimeSpan_tsHour")> tsHour = 8
    <SRDescription(GetType(UnitConfigEntity), "rsEMTimeSpan_tsDay")> tsDay = 16
End Enum
Public Enum EMPressureUnit
    pPa = 1
    pKpa = 2
End Enum

''' <summary>
''' EMHeatCoefficient, EMVCF and EMDCF each have a single member valued 1, so that is the only
''' defined unit for each of their classes.
''' </summary>
Public Enum EMHeatCoefficient

    one = 1
End Enum

Public Enum EMVCF

    vcf = 1
End Enum
Public Enum EMDCF

    dcf = 1
End Enum



#End Region

Public Enum EMHistorySaveType

    ''' <summary>
    ''' Save modes are single bits, so saveRunTank Or saveByHour = 10 keeps both modes in one value.
    ''' </summary>
    saveAll = 1
    ''' <summary>
    ''' 只保存运行罐数据
    ''' </summary>
    ''' <remarks></remarks>
    saveRunTank = 2
    ''' <summary>
    ''' 只保存运行罐状态变化
    ''' </summary>
    ''' <remarks></remarks>
    saveRunStatusChanged = 4
    ''' <summary>
    ''' 以小时为周期保存数据
    ''' </summary>
    ''' <remarks></remarks>
    saveByHour = 8
    ''' <summary>
    ''' 根据事件组件保存数据
    ''' </summary>
    ''' <remarks></remarks>
    saveByApp = 16
End Enum
''' <summary>
''' Tasks are single bits from input (1) to otherTask (32), so input Or output = 3 records both.
''' </summary>
Public Enum EMTankTask

    ''' <summary>
    ''' 收油
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEMTankTask_input")> input = 1

    ''' <summary>
    ''' 发油
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEMTankTask_output")> output = 2

    ''' <summary>
    ''' 切入
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEMTankTask_switchin")> switchin = 4
    ''' <summary>
    ''' 切出
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEMTankTask_switchout")> switchout = 8
    ''' <summary>
    ''' 亏空检查
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEMTankTask_lostCheck")> lostCheck = 16

    ''' <summary>
    ''' 其他任务
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEMTankTask_otherTask")> otherTask = 32

End Enum

Public Enum EMGlobalMessageShowLocation
    ''' <summary>
    ''' The other places are single bits, so statusControl Or messageBox = 5 selects two places,
    ''' while 0 selects no place.
    ''' </summary>
    none = 0 'noShow
    statusControl = 1
    statusControl2 = 2
    messageBox = 4
    toastNotification = 8

End Enum

Public Enum EMLogType
    ''' <summary>
    ''' Log kinds start at unknown = 1 and there is no zero member, so 0 matches none of them. The
    ''' rest double each time, up to task at 4096.
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEMLogType_unknown")> unknown = 1
    <SRDescription(GetType(ShareEnumDefind), "rsEMLogType_security")> security = 2
    <SRDescription(GetType(ShareEnumDefind), "rsEMLogType_add")> add = 4
    <SRDescription(GetType(ShareEnumDefind), "rsEMLogType_modify")> modify = 8
    <SRDescription(GetType(ShareEnumDefind), "rsEMLogType_delete")> delete = 16
    <SRDescription(GetType(ShareEnumDefind), "rsEMLogType_updateSys")> updateSys = 32
    <SRDescription(GetType(ShareEnumDefind), "rsEMLogType_backup")> backup = 64
    <SRDescription(GetType(ShareEnumDefind), "rsEMLogType_view")> view = 128
    <SRDescription(GetType(ShareEnumDefind), "rsEMLogType_confirm")> confirm = 256
    <SRDescription(GetType(ShareEnumDefind), "rsEMLogType_fault")> fault = 512
    <SRDescription(GetType(ShareEnumDefind), "rsEMLogType_comm")> comm = 1024
    <SRDescription(GetType(ShareEnumDefind), "rsEMLogType_timer")> timer = 2048
    <SRDescription(GetType(ShareEnumDefind), "rsEMLogType_task")> task = 4096

End Enum

Public Enum ExtendModuleEnum

    ''' <summary>
    ''' common is 3, which equals manager (1) Or sendMonitor (2). The other modules are single bits,
    ''' listed out of numeric order: tankMonitorLNG (32) comes before tankMonitorFacade (8).
    ''' </summary>
    common = 3

    manager = 1

    sendMonitor = 2

    tankMonitor = 4

    tankMonitorLNG = 32
    tankMonitorFacade = 8

    webModule = 16

    addIns = 64

End Enum
