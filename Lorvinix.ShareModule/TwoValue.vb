' Pairs two values of type T; TwoQueueValue adds push, which keeps the two most recent values.
Namespace Lorvinix.ShareModule
Public Class TwoValue(Of T)
    Public mFirstValue As T
    Public mSecondValue As T
    Public Sub New()
    End Sub
    Public Sub New(pFirstValue As T, pSecondValue As T)
        mFirstValue = pFirstValue
        mSecondValue = pSecondValue
    End Sub
End Class
Public Class TwoQueueValue(Of T)
    Inherits TwoValue(Of T)
    Sub New()
        MyBase.New(Nothing, Nothing)
    End Sub
    Sub New(pFirstValue As T, pSecondValue As T)
        MyBase.New(pFirstValue, pSecondValue)
    End Sub
    ''' <summary>
    ''' Example: after push(1) and push(2), first is 1 and second is 2; push(3) gives 2 and 3.
    ''' </summary>
    Public Sub push(pValue As T)
        mFirstValue = mSecondValue
        mSecondValue = pValue
    End Sub
End Class
End Namespace
