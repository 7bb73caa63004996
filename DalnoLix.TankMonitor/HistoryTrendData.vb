''' <summary>
''' Holds one tank's value at one moment. Instances sort by mTime alone, so sorting puts them in
''' time order and ignores tank and value.
''' </summary>
Public Class HistoryTrendData
    Implements IComparable(Of HistoryTrendData)

    Public Property mTime As Date

    Public Property mTank As String
    Public Property mValue As Double

    Public Overloads Function CompareTo(other As HistoryTrendData) As Integer Implements IComparable(Of HistoryTrendData).CompareTo
        Return Me.mTime.CompareTo(other.mTime)
    End Function
End Class
