' Defines a Modbus RTU gauge that builds RTU request packets for polling. It also defines two
' packet classes for slave mode: one parses a frame received from a master, the other builds the
' reply to that frame. The receive class parses first and stores the start address 1-based. The
' answer class reads those fields from the received packet passed to its constructor and turns
' them back into a reply frame that ends in a CRC.
Imports DalnoLix.Entity
''' <summary>
''' veeder root rtu device.
''' </summary>
''' <remarks></remarks>
Public Class GaugeModbusRTU
	Inherits GaugeModbusBase


	Sub New(ByVal pConfig As TM_Gauge_Config, ByVal pData As GaugeData)
		MyBase.New(pConfig, pData)

	End Sub

	''' <summary>
	''' Create next command for this device, And the command is send to primary port.
	''' </summary>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Overrides Function createNextCommand() As Entity.PacketRequestBase
		' The base fills the empty RTU packet with the next command; TryCast yields Nothing when
		' what comes back is not an RTU request.
		Return TryCast(getNextCommand(getEmptyCommand()), PacketModbusRTURequest)
	End Function

	Public Overrides Function getEmptyCommand() As Entity.PacketRequestBase
		Return New PacketModbusRTURequest(Me)
	End Function
End Class

Public Class PacketModbusRTUSlaveModeAnswer
	Inherits PacketModbusRequestBase

	Public Overrides Function createRequestBytes() As Byte()
		Dim mRTU As PacketModbusRTUSlaveModeReceive = mResponse
		' Bytes are added only while the buffer is empty, so a second call returns the same frame
		' instead of appending another copy; a function code not handled below leaves the buffer
		' empty.
		If mRequestBuffer.Count = 0 Then
			If mRTU.mFunction = EMModbusFunction.WriteMultipleRegisters Then
				'写数据命令回应 
				addBuffer(Convert.ToByte(mRTU.mCommAddress))
				addBuffer(mRTU.mFunction)
				' The receive side stored the start address plus one, so one is subtracted here to
				' put the zero-based wire address back into the reply.
				addBuffer(Convert.ToUInt16(mRTU.mBeginAddress - 1))
				addBuffer(Convert.ToUInt16(mRTU.mAddressLength))
				addBuffer(ModbusFunction.getCRCCode(mRequestBufferBytes))
			ElseIf mRTU.mFunction = EMModbusFunction.WriteSingleRegister Then
				' A single-register write is acknowledged by echoing the received frame unchanged.
				Return mResponse.mResponseBufferBytes
			ElseIf mRTU.mFunction = EMModbusFunction.ReadHoldingRegisters Then
				'读取命令数据回应 
				addBuffer(Convert.ToByte(mRTU.mCommAddress))
				addBuffer(mRTU.mFunction)
				' Byte count is two per register: a request for 3 registers gives 6, followed by
				' three zero words; Convert.ToByte throws when more than 127 registers are
				' requested.
				addBuffer(Convert.ToByte(mRTU.mAddressLength * 2))
				For i As Integer = 0 To mRTU.mAddressLength - 1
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

Public Class PacketModbusRTUSlaveModeReceive
	Inherits PacketModbusResponseBase
	Public mBeginAddress As UInt16
	Public mAddressLength As UInt16
	Public ReadOnly Property mEndAddress As UInt16
		Get
			' Inclusive end address: begin 10 with length 3 gives 10 + 3 - 1 = 12.
			Return mBeginAddress + mAddressLength - 1
		End Get
	End Property

	Public Overrides Function parse(ByVal pBytes As System.Collections.Generic.List(Of Byte)) As Boolean
		mResponseBuffer = pBytes
		' These reads come before the Try, so a frame shorter than two bytes throws to the caller
		' instead of returning False.
		mCommAddress = mResponseBuffer(0)
		mFunction = mResponseBuffer(1)
		Try
			Select Case mFunction
				Case EMModbusFunction.WriteSingleCoil, EMModbusFunction.WriteSingleRegister
					' GetRange drops the address and function bytes at the front and the two CRC
					' bytes at the end; an 8-byte frame leaves 4 bytes: a 2-byte address and a
					' 2-byte value.
					Using lBinRead As New ModbusBinaryReader(New IO.MemoryStream(mResponseBuffer.GetRange(2, mResponseBuffer.Count - 4).ToArray))
						mBeginAddress = lBinRead.ReadUInt16() + 1
						mAddressLength = 1
						' Everything after the 2-byte address is taken as the value, Count - 6
						' bytes in all.
						mValueByte = lBinRead.ReadBytes(mResponseBuffer.Count - 4 - 2)
					End Using
				Case EMModbusFunction.WriteMultipleRegisters
					Using lBinRead As New ModbusBinaryReader(New IO.MemoryStream(mResponseBuffer.GetRange(2, mResponseBuffer.Count - 4).ToArray))
						mBeginAddress = lBinRead.ReadUInt16() + 1
						mAddressLength = lBinRead.ReadUInt16()
						mValueByteLength = lBinRead.ReadByte
						mValueByte = lBinRead.ReadBytes(mValueByteLength)
					End Using
				Case EMModbusFunction.ReadHoldingRegisters
					Using lBinRead As New ModbusBinaryReader(New IO.MemoryStream(mResponseBuffer.GetRange(2, mResponseBuffer.Count - 4).ToArray))
						mBeginAddress = lBinRead.ReadUInt16() + 1
						mAddressLength = lBinRead.ReadUInt16()
					End Using
			End Select
			' Function codes not listed here still return True, with only the address and function
			' set.
			Return True
		Catch ex As Exception
			Return False
		End Try
	End Function
End Class
