Imports Lorvinix.ShareModule
''' <summary>
''' Values are bits: third is 8 * 2 = 16, alarm is 8, and main Or second gives 3.
''' </summary>
Public Enum EMGaugeDuty
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMGaugeDuty_main")>
    main = 1
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMGaugeDuty_second")>
    second = 2
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMGaugeDuty_ltd")>
    ltd = 4
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMGaugeDuty_third")>
    third = 8 * 2
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMGaugeDuty_alarm")>
    alarm = 8
    <SRDescriptionAttribute(GetType(EnumDefind), "rsEMGaugeDuty_shellTemperature")>
    shellTemperature = 32
End Enum
