Public Module ModShareDefind


    ''' <summary>
    ''' 默认top个数
    ''' </summary>
    ''' <remarks></remarks>
    Public Const top As Int16 = 10
	''' <summary>
    '''默认的空数值
    ''' </summary>
    Public Const g_cNumberNull As Int16 = -10000
    '''<summary>
    '''默认的最大数值
    '''</summary>
    Public Const g_cNumberMax As Integer = 99999999
    ''' <summary>
    ''' 数值比较条款
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum wjMatchEnum
        ''' <summary>
        ''' Each member is a distinct bit (1, 2, 4, 8, 16, 32), so values can be combined and tested
        ''' with And.
        ''' </summary>
        wjLess = &H1%
        wjGreater = &H2%
        wjEqual = &H4%
        wjLessOrEqual = &H8%
        wjGreaterOrEqual = &H10%
        wjError = &H20%
    End Enum
End Module
