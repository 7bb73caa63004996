Imports Lorvinix.ShareModule

''' <summary>时间间隔[EMTimeSpan] = 
''' 【1】=ms=毫秒
''' 1 "tsMilliSecond" "毫秒" 
''' 2 "tsSecond" "秒" 
''' 4 "tsMinute" "分" 
''' 8 "tsHour" "小时" 
''' 16 "tsDay" "天" 
'''</summary>
Public Enum EMTimeSpan
    ''' <summary>毫秒(毫秒[EMTimeSpan])
    ''' 【ms】=ms=毫秒
    ''' Enumerated value for 毫秒.</summary>
    <SRDescription(GetType(UnitConfigEntity), "rsEMTimeSpan_tsMilliSecond")>
    tsMilliSecond = 1

    ''' <summary>秒(秒[EMTimeSpan])
    ''' 【s】=秒=秒
    ''' Enumerated value for 秒.</summary>
    <SRDescription(GetType(UnitConfigEntity), "rsEMTimeSpan_tsSecond")>
    tsSecond = 2

    ''' <summary>分(分[EMTimeSpan])
    ''' 【m】=分=分
    ''' Enumerated value for 分.</summary>
    <SRDescription(GetType(UnitConfigEntity), "rsEMTimeSpan_tsMinute")>
    tsMinute = 4

    ''' <summary>小时(小时[EMTimeSpan])
    ''' 【h】=小时=小时
    ''' Enumerated value for 小时.</summary>
    <SRDescription(GetType(UnitConfigEntity), "rsEMTimeSpan_tsHour")>
    tsHour = 8

    ''' <summary>天(天[EMTimeSpan])
    ''' 【d】=天=天
    ''' Enumerated value for 天.</summary>
    <SRDescription(GetType(UnitConfigEntity), "rsEMTimeSpan_tsDay")>
    tsDay = 16

End Enum
