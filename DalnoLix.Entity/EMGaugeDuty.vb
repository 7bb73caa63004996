' Names the duty a gauge performs on a tank. Each primary value has a localized description looked
' up through EnumDefind resources, and the tank monitor's aliases map onto those same values.
Imports Lorvinix.ShareModule
Public Enum EMGaugeDuty
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMGaugeDuty_main")>
    main = 1
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMGaugeDuty_second")>
    second = 2
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMGaugeDuty_ltd")>
    ltd = 4
    ''' <summary>
    ''' 8 * 2 evaluates to 16, so third sits above alarm (8) even though it is declared first, and
    ''' the two do not collide.
    ''' </summary>
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMGaugeDuty_third")>
    third = 8 * 2
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMGaugeDuty_alarm")>
    alarm = 8
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMGaugeDuty_shellTemperature")>
    shellTemperature = 32
    ' The tank monitor's (DalnoLix.TankMonitor) names of the same values (and its own values where it names more).
    [OntankVale] = alarm
    [InSumpVale] = alarm
    ''' <summary>
    ''' Many aliases share one value, so turning a value into its name may give an alias rather than
    ''' the primary name.
    ''' </summary>
    [Int_液位] = main
    [Int_水位] = main
    [Int_温度] = shellTemperature
    [Int_表皮温度] = shellTemperature
    [Int_界面] = second
    [Int_密度] = ltd
    ''' <summary>
    ''' None is the only zero value and has no description attribute.
    ''' </summary>
    [None] = 0
    [Current] = main
    [dtMaster] = main
    [mTLS] = alarm
    [mTRS] = alarm
    [mLTD] = ltd
    [mLive] = main
    [fTG1] = main
    [fTG2] = second
    [fTG3_BH] = third
    [fTG4_LZ] = alarm
    [fGaugeCombination] = third
    [mTemperature_Shell] = shellTemperature
End Enum
