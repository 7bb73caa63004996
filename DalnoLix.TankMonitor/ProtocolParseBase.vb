''' <summary>
''' Base of the protocol parsers (Enraf replies, gauge data receivers): derived parsers let go of
''' what they hold in Dispose(disposing).
''' </summary>
Public MustInherit Class ProtocolParseBase
    Implements IDisposable

    Private _disposed As Boolean

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If _disposed Then Return
        _disposed = True
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#Region " Numbers in the gauges' replies "
    Public Shared Function isDigitNumberChar(ByVal pChar As Char) As Boolean
        Select Case pChar
            Case "0"c, "1"c, "2"c, "3"c, "4"c, "5"c, "6"c, "7"c, "8"c, "9"c, "+"c, "-"c, "."c
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' The digit after "R" in the Enraf register commands R0 to R9.
    ''' </summary>
    Public Shared Function isRomanNumberChar(ByVal pChar As Char) As Boolean
        Return Char.IsDigit(pChar)
    End Function

    ''' <summary>
    ''' The first unbroken run of digits, signs and dots (the rest is ignored): "LVL= 12.5m" gives
    ''' 12.5; no digits give 0.
    ''' </summary>
    Public Shared Function parseNumerString(ByVal pMessage As String) As Double
        Return Val(takeNumber(pMessage))
    End Function

    ''' <summary>
    ''' As parseNumerString, without the binary rounding of a Double (levels).
    ''' </summary>
    Public Shared Function parseDecNumerString(ByVal pMessage As String) As Decimal
        Dim xNumber As String = takeNumber(pMessage)
        Dim xValue As Decimal
        If Decimal.TryParse(xNumber, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, xValue) Then Return xValue
        Return CDec(Val(xNumber))
    End Function

    ''' <summary>
    ''' The number in pLength characters from pStart (-1: to the end) of a reply; fails when that
    ''' part holds no digits.
    ''' </summary>
    Public Shared Function parseNumerString(ByVal pMessage As String, ByVal pStart As Integer, ByVal pLength As Integer) As HandleInfoResult(Of Double)
        If String.IsNullOrEmpty(pMessage) OrElse pStart >= pMessage.Length Then Return New HandleInfoResult(Of Double)(EMHandleResult.handleFail, "没有数值")
        Dim xPart As String = If(pLength < 0 OrElse pStart + pLength > pMessage.Length, pMessage.Substring(pStart), pMessage.Substring(pStart, pLength))
        Dim xNumber As String = takeNumber(xPart)
        If Not xNumber.Any(Function(c) Char.IsDigit(c)) Then Return New HandleInfoResult(Of Double)(EMHandleResult.handleFail, "无效数值:" & xPart)
        Return New HandleInfoResult(Of Double)(EMHandleResult.handleOK, Val(xNumber))
    End Function

    Private Shared Function takeNumber(ByVal pMessage As String) As String
        Dim xNumber As New System.Text.StringBuilder
        If pMessage Is Nothing Then Return String.Empty
        For Each xC As Char In pMessage
            If isDigitNumberChar(xC) Then
                xNumber.Append(xC)
            ElseIf xNumber.Length > 0 Then
                Exit For
            End If
        Next
        Return xNumber.ToString
    End Function
#End Region
End Class
