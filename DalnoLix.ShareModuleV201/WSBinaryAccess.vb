' Shared helpers that compare byte arrays and convert between bytes, uppercase hex text and ASCII
' strings. The ASCII helpers are built on the two hex conversions.
Imports System.Text
Public Class WSBinaryAccess

    Public Shared Function isEqual(ByVal bin1() As Byte, ByVal bin2() As Byte) As Boolean
        ' Both arrays must be non-Nothing. Differing lengths return False before any byte is
        ' compared.
        If bin1.Length <> bin2.Length Then
            Return False
        Else
            For i As Integer = 0 To bin1.Length - 1
                If bin1(i) <> bin2(i) Then
                    Return False
                End If
            Next
            Return True
        End If
    End Function

    Public Shared Function binary2HexString(ByVal pBin As Byte()) As String
        If pBin Is Nothing OrElse pBin.Length = 0 Then
            Return String.Empty
        Else
            Dim temp As New System.Text.StringBuilder
            For Each b As Byte In pBin
                ' Each byte becomes two uppercase digits, so {10, 255} gives 0AFF.
                temp.Append(String.Format("{0:X2}", b))
            Next
            Return temp.ToString
        End If
    End Function

    '16进制字符转换为2进制字节
    Public Shared Function hexString2Binary(ByVal strFrame As String) As Byte()
        ' An odd length throws, while an empty string passes and yields an empty array.
        If strFrame.Length Mod 2 <> 0 Then
            Throw New InvalidCastException("错误的16进制格式")
        End If
        Dim i As Integer = 0
        Dim j As Integer = 0
        ' The upper bound is half the length minus one: 0AFF has length 4 and gives two bytes, 0A
        ' and FF. Byte.Parse accepts either letter case.
        Dim TryFrame(strFrame.Length / 2 - 1) As Byte
        While i < strFrame.Length
            TryFrame(j) = Byte.Parse(strFrame.Substring(i, 2), System.Globalization.NumberStyles.HexNumber)
            i = i + 2
            j = j + 1
        End While
        Return TryFrame
    End Function

    '16进制字符转换为ASC字符串
    Public Shared Function hexString2ASCString(ByVal hexStr As String) As String
        Dim bt As Byte() = hexString2Binary(hexStr)
        ' Bytes above 127 decode to a question mark, so only ASCII text round-trips.
        Return System.Text.Encoding.ASCII.GetString(bt)
    End Function


    'ASC字符串转换为16进制字符
    Public Shared Function ascString2HexString(ByVal str As String) As String
        ' Characters outside ASCII encode as a question mark, 3F, before the hex conversion.
        Return binary2HexString(System.Text.Encoding.ASCII.GetBytes(str))
    End Function


End Class
