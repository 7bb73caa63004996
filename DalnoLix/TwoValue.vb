''' <summary>
''' Holds a pair of values of one type, set together by the constructor.
''' </summary>
Public Class TwoValue(Of T)
    Public mFirstValue As T ' 第一次值
    Public mSecondValue As T ' 第二次值

    Public Sub New(ByVal pFirstValue As T, pSecondValue As T)
        mFirstValue = pFirstValue
        mSecondValue = pSecondValue
    End Sub
End Class
