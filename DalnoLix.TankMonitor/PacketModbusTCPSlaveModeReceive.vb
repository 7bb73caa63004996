' Decodes a received Modbus slave-mode request frame held as a byte list. Byte 0 is the device
' address and byte 1 the function code; the body sits between them and the 2 trailing CRC bytes.
' Write-single, write-multiple and read-holding-register requests fill the start address, the
' register count and, for writes, the value bytes. Other function codes set only address and
' function. Any exception while decoding the body makes parse return False.
#Region "@ Imports"
Imports System.IO
Imports DalnoLix.Entity
#End Region '@ Imports

Public Class PacketModbusTCPSlaveModeReceive
    Inherits PacketModbusResponseBase

#Region "应答数据"


    ''' <summary>
    ''' 起始地址
    ''' </summary>
    Public mBeginAddress As UShort

    ''' <summary>
    ''' 长度
    ''' </summary>
    Public mAddressLength As UShort

    Public ReadOnly Property mEndAddress As UShort
        Get
            ' Inclusive last address: begin 5 with length 3 gives 7.
            Return mBeginAddress + mAddressLength - 1
        End Get
    End Property
#End Region '应答数据


    ''' <summary>
    ''' 根据字符流解析得到应答值
    ''' </summary>
    ''' <param name="pBytes"></param>
    Public Overrides Function parse(pBytes As List(Of Byte)) As Boolean
        mResponseBuffer = pBytes

        mCIUAddress = mResponseBuffer(0)
        mFunction = mResponseBuffer(1)

        Try
            Select Case mFunction
                'TCP中写保持寄存器只能是单个.
                Case EMModbusFunction.WriteGaugeRegister
                    ' The body skips the address byte, the function byte and the 2 CRC bytes, so
                    ' an 8-byte frame yields a 4-byte body.
                    Using vReader = New ModbusBinaryReader(New MemoryStream(mResponseBuffer.GetRange(2, mResponseBuffer.Count - 4).ToArray))
                        '反过来的
                        mBeginAddress = vReader.ReadUInt16 + 1
                        mAddressLength = 1

                        ' Value bytes are whatever follows the 2 address bytes in the body (Count
                        ' - 6), which is 2 bytes for an 8-byte frame.
                        mValueByte = vReader.ReadBytes(mResponseBuffer.Count - 6)
                    End Using

                Case EMModbusFunction.WriteGaugeRegisters
                    Using vReader = New ModbusBinaryReader(New MemoryStream(mResponseBuffer.GetRange(2, mResponseBuffer.Count - 4).ToArray))
                        '反过来的
                        mBeginAddress = vReader.ReadUInt16 + 1
                        mAddressLength = vReader.ReadUInt16
                        ' The byte-count field decides how many value bytes are read next.
                        mValueByteLength = vReader.ReadByte
                        mValueByte = vReader.ReadBytes(mValueByteLength)
                    End Using

                Case EMModbusFunction.ReadGaugeHoldingRegister
                    Using vReader = New ModbusBinaryReader(New MemoryStream(mResponseBuffer.GetRange(2, mResponseBuffer.Count - 4).ToArray))
                        '反过来的
                        mBeginAddress = vReader.ReadUInt16 + 1
                        mAddressLength = vReader.ReadUInt16
                    End Using
            End Select
            Return True
        Catch ex As Exception
            ' A frame too short for these reads ends in an exception and is reported as False
            ' instead of propagating.
            Return False
        End Try
    End Function

End Class
