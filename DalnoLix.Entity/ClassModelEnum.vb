' Defines the numeric codes used across the entity layer for Modbus register data types, units of
' measure, gauge missions, data status flags, gauge classes, Modbus function codes, product
' classes, gauge value kinds, tank change kinds and tank tasks. Most enums give each member its
' own bit. Several enums also carry alias members that reuse an existing value. SRDescription
' attributes tie members to resource strings through NameOf. No state is shared; what matters is
' that the numbers stay fixed, since renumbering a member changes the meaning of any value already
' stored or sent.
Imports System.Runtime.CompilerServices
Imports Lorvinix.ShareModuleV103
''' <summary>
''' modbus的数据类型
''' </summary>
''' <remarks></remarks>
Public Enum EMModubsDataType
    ''' <summary>
    ''' Each base member holds its own bit, from 1 up to 256, so a bitwise OR of several types can
    ''' still be read bit by bit; emSwappedSingle (128) and emSwappedDouble (256) are separate codes
    ''' from emSingle (16) and emDouble (32).
    ''' </summary>
    emInt16 = 1
    emUInt16 = 2
    emInt32 = 4
    emUInt32 = 8
    emSingle = 16
    emDouble = 32
    emBit = 64
    emSwappedSingle = 128
    emSwappedDouble = 256
    ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    [bit] = emBit
    [short] = emInt16
    [int] = emInt32
    [ushort] = emUInt16
    [uint] = emUInt32
    [single] = emSingle
    [singleSwapped] = emSwappedSingle
    [double] = emDouble
    [DoubleSwapped] = emSwappedDouble
    [INT32] = emInt32
    [INT16] = emInt16
    ''' <summary>
    ''' [LONG] and [LONGS] both map to the 32-bit emInt32 (4), not to a 64-bit type; no 64-bit code
    ''' exists in this enum.
    ''' </summary>
    [LONG] = emInt32
    [LONGS] = emInt32
    [UINT16] = emUInt16
    [ULONG] = emUInt32
    [UInt32] = emUInt32
    [SwappedSingle] = emSwappedSingle
    [SwappedDouble] = emSwappedDouble
    [Boolean] = emBit
    [Singe] = emSingle
End Enum

' Copies of the unit, status and Modbus enums of DalnoLix.Contracts.Base and of EnumGaugeMission, EnumGaugeClass, EnumProductClass and EnumGaugeValueType of DalnoLix.ShareModule, which are built; these stay out of the build.
#If CopyOutOfBuild Then
''' <summary>
''' 量的基本物理单位
''' </summary>
''' <remarks></remarks>
Public Enum EMUnitClass
    ''' <summary>
    ''' Each unit class is a distinct bit from 1 to 32768. SRDescription names its resource property
    ''' through NameOf, so renaming that property on UnitConfigEntity fails at compile time rather
    ''' than at run time.
    ''' </summary>
    <SRDescription(GetType(UnitConfigEntity), NameOf(UnitConfigEntity.rsEMUnitClass_weight))> weight = 1
    <SRDescription(GetType(UnitConfigEntity), NameOf(UnitConfigEntity.rsEMUnitClass_volume))> volume = 2
    <SRDescription(GetType(UnitConfigEntity), NameOf(UnitConfigEntity.rsEMUnitClass_length))> length = 4
    <SRDescription(GetType(UnitConfigEntity), NameOf(UnitConfigEntity.rsEMUnitClass_density))> density = 8
    <SRDescription(GetType(UnitConfigEntity), NameOf(UnitConfigEntity.rsEMUnitClass_temperature))> temperature = 16  '国际、中国使用 摄氏度
    <SRDescription(GetType(UnitConfigEntity), NameOf(UnitConfigEntity.rsEMUnitClass_pressure))> pressure = 32  '中国使用 千帕Kpa  国际使用 帕
    <SRDescription(GetType(UnitConfigEntity), NameOf(UnitConfigEntity.rsEMUnitClass_none))> none = 64
    <SRDescription(GetType(UnitConfigEntity), NameOf(UnitConfigEntity.rsEMUnitClass_weightFlow))> weightFlow = 128
    <SRDescription(GetType(UnitConfigEntity), NameOf(UnitConfigEntity.rsEMUnitClass_volumeFlow))> volumeFlow = 256
    <SRDescription(GetType(UnitConfigEntity), NameOf(UnitConfigEntity.rsEMUnitClass_levelFlow))> levelFlow = 512
    ''' <summary>
    ''' The member is named mol but its resource property is rsEMUnitClass_molMass, so the two names
    ''' cannot be matched by text.
    ''' </summary>
    <SRDescription(GetType(UnitConfigEntity), NameOf(UnitConfigEntity.rsEMUnitClass_molMass))> mol = 1024  '摩尔容量
    <SRDescription(GetType(UnitConfigEntity), NameOf(UnitConfigEntity.rsEMUnitClass_timeSpan))> timeSpan = 2048
    <SRDescription(GetType(UnitConfigEntity), NameOf(UnitConfigEntity.rsEMUnitClass_vcf))> vcf = 4096
    <SRDescription(GetType(UnitConfigEntity), NameOf(UnitConfigEntity.rsEMUnitClass_dcf))> dcf = 8192
    <SRDescription(GetType(UnitConfigEntity), NameOf(UnitConfigEntity.rsEMUnitClass_heatCoefficient))> heatCoefficient = 16384
    <SRDescription(GetType(UnitConfigEntity), NameOf(UnitConfigEntity.rsEMUnitClass_percent))> percent = 32768
