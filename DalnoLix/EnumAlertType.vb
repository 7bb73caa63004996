' Alarm kinds a value can raise: limit breaches LL, L, H and HH, then data error, timeout, change,
' invalid alarm and alarm fault. Each is a distinct bit from &H1 to &H100 with an SRDescription
' key on EnumDefind. ALARM_NONE is zero, meaning no bit is set.
Imports Lorvinix.ShareCodeLib
Public Enum EnumAlertType

    <SRDescription(GetType(EnumDefind), "rsEnumAlertType_LL")> _
    LL = &H1

    <SRDescription(GetType(EnumDefind), "rsEnumAlertType_L")> _
    L = &H2

    <SRDescription(GetType(EnumDefind), "rsEnumAlertType_H")> _
    H = &H4

    <SRDescription(GetType(EnumDefind), "rsEnumAlertType_HH")> _
    HH = &H8

    <SRDescription(GetType(EnumDefind), "rsEnumAlertType_DATAERROR")> _
    DATAERROR = &H10

    <SRDescription(GetType(EnumDefind), "rsEnumAlertType_TIMEOUT")> _
    TIMEOUT = &H20

    <SRDescription(GetType(EnumDefind), "rsEnumAlertType_CHANGE")> _
    CHANGE = &H40

    <SRDescription(GetType(EnumDefind), "rsEnumAlertType_ALARM_INVALID")> _
    ALARM_INVALID = &H80

    <SRDescription(GetType(EnumDefind), "rsEnumAlertType_AlarmFault")> _
    AlarmFault = &H100

    <SRDescription(GetType(EnumDefind), "rsEnumAlertType_ALARM_NONE")> _
    ALARM_NONE = &H0

End Enum
