' Roles a gauge can be given: main, second, third and alarm. Each value is a distinct single bit,
' so roles can be tested or combined bitwise, and each carries an SRDescription key on EnumDefind.
Imports Lorvinix.ShareCodeLib
''' <summary>
''' 仪表职责
''' </summary>
''' <remarks>一般情况，因为仪表响应敏感，测量快速，乃主测量液面用。也可用于测量水位，温度，压力等数据。
''' secondary测量中低液面敏感，测量速度慢，多用于方形槽罐。
''' third测量最低液面，只用于密闭罐。</remarks>
Public Enum EMGaugeDuty
    <SRDescription(GetType(EnumDefind), "rsEMGaugeDuty_main")> _
    main = &H1
    <SRDescription(GetType(EnumDefind), "rsEMGaugeDuty_second")> _
    second = &H2
    <SRDescription(GetType(EnumDefind), "rsEMGaugeDuty_third")> _
    third = &H4

    <SRDescription(GetType(EnumDefind), "rsEMGaugeDuty_alarm")> _
    alarm = &H8
End Enum
