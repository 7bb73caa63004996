''' <summary>
''' 属性名
''' </summary>
''' <remarks></remarks>
Public Enum EnumProperty

    ''' <summary>
    ''' 储罐表单内容
    ''' </summary>
    ''' <remarks></remarks>
    tableViewField = 1

    ''' <summary>
    ''' Members start at 1, so an unset field holds 0, matching none.
    ''' </summary>
    mCIUWaitMaxSecond = 2
End Enum
