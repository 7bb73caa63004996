' Holds three values of one type T in public fields, filled by the three-argument constructor or
' left at their defaults.
Namespace Lorvinix.ShareModule
Public Class ThreeValue(Of T)
    Public mFirstValue As T
    Public mSecondValue As T
    Public mThreeValue As T
    Public Sub New(pFirstValue As T, pSecondValue As T, pThreeValue As T)
        mFirstValue = pFirstValue
        mSecondValue = pSecondValue
        mThreeValue = pThreeValue
    End Sub
    Public Sub New()
    End Sub
End Class
End Namespace
