Imports Lorvinix.ShareModule

' A copy of DalnoLix.Contracts.Base.StatusEnum (040), which is built; this one stays out of the build.
#If CopyOutOfBuild Then
''' <summary>
''' Values jump from 1 to 5 and 10; any other number converts to StatusEnum without error but
''' matches no member.
''' </summary>
Public Enum StatusEnum
    <SRDescription(GetType(ShareEnumDefind), "rsStatusEnum_Invalid")>
    g_eInvalid = 0
    <SRDescription(GetType(ShareEnumDefind), "rsStatusEnum_Natural")>
    g_eNatural = 1
    <SRDescription(GetType(ShareEnumDefind), "rsStatusEnum_Complete")>
    g_eComplete = 5
    <SRDescription(GetType(ShareEnumDefind), "rsStatusEnum_Cancellation")>
    g_eCancellation = 10
End Enum
#End If

''' <summary>
''' Each kind is a distinct single bit from 1 to 64, listed out of order; a new kind needs an unused
''' bit such as 128 to stay distinct.
''' </summary>
Public Enum EnumGaugeClass
    <SRDescription(GetType(ShareEnumDefind), "rsEnumGaugeClass_enrafLeidaGauge")>
    enrafLeidaGauge = 1
    <SRDescription(GetType(ShareEnumDefind), "rsEnumGaugeClass_enrafServoGauge")>
    enrafServoGauge = 2
    <SRDescription(GetType(ShareEnumDefind), "rsEnumGaugeClass_modbusGauge")>
    modbusGauge = 8
    <SRDescription(GetType(ShareEnumDefind), "rsEnumGaugeClass_LTDGauge")>
    LTDGauge = 4
    <SRDescription(GetType(ShareEnumDefind), "rsEnumGaugeClass_plusModbusGauge")>
    plusModbusGauge = 16
    <SRDescription(GetType(ShareEnumDefind), "rsEnumGaugeClass_opcGauge")>
    opcGauge = 32
    <SRDescription(GetType(ShareEnumDefind), "rsEnumGaugeClass_shellTemModbusGauge")>
    shellTemModbusGauge = 64   '纯水位通过modbus协议取壳体温度
    ' Other names of the same values, as the callers spell them.
    gcSmartRadarFlexline = enrafLeidaGauge
    PCLTD = LTDGauge
    emGaugeSystem = plusModbusGauge
End Enum

''' <summary>
''' Members are identified by number and the numbers are not contiguous; a renumbered member changes
''' which member an existing number maps to.
''' </summary>
Public Enum EnumGaugeValueType
    NONE = 0
    level = 1
    waterLevel = 2
    temperature = 3
    servoAvgDensity=4
    servoMultiDensity = 106
    multiTemperature = 107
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
    gvt_dcf = 106
    vapourTem = 205
    '蒸汽相监测
    vapourVolume = 110
    vapourMass = 111
    vapourMolar = 112
    vapourVolumeByMole = 120
    vapourMolarWeight = 121
    'lng增加3个ltd表值
    emLTDMode = 201
    emLTDProbeRun = 202
    ''' <summary>
    ''' &amp;HCB is 203, so the LTD values run 201 to 204.
    ''' </summary>
    emLTDGaugeStatus = &HCB
    ProfileComplete = 204
    Q1 = 206
    TAmbient = 207
    shellAvgTem = 208
    W2 = 301
    EX = 302
    moistrue = 401
    '纯水位通过modbus协议取壳体温度
    shellTem = 501
    '外浮顶
    userData1 = 601
    userData2 = 602
    userData3 = 603

    ' Other names of the same values, as the callers spell them.
    Kfac = P1
    VapouPress = P3
    VapourTemperature = vapourTem
    tempTambient = TAmbient
    wallTem = shellAvgTem
    ctShellTemperatures = shellTem
    MainStorageDensity = measureDensity
    observeTemp = obsTem
    remainRoom = avaiableRoom
    weightInAir = massInAir
    GrossWeight = totalMass
    ctCE = CE
    ctMY = _MY
    ServoDensity = servoAvgDensity
    Undefined = NONE
    Value = level
    Density = servoAvgDensity
    GaugeDensity = servoAvgDensity
    CDL = gvt_dcf
    CTL = vcf
    IsTrue = ProfileComplete
    PCV = hyCorrectionVol
    TSV = tgsv
    VaporMass = vapourMass
    VapourMolarMass = vapourMolarWeight
    emPlusRefDensity = refDensity
    emPlusVCF = vcf
    emPlusGTOV = gtov
    emPlusTOV = tov
    emPlusWV = waterVolume
    emPlusGOV = gov
    emPlusGSV = gsv
    emPlusTGSV = tgsv
    emPlusAvaiableRoom = avaiableRoom
    emPlusAvaiableProduct = avaiableProduct
    emPlusMassInAir = massInAir
    emPlusObsDensity = obsDensity
    emPlusObsTempertature = obsTem
    ' Value types the entities name that have no number above: each gets its own.
    AveProuductDensity = 1001
    CTS = 1002
    CTSh = 1003
    NSVbyLastVolume = 1004
    Tref = 1005
    VapourMassInAir = 1006
    weightInVacuum = 1007
    allRemainRoom = 1008
    floatTrayMass = 1009
    floatTrayVolume = 1010
    emPlusSPV = 1011
    ctMultiTemperature1 = 1012
    ctMultiTemperature2 = 1013
    ctMultiTemperature3 = 1014
    ctMultiTemperature4 = 1015
    ctMultiTemperature5 = 1016
    ctMultiTemperature6 = 1017
    ctMultiTemperature7 = 1018
    ctMultiTemperature8 = 1019
    ctMultiTemperature9 = 1020
    ctMultiTemperature10 = 1021
    ctMultiTemperature11 = 1022
    ctMultiTemperature12 = 1023
    ctMultiTemperature13 = 1024
    ctMultiTemperature14 = 1025
    ctMultiTemperature15 = 1026
    ctMultiTemperature16 = 1027
    ctServoDensityPoint1 = 1028
    ctServoDensityPoint2 = 1029
    ctServoDensityPoint3 = 1030
    ctServoDensityPoint4 = 1031
    ctServoDensityPoint5 = 1032
    ctServoDensityPoint6 = 1033
    ctServoDensityPoint7 = 1034
    ctServoDensityPoint8 = 1035
    ctServoDensityPoint9 = 1036
    ctServoDensityPoint10 = 1037
    ctServoDensityPointHeight1 = 1038
    ctServoDensityPointHeight2 = 1039
    ctServoDensityPointHeight3 = 1040
    ctServoDensityPointHeight4 = 1041
    ctServoDensityPointHeight5 = 1042
    ctServoDensityPointHeight6 = 1043
    ctServoDensityPointHeight7 = 1044
    ctServoDensityPointHeight8 = 1045
    ctServoDensityPointHeight9 = 1046
    ctServoDensityPointHeight10 = 1047
    emPlusMassInvacuum = weightInVacuum
End Enum
