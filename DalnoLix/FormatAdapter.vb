' Turns arbitrary values into display strings: dates use a pattern whose length is chosen by a
' group count, and numbers use fixed decimal, currency and percent rules. Values of the wrong kind
' fall back to a fixed text instead of raising an error. FormatAgent forwards each call unchanged
' to FormatAdapter.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Public Class FormatAdapter

    Public Shared Function DateTimeFormat(ByVal v1 As Object, Optional ByVal nGroup As Short = 6) As String
        Dim s1 As String
        s1 = ""

        ' nGroup sets how many date-time parts are kept. For example, 3 gives "yyyy-MM-dd", and 6
        ' gives "yyyy-MM-dd HH:mm:ss".
        If IsDate(v1) Then
            If nGroup >= 1 Then s1 = s1 & "yyyy"
            If nGroup >= 2 Then s1 = s1 & "-MM"
            If nGroup >= 3 Then s1 = s1 & "-dd"
            If nGroup >= 4 Then s1 = s1 & " HH"
            If nGroup >= 5 Then s1 = s1 & ":mm"
            If nGroup >= 6 Then s1 = s1 & ":ss"

            Return VB6.Format(v1, s1)
        Else
            ' Values that are not dates come back as their ToString text, or an empty string for
            ' Nothing.
            Return If(v1 Is Nothing, "", v1.ToString)
        End If
    End Function

    Public Shared Function NumberFormat(ByVal v1 As Object, Optional ByVal nFloatLong As Short = -1) As String
        If IsNumeric(v1) Then
            ' A digit count of -1 uses the regional default. The TriState arguments force a
            ' leading zero, show negatives with a minus sign rather than parentheses, and use the
            ' default digit grouping.
            Return FormatNumber(v1, nFloatLong, TriState.True, TriState.False, TriState.UseDefault)
        Else
            ' Anything that is not numeric, including Nothing, becomes "0".
            Return "0"
        End If
    End Function

    Public Shared Function MoneyFormat(ByVal v1 As Object) As String
        If IsNumeric(v1) Then
            Return FormatCurrency(v1, 2, TriState.True, TriState.False, TriState.UseDefault)
        Else
            Return "0"
        End If
    End Function

    Public Shared Function NumberFormat4(ByVal v1 As Object) As String
        If IsNumeric(v1) Then
            Return FormatNumber(v1, 4, TriState.True, TriState.False, TriState.UseDefault)
        Else
            Return "0"
        End If
    End Function

    Public Shared Function PercentFormat(ByVal v1 As Object) As String
        If IsNumeric(v1) Then
            Return FormatPercent(v1, -1, TriState.True, TriState.False, TriState.UseDefault)
        Else
            ' The fallback keeps the percent sign so the output format stays consistent.
            Return "0%"
        End If
    End Function
End Class

Public Class FormatAgent
    Public Shared Function DateTimeFormat(ByVal v1 As Object, Optional ByVal nGroup As Short = 6) As String
        Return FormatAdapter.DateTimeFormat(v1, nGroup)
    End Function
    Public Shared Function NumberFormat(ByVal v1 As Object, Optional ByVal nFloatLong As Short = -1) As String
        Return FormatAdapter.NumberFormat(v1, nFloatLong)
    End Function

    Public Shared Function MoneyFormat(ByVal v1 As Object) As String
        Return FormatAdapter.MoneyFormat(v1)
    End Function

    Public Shared Function NumberFormat4(ByVal v1 As Object) As String
        Return FormatAdapter.NumberFormat4(v1)
    End Function

    Public Shared Function PercentFormat(ByVal v1 As Object) As String
        Return FormatAdapter.PercentFormat(v1)
    End Function

End Class