End Enum


Public Enum EMWeightUnit
    ''' <summary>
    ''' Values are separate bits 1, 16, 32 and 64, leaving 2, 4 and 8 unused.
    ''' </summary>
    weTon = &H1
    weKg = &H10
    weGram = &H20
    wePound = &H40
End Enum
''' <summary>
''' 流量包括 质量流量、体积流量、液位流量、摩尔流量
''' </summary>
''' <remarks></remarks>
Public Enum EMWeightFlowUnit
    fWeightT_h = &H1
End Enum
Public Enum EMVolumeFlowUnit
    fVolumeM3_h = &H1
End Enum
Public Enum EMLevelFlowUnit
    fLevelMM_h = &H1
End Enum

Public Enum EMLengthUnit
    lMeter = &H1
    lMM = &H2
    lCM = &H4
End Enum

''' <summary>
''' 压强 国际为 帕   中国为 千帕
''' </summary>
''' <remarks></remarks>
Public Enum EMPressureUnit
    pPa = 1  '帕
    pKpa = 2
End Enum
Public Enum EMTemperatureUnit
    tCelsius = &H1
End Enum
Public Enum EMDensityUnit
    dkg_m3 = 1  '密度
    dt_m3 = 2
End Enum

Public Enum EMVolumeUnit
    vL = 2
    vM3 = 4
    vGallon = 8
End Enum

Public Enum EnumGaugeMission
    ''' <summary>
    ''' No member has an explicit value, so numbering starts at 0 and rises by one in declaration
    ''' order: waterMeasureBegin is 2, waterMeasureEnd is 3 and ltdProfileLoadEnd is 22. Inserting a
    ''' member shifts every later number.
    ''' </summary>
    nothingMission
    measureProgress
    waterMeasureBegin
    waterMeasureEnd
    getErrorCodeBegin
    getErrorCodeEnd
    densityMeasureBegin
    densityMeasureEnd
    temMeasureBegin
    temMeasureEnd
    avgTemMeasureBegin
    avgTemMeasureEnd
    manualCommandMeasureBegin
    manualCommandMeasureEnd
    pressMeasureBegin
    pressMeasureEnd
    measureHalt
    ltdTopScanBegin
    ltdTopScanEnd
    ltdProfileMeasureBegin
    ltdProfileMeasureEnd
    ltdProfileLoadBegin
    ltdProfileLoadEnd
End Enum

