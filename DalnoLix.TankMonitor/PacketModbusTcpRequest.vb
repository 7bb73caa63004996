' Builds a Modbus TCP request. It writes two transaction bytes, two protocol bytes and a 16-bit
' length, followed by the unit id and the PDU: function, zero-based start address, and either a
' read count or an encoded write value. The unit id and PDU are gathered in a separate list first,
' so their byte count can be written into the length field ahead of them. The frame is built once
' into mRequestBuffer and reused, so the header properties only take effect if they are set before
' the first createRequestBytes call.
Imports DalnoLix.Entity
Public Class PacketModbusTcpRequest
    Inherits PacketModbusRequestBase

#Region "属性"

#Region "传输代码"
    ''' <summary>
    ''' The transaction bytes are sent unchanged as the first two header bytes.
    ''' </summary>
    Private _tranByte0 As Byte = 0
    ''' <summary>
    ''' 传输代码0
    ''' </summary>
    Public Property mTranByte0() As Byte
        Get
            Return _tranByte0
        End Get
        Set(ByVal value As Byte)
            _tranByte0 = value
        End Set
    End Property


    Private _tranByte1 As Byte = 0
    ''' <summary>
    ''' 传输代码1
    ''' </summary>
    Public Property mTranByte1() As Byte
        Get
            Return _tranByte1
        End Get
        Set(ByVal value As Byte)
            _tranByte1 = value
        End Set
    End Property

#End Region

#Region "0000传输代码"

    ''' <summary>
    ''' The protocol identifier bytes stay 0, as Modbus TCP requires.
    ''' </summary>
    Private _protocolByte0 As Byte = 0
    Public Property mProtocolByte0() As Byte
        Get
            Return _protocolByte0
        End Get
        Set(ByVal value As Byte)
            _protocolByte0 = value
        End Set
    End Property


    Private _protocolByte1 As Byte = 0
    Public Property mProtocolByte1() As Byte
        Get
            Return _protocolByte1
        End Get
        Set(ByVal value As Byte)
            _protocolByte1 = value
        End Set
    End Property

#End Region

#Region "消息长度"
    ''' <summary>
    ''' The default of 6 is the size of a read (unit, function, address 2, count 2);
    ''' createRequestBytes overwrites it with the real count.
    ''' </summary>
    Private _messageLength As UInt16 = 6
    ''' <summary>
    ''' 消息长度
    ''' </summary>
    Public Property mMessageLength() As UInt16
        Get
            Return _messageLength
        End Get
        Set(ByVal value As UInt16)
            _messageLength = value
        End Set
    End Property

#End Region

#Region "Modbus单元"
    ''' <summary>
    ''' Modbus单元。
    ''' </summary>
    Public Property mUnitIndex() As Byte
        Get
            ' The unit identifier shares storage with mCommAddress, so setting one changes the
            ' other.
            Return Me.mCommAddress
        End Get
        Set(ByVal value As Byte)
            Me.mCommAddress = value
        End Set
    End Property
#End Region

#End Region


    Public Overrides Function createRequestBytes() As Byte()
        If mRequestBuffer.Count = 0 Then
            addBuffer(Me._tranByte0)
            addBuffer(Me._tranByte1)
            addBuffer(Me._protocolByte0)
            addBuffer(Me._protocolByte1)
            ' Collects the unit id and PDU so that their byte count can be written into the length
            ' field before them.
            Dim lMessageLength As New List(Of Byte)
            lMessageLength.Add(Me.mUnitIndex)
            lMessageLength.Add(Convert.ToByte(Me.mFunction))
            lMessageLength.AddRange(ModbusBinaryConverter.getBytes(Convert.ToUInt16(Me._beginAddress - 1)))
            If Me.mFunction = EMModbusFunction.ReadCoil OrElse Me.mFunction = EMModbusFunction.ReadDiscrete OrElse Me.mFunction = EMModbusFunction.ReadHoldingRegister OrElse Me.mFunction = EMModbusFunction.ReadInputRegister Then
                lMessageLength.AddRange(ModbusBinaryConverter.getBytes(Convert.ToUInt16(Me._dataLength)))
            Else
                addValue(lMessageLength)
            End If
            ' For example, a register read gives 1 + 1 + 2 + 2 = 6.
            Me.mMessageLength = lMessageLength.Count
            addBuffer(Me.mMessageLength)
            addBuffer(lMessageLength.ToArray)
        End If
        Return mRequestBuffer.ToArray
    End Function

    ''' <summary>
    ''' Write Single Coil 的数据是一个16bits数据,当Coil设置为on时为：FF 00, 设置为off时为：00 00
    ''' </summary>
    Protected Overloads Sub addValue(ByVal pMessage As List(Of Byte))
        ' Single-coil writes ignore mValueDataType; any mValue that Convert.ToBoolean reads as
        ' True sends FF 00.
        If Me.mFunction = EMModbusFunction.WriteSingleCoil Then
            If Convert.ToBoolean(mValue) Then
                addBuffer(pMessage, Convert.ToUInt16(65280))
            Else
                addBuffer(pMessage, Convert.ToUInt16(0))
            End If
            Return
        End If

        ' Other writes encode mValue by its declared type; a value outside that type's range makes
        ' Convert throw OverflowException.
        Select Case mValueDataType
            Case DalnoLix.Entity.EMModubsDataType.Int16
                addBuffer(pMessage, Convert.ToInt16(mValue))
            Case DalnoLix.Entity.EMModubsDataType.UInt16
                addBuffer(pMessage, Convert.ToUInt16(mValue))
            Case DalnoLix.Entity.EMModubsDataType.Int32
                addBuffer(pMessage, Convert.ToInt32(mValue))

            Case DalnoLix.Entity.EMModubsDataType.UInt32
                addBuffer(pMessage, Convert.ToUInt32(mValue))

            Case DalnoLix.Entity.EMModubsDataType.Singe
                addSingleBuffer(pMessage, Convert.ToSingle(mValue))

            Case DalnoLix.Entity.EMModubsDataType.SwappedSingle
                addSwappedSingleBuffer(pMessage, Convert.ToSingle(mValue))
            ' Boolean adds no bytes, so the PDU ends after the start address.
            Case DalnoLix.Entity.EMModubsDataType.Boolean

            Case DalnoLix.Entity.EMModubsDataType.Double
                addDoubleBuffer(pMessage, Convert.ToDouble(mValue))

            Case DalnoLix.Entity.EMModubsDataType.SwappedDouble
                addSwappedDoubleBuffer(pMessage, Convert.ToDouble(mValue))

        End Select

    End Sub

    Public Sub New(ByVal pGauge As IModbusDevice)
        MyBase.New(pGauge)

    End Sub

End Class
