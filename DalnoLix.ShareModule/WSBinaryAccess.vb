' Byte-array helpers: compare two arrays, convert between bytes and hexadecimal text, and convert
' ASCII text to and from hex by way of bytes.
Imports System.Globalization
Imports System.Text
Public Class WSBinaryAccess

    Public Shared Function isEqual(bin1() As Byte, bin2() As Byte) As Boolean
        ' Differing lengths answer False before any byte is read; a Nothing array throws here.
        If bin1.Length <> bin2.Length Then
            Return False
        End If
        Dim iIndex As Integer
        Dim iLength As Integer = bin1.Length - 1
        For iIndex = 0 To iLength
            If bin1(iIndex) <> bin2(iIndex) Then
                Return False
            End If
        Next
        Return True
    End Function

    Public Shared Function binary2HexString(ByVal pBin As Byte()) As String
        If pBin Is Nothing OrElse pBin.Length = 0 Then
            Return String.Empty
        End If
        Dim oStringBuilder As New StringBuilder()
        For Each iByte In pBin
            ' Each byte becomes two uppercase hex digits, e.g. {10, 255} gives "0AFF"; Nothing or
            ' an empty array gives "".
            oStringBuilder.Append(String.Format("{0:X2}", iByte))
        Next
        Return oStringBuilder.ToString
    End Function

    Public Shared Function hexString2Binary(ByVal strFrame As String) As Byte()
        ' An odd length cannot form whole byte pairs and throws InvalidCastException; Nothing
        ' throws on Length.
        If strFrame.Length Mod 2 <> 0 Then
            Throw New InvalidCastException(My.Resources.rInvalidHexFormat)
        Else
            ' Length / 2 is exact since the length is even, e.g. "0AFF" gives upper bound 1 and
            ' yields {&H0A, &HFF}; "" gives an empty array, and a non-hex pair makes Byte.Parse
            ' throw.
            Dim bytes(strFrame.Length / 2 - 1) As Byte
            Dim i As Integer = 0
            Dim j As Integer = 0

            While (i < strFrame.Length)
                bytes(j) = Byte.Parse(strFrame.Substring(i, 2), NumberStyles.HexNumber)
                i += 2
                j += 1
            End While

            Return bytes
        End If
    End Function

    Public Shared Function hexString2ASCString(ByVal hexStr As String) As String
        Dim oBIN() As Byte = WSBinaryAccess.hexString2Binary(hexStr)
        Return System.Text.Encoding.ASCII.GetString(oBIN)
    End Function

    Public Shared Function ascString2HexString(ByVal str As String) As String
        ' Characters outside ASCII are encoded as "?" before the hex conversion.
        Dim oBIN As Byte() = Text.Encoding.ASCII.GetBytes(str)
        Return WSBinaryAccess.binary2HexString(oBIN)
    End Function

End Class
