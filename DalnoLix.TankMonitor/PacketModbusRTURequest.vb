' Builds the RTU frame for a request. The frame holds the unit address, the function code and the
' zero-based start address, then either a read count or the write value, and ends with a CRC over
' every byte before it.
Imports DalnoLix.Entity

Public Class PacketModbusRTURequest
    Inherits PacketModbusRequestBase

    Public Overrides Function createRequestBytes() As Byte()
        If Me.mFunction = EMModbusFunction.ReadCoil OrElse Me.mFunction = EMModbusFunction.ReadDiscrete OrElse Me.mFunction = EMModbusFunction.ReadHoldingRegister OrElse Me.mFunction = EMModbusFunction.ReadInputRegister Then
            ' The frame is built only while the buffer is empty, so later calls return the cached
            ' bytes unchanged.
            If mRequestBuffer.Count = 0 Then
                addBuffer(Convert.ToByte(mCommAddress))
                addBuffer(Convert.ToByte(mFunction))
                ' Converts the one-based address to zero-based, so address 40 is sent as 39;
                ' address 0 makes Convert.ToUInt16 throw OverflowException.
                addBuffer(Convert.ToUInt16(Me._beginAddress - 1))

                addBuffer(Convert.ToUInt16(Me._dataLength))
                addBuffer(ModbusFunction.getCRCCode(mRequestBuffer.ToArray))
            End If
        Else
            If mRequestBuffer.Count = 0 Then
                addBuffer(Convert.ToByte(mCommAddress))
                addBuffer(Convert.ToByte(mFunction))
                addBuffer(Convert.ToUInt16(Me._beginAddress - 1))
                addValueBuffer()

                addBuffer(ModbusFunction.getCRCCode(mRequestBuffer.ToArray))
            End If
        End If
        Return mRequestBuffer.ToArray
    End Function

    Public Sub New(ByVal pModbusDevice As IModbusDevice)
        MyBase.New(pModbusDevice)

    End Sub
End Class
