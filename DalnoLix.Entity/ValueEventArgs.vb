''' <summary>
''' Event data holding a value of any type and an optional time, otherwise Date's default.
''' </summary>
Public Class ValueEventArgs(Of T)
    Inherits System.EventArgs
    Public Sub New(pValue As T)
        mValue = pValue
    End Sub
    Public Sub New(pValue As T, pTime As Date)
        mValue = pValue
        mValueTime = pTime
    End Sub

	Public mValue As T
	Public mValueTime As Date
End Class
