' Converts between byte arrays, uppercase hex strings and ASCII text, and compares byte arrays.
' Each byte becomes two hex digits, and hex strings are parsed back two characters at a time; the
' ASCII helpers chain these conversions through Encoding.ASCII.
Imports System.Text
Imports System.Globalization

Public Class WSBinaryAccess
    ''' <summary>
    ''' 二进制比较是否相等
    ''' </summary>
    ''' <param name="bin1"></param>
    ''' <param name="bin2"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function isEqual(ByVal bin1 As Byte(), ByVal bin2 As Byte()) As Boolean

        ' Arrays of different length are unequal at once; a null argument raises
        ' NullReferenceException.
        If bin1.Length <> bin2.Length Then
            Return False
        End If
        For i As Integer = 0 To bin1.Length - 1
            If bin1(i) <> bin2(i) Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' 二进制转16进制字符串
    ''' </summary>
    ''' <param name="pBin"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function binary2HexString(ByVal pBin As Byte()) As String
        ' Null or empty input gives an empty string rather than an exception.
        If pBin Is Nothing OrElse pBin.Length = 0 Then
            Return String.Empty
        End If

        Dim builder As StringBuilder = New StringBuilder()
        For Each b As Byte In pBin
            ' Example: bytes 10 and 255 become "0AFF".
            builder.Append(String.Format("{0:X2}", b))
        Next
        Return builder.ToString()
    End Function

    ''' <summary>
    ''' 16进制串转二进制
    ''' </summary>
    ''' <param name="strFrame"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function hexString2Binary(ByVal strFrame As String) As Byte()

        ' Each byte needs exactly two digits, so odd lengths are rejected up front.
        If (strFrame.Length Mod 2) <> 0 Then
            Throw New InvalidCastException("错误的16进制格式")
        End If

        ' Example: a 6-character string gives upper bound 6 / 2 - 1 = 2, a 3-byte array; a non-hex
        ' pair makes Byte.Parse throw FormatException.
        Dim pBin As Byte() = New Byte((strFrame.Length / 2 - 1)) {}
        Dim i As Integer = 0, k As Integer = 0
        While (i < strFrame.Length)
            pBin(k) = Byte.Parse(strFrame.Substring(i, 2), NumberStyles.HexNumber)
            i = i + 2
            k = k + 1
        End While

        Return pBin
    End Function

    Public Shared Function hexString2ASCString(ByVal hexStr As String) As String
        ' Bytes above 127 decode as '?' under ASCII.
        Return System.Text.Encoding.ASCII.GetString(hexString2Binary(hexStr))
    End Function

    Public Shared Function ascString2HexString(ByVal str As String) As String
        Return binary2HexString(System.Text.Encoding.ASCII.GetBytes(str))
    End Function
End Class
