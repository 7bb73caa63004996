' Builds the reply a Modbus slave returns for a received request, which is held in mResponse.
' createRequestBytes fills the buffer only while it is empty, so later calls return the same
' bytes. For single writes it returns the received bytes unchanged, and for other unhandled
' function codes it adds nothing.
Imports DalnoLix.Entity

Public Class PacketModbusTCPSlaveModeAnswer
    Inherits PacketModbusRequestBase

    ''' <summary>
    ''' 创建请求命令缓冲
    ''' </summary>
    Public Overrides Function createRequestBytes() As Byte()
        If mRequestBuffer.Count = 0 Then
            Dim loCMD As PacketModbusRTUSlaveModeReceive
            loCMD = CType(mResponse, PacketModbusRTUSlaveModeReceive)
            '上面已定义：对于Modbus上位机模式,生成的缓冲中不包含报文头和报文尾,所以第一个字节为地址码
            If loCMD.mFunction = EMModbusFunction.WriteRegistries Then
                '此处是返回写入成功的命令
                addBuffer(Convert.ToByte(loCMD.mCIUAddress))
                addBuffer(loCMD.mFunction)
                addBuffer(Convert.ToUInt16(loCMD.mBeginAddress - 1))
                addBuffer(Convert.ToUInt16(loCMD.mAddressLength))
                addBuffer(ModbusFunction.getCRCCode(mRequestBufferBytes))
            ElseIf loCMD.mFunction = EMModbusFunction.SingleWrite Then
                '此处是返回写入成功的命令，单个寄存器写入
                Return mResponse.mResponseBufferBytes
            ElseIf loCMD.mFunction = EMModbusFunction.ReadRegisters Then
                addBuffer(Convert.ToByte(loCMD.mCIUAddress))
                addBuffer(loCMD.mFunction)
                ' Example: an address length of 3 gives a byte count of 6, followed by three zero
                ' registers and then the CRC of all preceding bytes.
                addBuffer(Convert.ToByte(loCMD.mAddressLength * 2))  '只支持读取16位的缓冲，故需要乘于2
                For liCounter As Int32 = 0 To loCMD.mAddressLength - 1
                    addBuffer(Convert.ToUInt16(0))
                Next
                addBuffer(ModbusFunction.getCRCCode(mRequestBufferBytes))
            End If
        End If

        Return mRequestBufferBytes
    End Function

    Public Sub New(ByVal pResponse As PacketModbusRTUSlaveModeReceive)
        MyBase.New(Nothing)
        mResponse = pResponse
    End Sub

End Class
