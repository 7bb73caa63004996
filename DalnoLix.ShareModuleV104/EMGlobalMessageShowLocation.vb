''' <summary>
''' Compare values whole: messageBox (3) shares a bit with statusControl2 (2).
''' </summary>
Public Enum EMGlobalMessageShowLocation

    none = 0
    ''' <summary>
    ''' 弃用
    ''' </summary>
    ''' <remarks></remarks>
    statusControl2 = &H2

    ''' <summary>
    ''' 弹出消息窗
    ''' </summary>
    ''' <remarks></remarks>
    messageBox = &H3

    ''' <summary>
    ''' 在程序底部显示
    ''' </summary>
    ''' <remarks></remarks>
    statusControl = &H4
End Enum
