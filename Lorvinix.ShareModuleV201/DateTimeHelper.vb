''' <summary>
''' 日期和时间Class
''' </summary>
Public Class DateTimeHelper
    ''' <summary>
    ''' Counts month boundaries crossed and ignores days, so the 31st of one month to the 1st of the
    ''' next gives 1; an end before the start gives a negative count.
    ''' </summary>
    Public Shared Function getMonths(ByVal pBeginTime As Date, ByVal pEndTime As Date) As Integer
        ' A MinValue start or a MaxValue end means the bound is unset and gives 0.
        If pBeginTime = Date.MinValue OrElse pEndTime = Date.MaxValue Then Return 0

        ' Worked example: November to February of the next year gives 1 * 12 + (2 - 11) = 3.
        Dim yearGap As Integer = pEndTime.Year - pBeginTime.Year
        Dim monthGap As Integer = pEndTime.Month - pBeginTime.Month

        '每相隔一年加12个月
        getMonths = yearGap * 12 + monthGap
    End Function
    Public Shared Function getMonths(ByVal pBeginTime As Date?, ByVal pEndTime As Date?) As Integer
        ' If either side has no value, the result is 0.
        If Not pBeginTime.HasValue OrElse Not pEndTime.HasValue Then Return 0

        Return getMonths(pBeginTime.Value, pEndTime.Value)
    End Function
End Class
