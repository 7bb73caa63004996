Imports Lorvinix.ShareModel
''' <summary>
''' 信息提示，成功，失败，警告
''' </summary>
''' <remarks></remarks>
Public Enum EnumMessageStatus
    ''' <summary>
    ''' Distinct powers of two, so several statuses fit in one integer.
    ''' </summary>
    common = 1
    alarm = 2
    hasError = 4
    success = 8
    fail = 16
    ' The plug-in's (DalnoLix.Extends.TallaRex) names of an error and a success message.
    [error] = hasError
    right = success
End Enum
