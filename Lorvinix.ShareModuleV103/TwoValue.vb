''' <summary>
''' 表示两个独立的数据类型，定义成泛型类，省得重复定义
''' </summary>
Public Class TwoValue(Of T)
    ''' <summary>
    ''' Both public fields share type T and may be reassigned freely.
    ''' </summary>
    Public mFirstValue As T
    Public mSecondValue As T
    Public Sub New(pFirstValue As T, pSecondValue As T)
        mFirstValue = pFirstValue
        mSecondValue = pSecondValue
    End Sub
End Class
