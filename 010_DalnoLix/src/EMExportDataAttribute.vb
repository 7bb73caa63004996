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
End Enum
