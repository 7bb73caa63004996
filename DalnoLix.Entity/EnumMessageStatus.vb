''' <summary>
''' 消息状态-用于消息提示窗口分类，主要用于控制消息的颜色,主要是通过&操作进行判断，所以
''' 设置的值必须是2的对数n（即2的n-1次方），
''' </summary>
''' <remarks></remarks>
Public Enum EnumMessageStatus
    ''' <summary>
    ''' Zero sets no bit, so test none with equality, not And.
    ''' </summary>
    none = 0
    common = 1
    [alarm] = 2
    hasError = 4
    success = 8
    fail = 16
End Enum
