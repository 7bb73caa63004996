Imports Lorvinix.ShareModuleV103

''' <summary>
''' Each level is a separate bit, from LL = 1 up to AlarmFault = &amp;H100, so several can be
''' combined with Or in one value. ALARM_NONE = 0 means no bit is set. Display text comes from
''' resource keys looked up through EnumDefind.
''' </summary>
Public Enum EnumAlertType
    ''' <summary>
    '''报警下限
    ''' </summary>
    <SRDescription(GetType(EnumDefind), "rsEnumAlertType_LL")> LL = 1
    ''' <summary>
    '''报警第一下限
    ''' </summary>
    <SRDescription(GetType(EnumDefind), "rsEnumAlertType_L")> L = 2
    ''' <summary>
    '''报警第一上限
    ''' </summary>
    <SRDescription(GetType(EnumDefind), "rsEnumAlertType_H")> H = 4
    ''' <summary>
    '''报警上限
    ''' </summary>
    <SRDescription(GetType(EnumDefind), "rsEnumAlertType_HH")> HH = 8
    ''' <summary>
    '''数据错误
    ''' </summary>
    <SRDescription(GetType(EnumDefind), "rsEnumAlertType_DATAERROR")> DATAERROR = &H10
    ''' <summary>
    '''超时
    ''' </summary>
    <SRDescription(GetType(EnumDefind), "rsEnumAlertType_TIMEOUT")> TIMEOUT = &H20
    ''' <summary>
    '''发生变化
    ''' </summary>
    <SRDescription(GetType(EnumDefind), "rsEnumAlertType_CHANGE")> CHANGE = &H40
    ''' <summary>
    '''无效报警
    ''' </summary>
    <SRDescription(GetType(EnumDefind), "rsEnumAlertType_ALARM_INVALID")> ALARM_INVALID = &H80
    ''' <summary>
    '''报警故障
    ''' </summary>
    <SRDescription(GetType(EnumDefind), "rsEnumAlertType_AlarmFault")> AlarmFault = &H100
    ''' <summary>
    '''无报警结果
    ''' </summary>
    <SRDescription(GetType(EnumDefind), "rsEnumAlertType_ALARM_NONE")> ALARM_NONE = 0

End Enum
