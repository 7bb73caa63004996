Imports Lorvinix.ShareModule
''' <summary>
''' 物品相态
''' </summary>
Public Enum EnumProductClass
    ''' <summary>
    ''' Zero means no phase or every phase; a bit test such as (x And oilYuan) never matches it,
    ''' so check zero separately.
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "EnumProductClass_All")>
    nullOrAll = 0

    ''' <summary>
    ''' 液态油 
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "EnumProductClass_Yuan")>
    oilYuan = 1

    ''' <summary>
    ''' 冷却油
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "EnumProductClass_Cheng")>
    oilCheng = 2

    ''' <summary>
    ''' 气体油（流燃油)
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "EnumProductClass_Run")>
    oilRun = 4

    ''' <summary>
    ''' Phases continue the doubling sequence; a new phase needs 128 to stay a separate bit.
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "EnumProductClass_huanGongPing")>
    huanGongPing = 8

    <SRDescription(GetType(ShareEnumDefind), "EnumProductClass_LPG")>
    LPG = 16

    <SRDescription(GetType(ShareEnumDefind), "EnumProductClass_LNG")>
    LNG = 32

    <SRDescription(GetType(ShareEnumDefind), "EnumProductClass_pitch")>
    pitch = 64
    ' Other names of the same values, as the callers spell them.
    none = nullOrAll
    crude_oil = oilYuan
    refined_oil = oilCheng
    petrochemical = huanGongPing
    ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    [Cnt2] = oilYuan
    [Cnt5] = oilRun
    [Cnt3] = oilCheng
    [未知] = none
    [甲] = huanGongPing
    [ChemicalAndFattyAcid] = huanGongPing
    [RefinedOil] = oilCheng
    [VegetableOil] = huanGongPing
    [CrudeOil] = oilYuan
    [Asphalt] = pitch
    [汽油] = oilCheng
    [渣油] = oilRun
    [非油] = huanGongPing
    [轻油] = oilCheng
    [褐色] = pitch
    [凝结油] = oilYuan
    [蜡油] = oilRun
    [UnknowClass] = none
    [Ship] = none
    [ComposteType] = none
    [HeavyOil] = oilRun
    [LightOil] = oilCheng
    [MiddleOil] = oilYuan
    [FlpOil] = oilCheng
    [AsphaltOil] = pitch
    [CF22] = huanGongPing
    [value] = none
End Enum
