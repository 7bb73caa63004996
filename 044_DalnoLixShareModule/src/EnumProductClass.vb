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
End Enum