Public Enum EMTimeSpan
    <SRDescription(GetType(UnitConfigEntity), NameOf(UnitConfigEntity.rsEMTimeSpan_tsMilliSecond))> tsMilliSecond = 1
    <SRDescription(GetType(UnitConfigEntity), NameOf(UnitConfigEntity.rsEMTimeSpan_tsSecond))> tsSecond = &H2
    <SRDescription(GetType(UnitConfigEntity), NameOf(UnitConfigEntity.rsEMTimeSpan_tsMinute))> tsMinute = &H4
    <SRDescription(GetType(UnitConfigEntity), NameOf(UnitConfigEntity.rsEMTimeSpan_tsHour))> tsHour = &H8
    <SRDescription(GetType(UnitConfigEntity), NameOf(UnitConfigEntity.rsEMTimeSpan_tsDay))> tsDay = 16
End Enum

Public Enum EMHeatCoefficient
    one = 1
End Enum
Public Enum EMVCF
    vcf = 1
End Enum
Public Enum EMDCF
    dcf = 1
End Enum

Public Enum EMDataStatus
    ''' <summary>
    ''' Members are not declared in numeric order, yet each owns a distinct bit, from 1 (normal) up
    ''' to &amp;H80000, covering every bit from 2^0 to 2^19 exactly once. With no Flags attribute, a
    ''' combination such as overtime Or ha = 4 + 16 = 20 is a valid value with no member name, and
    ''' ToString returns "20".
    ''' </summary>
    manualValue = 2
    noneValue = 512
    exceptionValue = 8
    normal = 1
    overtime = 4
    ha = 16
    hh = 32
    la = 64
    ll = 128
    outRange = 256
    alarm = 32768
    disable = 1024
    fixed = 2048  ''固定不变的数据
    disConnect = 4096
    fault = 8192
    multiSource = 16384
    other = 65536
    emBusy = &H20000
    changeOver = &H40000
    action = &H80000
End Enum

Public Enum EnumGaugeClass
    ''' <summary>
    ''' Values are distinct bits, but LTDGauge (4) is declared after modbusGauge (8); declaration
    ''' order does not set the values.
    ''' </summary>
    <SRDescription(GetType(EnumDefind), NameOf(EnumDefind.rsEnumGaugeClass_enrafLeidaGauge))> enrafLeidaGauge = 1
    <SRDescription(GetType(EnumDefind), NameOf(EnumDefind.rsEnumGaugeClass_enrafServoGauge))> enrafServoGauge = 2
    <SRDescription(GetType(EnumDefind), NameOf(EnumDefind.rsEnumGaugeClass_modbusGauge))> modbusGauge = 8
    <SRDescription(GetType(EnumDefind), NameOf(EnumDefind.rsEnumGaugeClass_LTDGauge))> LTDGauge = 4
    <SRDescription(GetType(EnumDefind), NameOf(EnumDefind.rsEnumGaugeClass_plusModbusGauge))> plusModbusGauge = 16
    <SRDescription(GetType(EnumDefind), NameOf(EnumDefind.rsEnumGaugeClass_opcGauge))> opcGauge = 32
    <SRDescription(GetType(EnumDefind), NameOf(EnumDefind.rsEnumGaugeClass_shellTemModbusGauge))> shellTemModbusGauge = 64
End Enum

