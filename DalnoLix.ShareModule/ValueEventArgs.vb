''' <summary>
''' Event argument carrying a value and a time; the one-argument constructor leaves mValueTime at
''' Date's default.
''' </summary>
Public Class ValueEventArgs(Of T)
    Inherits EventArgs

    Public mValue As T

    Public mValueTime As Date

    Public Sub New(pValue As T)
        mValue = pValue
    End Sub
    Public Sub New(pValue As T, pTime As Date)
        mValue = pValue
        mValueTime = pTime
    End Sub
End Class
