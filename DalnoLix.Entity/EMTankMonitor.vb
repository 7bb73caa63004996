Imports Lorvinix.ShareModule
''' <summary>
''' Values are separate bits (1, 2, 4, 8), so several tank types can be held in one mask and tested
''' with And.
''' </summary>
Public Enum EnumTankType
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEnumTankType_gondDingTank")>
    gondDingTank = &H1
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEnumTankType_fuDingTank")>
    fuDingTank = &H2
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEnumTankType_ballTank")>
    ballTank = &H4
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEnumTankType_woTank")>
    woTank = &H8
    ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    [Ball_Tank] = ballTank
    [Flow_Ball_Tank] = fuDingTank
    [TankBall] = ballTank
    [TankFuDing] = fuDingTank
    [TankGongDing] = gondDingTank
    [TankWo] = woTank
    [Radar_Tank] = gondDingTank
    [Small_Tank] = gondDingTank
    [Float_Tray_Tank] = fuDingTank
End Enum

Public Module EnumTankMonitor
    ''' <summary>
    ''' Values are explicit and not contiguous (1, 3, 5, 6). A new member needs a number not already
    ''' used here.
    ''' </summary>
    Public Enum EnumTMEvents
        CommStatus = 1
        tankFileter = 3
        tankMonitorConfigBegin = 5
        tankMonitorConfigEnd = 6
        ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
        [重新载入数据] = tankMonitorConfigEnd
        [Config_End] = tankMonitorConfigEnd
        [Config_Start] = tankMonitorConfigBegin
        [mTankReload] = tankMonitorConfigEnd
        [eFilterChange] = tankFileter
        [eTankFarmChanged] = tankMonitorConfigEnd
        [FilterChanged] = tankFileter
        [selectTank] = 2
        [selectTankGroup] = 9
        [ciuConnected] = 7
        [ciuDisconnected] = 8
    End Enum
    Public Enum EnumTMMessage
        statusControl = 2
        ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
        [showMsg] = statusControl
        [deviceStatus] = statusControl
        [lostConnect] = statusControl
        [TimerError] = statusControl
        [mStatus] = statusControl
    End Enum
    ''' <summary>
    ''' Values are explicit and not in order. 7 is unassigned, and tmChartView is 11.
    ''' </summary>
    Public Enum EnumFormIndex
        singleView = 1
        multiTank = 2 '多罐
        OneTankHistory=3 '单罐历史数据
        MultiTankPropertyHistory=4 '多罐属性历史记录
        TableView = 5 '表格视图
        HistoryView = 6 '历史记录
        tmChartView = 11 '趋势图
        productView = 8 '产品
        groupProductView = 9 '互锁
        flowMonitorView = 10 '管流
    End Enum

    ''' <summary>
    ''' none is 1, not 0, so an uninitialised value of 0 matches no member.
    ''' </summary>
    Public Enum EnumTemMeasureType
        none = 1
        singleTem = 2
        multiTem = 4
        ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
        [notExist] = none
        [noSet] = none
        [无] = none
        [NoExists] = none
        [单点温度] = singleTem
        [多点温度] = multiTem
        [MultiPoint] = multiTem
        [HARTTemperature] = singleTem
        [MechanicalTemperature] = singleTem
    End Enum
    Public Enum EnumPressMeasureType
        P1 = 1
        P2 = 2
        P3 = 4
        ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
        [罐底压力] = P1
        [总管压力] = P2
        [气相压力] = P3
        [None] = 0
    End Enum
    Public Enum EMDensityMeasureType
        SERVO = 2
        HIMS = 4
        HTG = 8
        LTD = 16
        OTHER = 32
        ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
        [伺服式密度] = SERVO
        [HIMS密度计] = HIMS
        [DENS868] = OTHER
        [TRL] = HTG
        [HIMSDensity] = HIMS
        [MeasureDensity] = OTHER
        [ServoDensity] = SERVO
        [MethodModbus] = OTHER
        [ScuDensity] = OTHER
        [MethodHART] = OTHER
        [mix] = OTHER
        [mHIM] = HIMS
        [LTD密度] = LTD
        [测量密度] = OTHER
        [None] = 0
        [HimsGauge] = HIMS
        [SVGauge] = SERVO
        [OtherDensity] = OTHER
    End Enum
    ''' <summary>
    ''' Members are declared out of numeric order, and their description keys are looked up through
    ''' EnumTankMonitor.
    ''' </summary>
    Public Enum EnumTankTimerType
        <SRDescriptionAttribute(GetType(EnumTankMonitor), "rsEnumTankTimerType_TTCommon")>
        TTCommon = 0
        <SRDescriptionAttribute(GetType(EnumTankMonitor), "rsEnumTankTimerType_levelMeasure")>
        levelMeasure = 2
        <SRDescriptionAttribute(GetType(EnumTankMonitor), "rsEnumTankTimerType_waterMeasure")>
        waterMeasure = 3
        <SRDescriptionAttribute(GetType(EnumTankMonitor), "rsEnumTankTimerType_densityMeasure")>
        densityMeasure = 4
        <SRDescriptionAttribute(GetType(EnumTankMonitor), "rsEnumTankTimerType_pressMeasure")>
        pressMeasure = 5
        <SRDescriptionAttribute(GetType(EnumTankMonitor), "rsEnumTankTimerType_multiTemScanRead")>
        multiTemScanRead = 26
        <SRDescriptionAttribute(GetType(EnumTankMonitor), "rsEnumTankTimerType_avgTemMeasure")>
        avgTemMeasure = 9
        <SRDescriptionAttribute(GetType(EnumTankMonitor), "rsEnumTankTimerType_manualCommand")>
        manualCommand = 10
        <SRDescriptionAttribute(GetType(EnumTankMonitor), "rsEnumTankTimerType_manualListCommand")>
        manualListCommand = 11
        <SRDescriptionAttribute(GetType(EnumTankMonitor), "rsEnumTankTimerType_profile")>
        profile = 22
        ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
        [realReport] = 1
        [temMeasure] = 6
        [taskBegin] = 7
        [taskEnd] = 8
    End Enum
End Module
