''' <summary>
''' Holds the Modbus function codes the program uses, and computes and compares the CRC-16 that ends
''' a Modbus RTU frame. getCRCCode produces the two check bytes for a frame's contents, and checkCRC
''' compares them with the bytes received.
''' </summary>
Public Class ModbusFunction


    Public Shared ReadOnly sModbusFunctionList() As Byte = {1, 2, 3, 4, 6, 16}
    Public Shared sHoldingRegister = 3
    Public Shared sWriteSingleRegister = 6
    Public Shared sWriteBatchRegister = 16

    Public Shared Function getCRCCode(ByVal pSendBuf() As Byte) As Byte()
        ' Starts at 0xFFFF. Each byte is XORed into the low bits, then eight shift steps apply the
        ' reflected polynomial 40961 (0xA001) whenever the bit shifted out is 1. For example,
        ' 0xFFFF XOR 0x01 gives 0xFFFE; its low bit is 0, so it just shifts to 0x7FFF.
        Dim tResult As UInt16 = &HFFFF

        For Each byte1 As Byte In pSendBuf
            tResult = tResult Xor byte1
            For i As Integer = 0 To 7
                If tResult And 1 Then
                    tResult = tResult >> 1
                    tResult = tResult Xor 40961
                Else
                    tResult = tResult >> 1
                End If
            Next
        Next

        ' BitConverter uses host order, so on a little-endian machine the low CRC byte comes
        ' first, which is the order Modbus RTU sends.
        Dim bytes() As Byte = BitConverter.GetBytes(tResult)

        Return bytes
    End Function

    ''' <summary>
    ''' Arrays of different length never match; otherwise every byte must be equal.
    ''' </summary>
    Public Shared Function checkCRC(ByVal pCrc1() As Byte, ByVal pCrc2() As Byte) As Boolean
        If pCrc1.Length <> pCrc2.Length Then
            Return False
        End If

        For tIndex As Integer = 0 To pCrc1.Length - 1
            If pCrc1(tIndex) <> pCrc2(tIndex) Then
                Return False
            End If
        Next

        Return True
    End Function

End Class
