''' <summary>
''' Values are spaced, not sequential. Store and compare the numbers, not their order.
''' </summary>
Public Enum StatusEnum
    ''' <summary>
    ''' 无效
    ''' </summary>
    ''' <remarks></remarks>
    g_eInvalid = 0
    ''' <summary>
    ''' 正常
    ''' </summary>
    ''' <remarks></remarks>
    g_eNatural = 1
    ''' <summary>
    ''' 已完成（可选）
    ''' </summary>
    ''' <remarks></remarks>
    g_eComplete = 5
    ''' <summary>
    ''' 已取消(作废)
    ''' </summary>
    ''' <remarks></remarks>
    g_eCancellation = 10

End Enum
