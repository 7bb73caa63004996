Imports Lorvinix.ShareModule
''' <summary>
''' 报警定义        
''' </summary>
Public Enum EnumAlertType
    ''' <summary>
    ''' 液位低低报
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEnumAlertType_LL")>
    LL = &H1
    ''' <summary>
    ''' 液位低报
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEnumAlertType_L")>
    L = &H2
    ''' <summary>
    ''' 液位高报
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEnumAlertType_H")>
    H = &H4
    ''' <summary>
    ''' 液位高高报
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEnumAlertType_HH")>
    HH = &H8

    ''' <summary>
    ''' 数据错误
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEnumAlertType_DATAERROR")>
    DATAERROR = &H10

    ''' <summary>
    ''' 数据超时
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEnumAlertType_TIMEOUT")>
    TIMEOUT = &H20

    ''' <summary>
    ''' 变化
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEnumAlertType_CHANGE")>
    CHANGE = &H40

    ''' <summary>
    ''' 报警无效
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEnumAlertType_ALARM_INVALID")>
    ALARM_INVALID = &H80

    ''' <summary>
    ''' 仪表报警
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEnumAlertType_AlarmFault")>
    AlarmFault = &H100

    ''' <summary>
    ''' Zero means no alarm; the other members are distinct single bits from &amp;H1 to &amp;H100,
    ''' so several can be combined with Or and tested with And, and zero tests false against every
    ''' bit. Without a Flags attribute, ToString on a combination gives the number rather than
    ''' member names.
    ''' </summary>
    <SRDescription(GetType(ShareEnumDefind), "rsEnumAlertType_ALARM_NONE")>
    ALARM_NONE = 0
End Enum
