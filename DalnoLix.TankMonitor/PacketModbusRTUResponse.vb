' Decodes a received RTU frame into address, function and value bytes, and returns False when the
' frame is too short or is neither a read nor a write reply.
Imports DalnoLix.Entity

Public Class PacketModbusRTUResponse
    Inherits PacketModbusResponseBase

    Public Sub New()

    End Sub

    Public Overrides Function parse(ByVal pBytes As System.Collections.Generic.List(Of Byte)) As Boolean
        If pBytes.Count < 5 Then Return False
        mResponseBuffer = pBytes
        Me.mCommAddress = mResponseBuffer(0)
        Me.mFunction = CType(mResponseBuffer(1), EMModbusFunction)
        If Me.isReadFunction Then
            Me.mValueByteLength = mResponseBuffer(2)
            ' A read reply needs the 3 header bytes, then the byte count, then 2 CRC bytes, so a
            ' count of 4 needs at least 9 bytes.
            If mResponseBuffer.Count < 3 + Me.mValueByteLength + 2 Then Return False
            Me.mValueByte = mResponseBuffer.GetRange(3, CInt(Me.mValueByteLength)).ToArray
            If Me.mFunction = EMModbusFunction.ReadCoil OrElse Me.mFunction = EMModbusFunction.ReadDiscrete Then
                ' Coil and discrete replies carry packed bits, which are passed through
                ' parseValueBitToByte.
                Me.mValueByte = parseValueBitToByte(Me.mValueByte)
            End If
            Return True
        ElseIf Me.isWriteFunction Then
            Return True
        Else
            Return False
        End If
    End Function
End Class
