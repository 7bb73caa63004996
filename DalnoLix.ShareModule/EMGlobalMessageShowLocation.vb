''' <summary>描述一个消息的出现的场所
''' 1 "streamStatusBar" "流状态栏" 
'''</summary>
Public Enum EMGlobalMessageShowLocation
    ''' <summary>
    ''' none is 0, so it cannot be tested with And. The other members are single bits that can be
    ''' combined.
    ''' </summary>
    none = &H0
    ''' <summary>流状态栏
    ''' 【ssb】=流状态栏
    ''' Enumerated value for 流状态栏.</summary>
    statusControl = &H1

    ''' <summary>流状态栏2
    ''' 【ssb2】=流状态栏2
    ''' Enumerated value for 流状态栏2.</summary>
    statusControl2 = &H2

    ''' <summary>文字框
    ''' 【tb】=文字框
    ''' Enumerated value for 文字框.</summary>
    messageBox = &H4

    ''' <summary>吐司通知
    ''' 【tn】=吐司通知
    ''' Enumerated value for 吐司通知.</summary>
    toastNotification = &H8

End Enum
