' Lists the measurement and control tasks a gauge can run, each with a description resource key
' resolved by SRDescription against ShareEnumDefind. Only the first nineteen members define codes.
' Every later member is an alias equal to one of those codes, so comparisons and conversions from
' raw numbers see only the code. ToString on an aliased value may return any name sharing it.
Imports Lorvinix.ShareModule
''' <summary>
''' 罐的任务
''' </summary>
Public Enum EnumGaugeMission
    ''' <summary>
    ''' Zero is what an unset field of this type holds. These are not bit flags: measureProgress Or
    ''' getErrorCode = 1 Or 4 = 5, which is servoDensityMeasure.
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "EnumGaugeMission_nothingMission")>
    nothingMission = 0
    ''' <summary>
    ''' 工作
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "EnumGaugeMission_measureProgress")>
    measureProgress = 1

    ''' <summary>
    ''' 水的测量
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "EnumGaugeMission_waterMeasure")>
    waterMeasure = 2

    ''' <summary>
    ''' 读取错误码
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "EnumGaugeMission_getErrorCode")>
    getErrorCode = 4

    ''' <summary>
    ''' 密度测量
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "EnumGaugeMission_servoDensityMeasure")>
    servoDensityMeasure = 5

    ''' <summary>
    ''' 密度读取
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "EnumGaugeMission_servoDensityRead")>
    servoDensityRead = 6

    ''' <summary>
    ''' 温度测量
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "EnumGaugeMission_temMeasure")>
    temMeasure = 8

    ''' <summary>
    ''' 多点温度读取
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "EnumGaugeMission_multiTemRead")>
    multiTemRead = 9

    ''' <summary>
    ''' 平均温度
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "EnumGaugeMission_avgTemMeasure")>
    avgTemMeasure = 10

    ''' <summary>
    ''' 手动测量
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "EnumGaugeMission_manualCommandMeasure")>
    manualCommandMeasure = 12

    ''' <summary>
    ''' 批量手动命令
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "EnumGaugeMission_multiManualCmd")>
    multiManualCmd = 13

    ''' <summary>
    ''' 用于压力测量（用于测试）
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "EnumGaugeMission_pressMeasure")>
    pressMeasure = 14

    ''' <summary>
    ''' 液位测量中止
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "EnumGaugeMission_measureHalt")>
    measureHalt = 16

    ''' <summary>
    ''' 顶部校准
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "EnumGaugeMission_ltdTopScan")>
    ltdTopScan = 17

    ''' <summary>
    ''' No member takes 18 or 20. The ltd codes run 17, 19, 21 and 22.
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "EnumGaugeMission_ltdProfileMeasure")>
    ltdProfileMeasure = 19

    <SRDescription(GetType(ShareEnumDefind), "EnumGaugeMission_ltdProfileLoad")>
    ltdProfileLoad = 21

    <SRDescription(GetType(ShareEnumDefind), "EnumGaugeMission_ltdModeChanged")>
    ltdModeChanged = 22

    ''' <summary>
    ''' levelMeasure (23) is the highest code in the type.
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "EnumGaugeMission_levelMeasure")>
    levelMeasure = 23


    ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    [cWaterMeasure] = waterMeasure
    ''' <summary>
    ''' Request and result pairs share one value, so cWaterMeasure and cResultWaterMeasure cannot be
    ''' told apart once stored as this type.
    ''' </summary>
    [cResultWaterMeasure] = waterMeasure
    [cDensityMeasure] = servoDensityMeasure
    [cResultDensityMeasure] = servoDensityRead
    [cTemMeasure] = temMeasure
    [cMeasureProgress] = measureProgress
    [cTemGaugemget] = multiTemRead
    [cAvgTemMeasure] = avgTemMeasure
    [cResultAvgTemMeasure] = avgTemMeasure
    [cPressureMeasure] = pressMeasure
    [cPressureResultMeasure] = pressMeasure
    [cMeasureBusy] = measureProgress
    [cErrorCodeMeasure] = getErrorCode
    [cResultErrorCodeMeasure] = getErrorCode
    [cManualMeasure] = manualCommandMeasure
    ' The end of a manual command, with its reply (DalnoLix and DALNOLIX.GaugeDebug name it manualCommandMeasureEnd, 13).
    [manualCommandMeasureEnd] = 13
    ''' <summary>
    ''' manualCommandMeasureEnd is 13, the same as multiManualCmd, so cResultManualMeasure compares
    ''' equal to multiManualCmd.
    ''' </summary>
    [cResultManualMeasure] = manualCommandMeasureEnd
    [mMeasureInfo] = measureProgress
    [mTopScan] = ltdTopScan
    ''' <summary>
    ''' mProfileScan and mProfileScanComplete are both 19, and mProfileRead and mProfileReadComplete
    ''' below are both 21, so start and completion look the same.
    ''' </summary>
    [mProfileScan] = ltdProfileMeasure
    [mCancel] = measureHalt
    [mProfileScanComplete] = ltdProfileMeasure
    [mProfileRead] = ltdProfileLoad
    [mProfileReadComplete] = ltdProfileLoad
    [DensityMeasure] = servoDensityMeasure
    [queryRealData] = measureProgress
    [writeParameter] = measureProgress
    ''' <summary>
    ''' Failure folds into measureHalt (16), the same value as mCancel. Success folds into
    ''' measureProgress (1), so a test for missionSuccess also matches queryRealData, Busy, BeginSet
    ''' and every other alias of 1.
    ''' </summary>
    [missionFail] = measureHalt
    [missionSuccess] = measureProgress
    [取值] = measureProgress
    [实时数据] = measureProgress
    [GetEnrafErrorCode] = getErrorCode
    [任务开始执行] = measureProgress
    [任务失败] = measureHalt
    ''' <summary>
    ''' ManualCommand and Request both resolve to 13 through manualCommandMeasureEnd.
    ''' </summary>
    [ManualCommand] = manualCommandMeasureEnd
    [Request] = manualCommandMeasureEnd
    [Tem_Measure] = temMeasure
    [AvgTem_Measure] = avgTemMeasure
    [Level_Measure] = levelMeasure
    [测量水位] = waterMeasure
    [测量液位] = levelMeasure
    [测量压力] = pressMeasure
    [BeginCalibrate] = measureProgress
    [BeginCalibrateReal] = measureProgress
    [BeginMeasure] = measureProgress
    [Busy] = measureProgress
    [BeginSet] = measureProgress
    [HaveResponse] = measureProgress
End Enum
