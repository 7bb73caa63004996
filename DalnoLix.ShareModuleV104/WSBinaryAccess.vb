''' <summary>
''' Shared helpers for byte arrays and hexadecimal text. isEqual compares the lengths and then each
''' byte, and a null array raises NullReferenceException. binary2HexString writes two uppercase
''' digits per byte with no separator and returns an empty string for null or empty input.
''' hexString2Binary reverses this: it rejects odd lengths with InvalidCastException, and Byte.Parse
''' throws on pairs that are not hex. So the bytes 0x0A and 0xFF become "0AFF" and convert back
''' again. The ASCII helpers convert between text and hex through these two.
''' </summary>
Public Class WSBinaryAccess
    Public Shared Function isEqual(ByVal bin1 As Byte(), ByVal bin2 As Byte()) As Boolean
        If bin1.Length <> bin2.Length Then Return False
        For I As Integer = 0 To bin1.Length - 1
            If bin1(I) <> bin2(I) Then Return False
        Next
        Return True
    End Function
    Public Shared Function binary2HexString(ByVal pBin As Byte()) As String
        If pBin Is Nothing OrElse pBin.Length = 0 Then Return String.Empty
        Dim strFormat As String = "{0:X2}"
        Dim tmpBuilder As New System.Text.StringBuilder
        For Each bt As Byte In pBin
            tmpBuilder.Append(String.Format(strFormat, bt))
        Next
        Return tmpBuilder.ToString
    End Function
    Public Shared Function hexString2Binary(ByVal strFrame As String) As Byte()
        If strFrame.Length Mod 2 <> 0 Then
            Throw New InvalidCastException("错误的16进制格式")
        End If
        Dim bts(strFrame.Length / 2 - 1) As Byte
        Dim rIndex As Integer = 0
        Dim index As Integer = 0
        While rIndex < strFrame.Length
            bts(index) = Byte.Parse(strFrame.Substring(rIndex, 2), Globalization.NumberStyles.HexNumber)
            rIndex += 2
            index += 1
        End While
        Return bts
    End Function

    Public Shared Function hexString2ASCString(ByVal hexStr As String) As String
        Dim btResult As Byte() = hexString2Binary(hexStr)
        Return System.Text.Encoding.ASCII.GetString(btResult)
    End Function
    Public Shared Function ascString2HexString(ByVal str As String) As String
        Return binary2HexString(System.Text.Encoding.ASCII.GetBytes(str))
    End Function


End Class
