Public Enum EMExportDataAttribute
    ''' <summary>
    ''' 普通的字符串
    ''' </summary>
    ''' <remarks></remarks>
    emString = &H1
    ''' <summary>
    ''' 数字型，数字的单位和位数将由接口决定。
    ''' </summary>
    ''' <remarks></remarks>
    emNumber = &H2
    ''' <summary>
    ''' 日期时间型
    ''' </summary>
    ''' <remarks></remarks>
    emDateTime = &H4
    ''' <summary>
    ''' 数字型，数字的单位和位数已封装在字符串中。
    ''' </summary>
    ''' <remarks></remarks>
    emNumberCode = &H8

    emBoolean = &H10

    ' The output module's (DalnoLix.TankMonitorFacade) names: the SQL kind of a database export column, the kind of a
    ' field in the config forms, and the kinds without a register form.
    TEXT = emString
    [String] = emString
    DeviceConst = emString
    REAL = emNumber
    DeviceValue = emNumber
    [DECIMAL] = emNumberCode
    BoxError = emNumberCode
    BOOL = emBoolean
    DeviceAlarm = emBoolean
    TIME = emDateTime
    DateAndTime = emDateTime
    ManualParams = emDateTime
    ''' <summary>No export kind; such a field is not offered.</summary>
    None = 0
    ''' <summary>A field that is shown but not exported; such a field is not offered.</summary>
    [READONLY] = &H20
End Enum
