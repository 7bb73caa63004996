''' <summary>
''' Counts whole calendar months between two dates from the year and month parts only, ignoring
''' days; the nullable overload turns a missing date into 0 and otherwise delegates.
''' </summary>
Public Class DateTimeHelper
    ''' <summary>
    ''' 得到相隔月份数
    ''' </summary>
    Public Shared Function getMonths(pBeginTime As Date, pEndTime As Date) As Integer
        ' An unset begin (Date default) or an end of Date.MaxValue counts as open and gives 0.
        If pBeginTime = Nothing OrElse pEndTime = Date.MaxValue Then
            Return 0
        Else
            Dim lYearDistance = pEndTime.Year - pBeginTime.Year
            Dim lMonthDistance = pEndTime.Month - pBeginTime.Month
            ' Begin in month 11, end in month 2 of the next year: 1*12 + (2 - 11) = 3; an end
            ' before the begin gives a negative count.
            Return lYearDistance * 12 + lMonthDistance
        End If
    End Function
    Public Shared Function getMonths(pBeginTime As Nullable(Of Date), pEndTime As Nullable(Of Date)) As Integer
        If pBeginTime Is Nothing OrElse pEndTime Is Nothing Then
            Return 0
        Else
            Return getMonths(pBeginTime.Value, pEndTime.Value)
        End If
    End Function
End Class
