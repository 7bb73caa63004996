''' <summary>
''' Event data carrying one typed value; only the second constructor sets a time, otherwise
''' mValueTime keeps Date's default.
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
