' Counts calendar-month steps between two dates from their year and month parts only, with a
' Nullable overload that returns 0 when either side is missing and otherwise delegates.
Imports System.Windows.Forms

Public Class DateTimeHelper
    Public Shared Function getMonths(ByVal pBeginTime As DateTime, ByVal pEndTime As DateTime) As Integer
        ' A begin of DateTime.MinValue or an end of MaxValue is treated as an open bound and
        ' yields 0.
        If pBeginTime = DateTime.MinValue OrElse pEndTime = DateTime.MaxValue Then
            Return 0
        Else
            Dim YearDif As Integer = pEndTime.Year - pBeginTime.Year
            Dim MonthDif As Integer = pEndTime.Month - pBeginTime.Month
            ' Days are ignored: month 11 of one year to month 2 of the next gives 12 + (2 - 11) =
            ' 3, and an earlier end gives a negative count.
            Return YearDif * 12 + MonthDif
        End If
    End Function

    Public Shared Function getMonths(ByVal pBeginTime As Nullable(Of DateTime), ByVal pEndTime As Nullable(Of DateTime)) As Integer
        If pBeginTime.HasValue = False OrElse pEndTime.HasValue = False Then
            Return 0
        Else
            Return getMonths(pBeginTime.Value, pEndTime.Value)
        End If
    End Function

End Class