Public Enum EMModbusFunction
    ''' <summary>
    ''' Each value except noneOrAll equals the standard Modbus function code; for example,
    ''' cReadHoldingRegister is 3 and cWriteBatchRegister is 16, so a member can be cast straight to
    ''' the function byte. 0 is not a Modbus function code.
    ''' </summary>
    <SRDescription(GetType(EnumDefind), NameOf(EnumDefind.rsEMModbusFunction_noneOrAll))> noneOrAll = 0
    <SRDescription(GetType(EnumDefind), NameOf(EnumDefind.rsEMModbusFunction_cReadCoils))> cReadCoils = 1
    <SRDescription(GetType(EnumDefind), NameOf(EnumDefind.rsEMModbusFunction_cReadDiscreteInputs))> cReadDiscreteInputs = 2
    <SRDescription(GetType(EnumDefind), NameOf(EnumDefind.rsEMModbusFunction_cReadHoldingRegister))> cReadHoldingRegister = 3
    <SRDescription(GetType(EnumDefind), NameOf(EnumDefind.rsEMModbusFunction_cReadInputRegister))> cReadInputRegister = 4
    <SRDescription(GetType(EnumDefind), NameOf(EnumDefind.rsEMModbusFunction_cWriteSingleCoil))> cWriteSingleCoil = 5
    <SRDescription(GetType(EnumDefind), NameOf(EnumDefind.rsEMModbusFunction_cWriteSingleRegister))> cWriteSingleRegister = 6
    <SRDescription(GetType(EnumDefind), NameOf(EnumDefind.rsEMModbusFunction_cWriteBatchCoil))> cWriteBatchCoil = 15
    <SRDescription(GetType(EnumDefind), NameOf(EnumDefind.rsEMModbusFunction_cWriteBatchRegister))> cWriteBatchRegister = 16
End Enum

Public Enum EnumProductClass
    nullOrAll = 0
    oilYuan = 1
    oilCheng = 2
    oilRun = 4
    huanGongPing = 8
    LPG = 16
    LNG = 32
    pitch = 64
End Enum
Public Enum EnumGaugeValueType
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
    EP = 70
    I1 = 71
    I2 = 72
    I3 = 73
    EM = 74
    EH = 75
    EE = 76
    dobberLevel = 77
    measureDensity = 78
    ''' <summary>
    ''' Value 79 is skipped. An identifier cannot start with a digit, hence the leading underscore
    ''' in _3A.
    ''' </summary>
    _3A = 80
    CE = 81
    _MY = 82
    P7 = 83
    LP = 84
    LN = 85
    LM = 86
    LG = 87
    RF = 88
    RG = 89
    refDensity = 90
    vcf = 91
    gtov = 92
    hyCorrectionVol = 93
    tov = 94
    waterVolume = 95
    gov = 96
    gsv = 97
    tgsv = 98
    avaiableRoom = 99
    avaiableProduct = 100
    flow = 101
    massInAir = 102
    totalMass = 103
    obsDensity = 104
    obsTem = 105
    emLTDMode = 201
    emLTDProbeRun = 202
    emLTDGaugeStatus = 203
    ProfileComplete = 204
    vapourTem = 205
    ''' <summary>
    ''' The hex literals continue the numbering: &amp;HCE is 206, right after vapourTem (205), and
    ''' &amp;H12D is 301, just before EX (302).
    ''' </summary>
    Q1 = &HCE
    W2 = &H12D
    EX = 302   '液体膨胀率
    shellTem = 501

End Enum
#End If
Public Enum EnumTankChanged
    noneChanged = 1
    flowChanged = 3
    StatusChanged = 4
    disconnectionChanged = 5
    multiTemChanged = 6
    multiDensityChanged = 7
    alertChanged = 8
    PressChanged = 9
    ''' <summary>
    ''' From level on, each member takes the previous value plus one: level is 10, temperature 11,
    ''' density 12, stateSetChanged 13, all 14 and extendCommand 15; value 2 is never assigned.
    ''' </summary>
    level
    temperature
    density
    stateSetChanged
    all
    extendCommand
    ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    [GaugeChanged] = StatusChanged
    [BaseChanged] = stateSetChanged
    [PreRemove] = all
    [DataChanged] = all
    [HeatTube] = extendCommand
    [Agitator] = extendCommand
    [IsLevelReady] = level
    [IsTemperatureReady] = temperature
    [IsPressureReady] = PressChanged
    [IsFlowReady] = flowChanged
    [multiDensity] = multiDensityChanged
    [multiTemperature] = multiTemChanged
    [gaugeStatus] = StatusChanged
    [gauge] = StatusChanged
    [runState] = stateSetChanged
    [ChangeIsHysteresis] = flowChanged
    [LevelSpeed] = flowChanged
    [Massflow] = flowChanged
    [TankStatus] = StatusChanged
End Enum

Public Enum EnumTankTask
    input = 1
    output = 2
    switchin = 3
    switchout = 4
    [switch] = 5
End Enum
