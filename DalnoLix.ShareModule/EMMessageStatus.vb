''' <summary>消息的状态[EMMessageStatus] = 
''' 【0】=n=无
''' 1 "cm" "常规" 
''' 2 "we" "警告" 
''' 3 "he" "有错误" 
''' 4 "su" "成功" 
''' 5 "fa" "失败" 
'''</summary>
Public Enum EMMessageStatus
    ''' <summary>无(无[EMMessageStatus])
    ''' 【n】=N=无
    ''' </summary>
    none = &H0

    ''' <summary>常规(常规[EMMessageStatus])
    ''' 【cm】=常规
    ''' Enumerated value for 常规.</summary>
    common = &H1

    ''' <summary>警告(警告[EMMessageStatus])
    ''' 【we】=警告
    ''' Enumerated value for 警告.</summary>
    warning = &H2

    ''' <summary>有错误(有错误[EMMessageStatus])
    ''' 【he】=有错误
    ''' Enumerated value for 有错误.</summary>
    hasError = &H4

    ''' <summary>成功(成功[EMMessageStatus])
    ''' 【su】=成功
    ''' Enumerated value for 成功.</summary>
    success = &H8

    ''' <summary>失败(失败[EMMessageStatus])
    ''' 【fa】=失败
    ''' Enumerated value for 失败.</summary>
    fail = &H10

End Enum
