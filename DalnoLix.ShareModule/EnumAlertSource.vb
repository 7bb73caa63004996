''' <summary>
''' Sources are single bits 1, 2 and 4, so they can be combined with Or.
''' </summary>
Public Enum EnumAlertSource
    ''' <summary>
    ''' 应用程序
    ''' </summary>
    applicationSystem = 1

    ''' <summary>
    ''' 仪表报警
    ''' </summary>
    instrument = 2

    ''' <summary>
    ''' 用户自定义报警
    ''' </summary>
    userDefined = 4
End Enum
