' Holds four values of one type T in public fields, set by the four-argument constructor or left
' at their defaults by the empty one.
Namespace Lorvinix.ShareModule
Public Class FourValue(Of T)
    Public mFirstValue As T
    Public mSecondValue As T
    Public mThreeValue As T
    Public mFourValue As T
    Public Sub New(pFirstValue As T, pSecondValue As T, pThreeValue As T, pFourValue As T)
        mFirstValue = pFirstValue
        mSecondValue = pSecondValue
        mThreeValue = pThreeValue
        mFourValue = pFourValue
    End Sub
    Public Sub New()
    End Sub
End Class
End Namespace
