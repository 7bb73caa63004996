' Decodes a Modbus TCP response. The header fields are copied into properties, then the function
' byte decides whether value bytes, an exception code or nothing more is read. Read replies yield
' their value bytes, with coil and discrete bits expanded; write replies are accepted without
' further checks; exception replies store their code. The caller's list is kept as
' mResponseBuffer, not copied.
Imports DalnoLix.Entity
Public Class PacketModbusTcpResponse
    Inherits PacketModbusResponseBase

    Public Overrides Function parse(ByVal pBytes As System.Collections.Generic.List(Of Byte)) As Boolean
        ' There is no length check first: fewer than 8 bytes, or fewer than 9 for read and
        ' exception replies, throws ArgumentOutOfRangeException instead of returning False.
        mResponseBuffer = pBytes
        Me.mTranByte0 = mResponseBuffer(0)
        Me.mTranByte1 = mResponseBuffer(1)
        Me.mProtocolByte0 = mResponseBuffer(2)
        Me.mProtocolByte1 = mResponseBuffer(3)
        ' Only the low byte of the big-endian length field is read; index 4 is skipped.
        Me.mMessageLength = mResponseBuffer(5)
        Me.mUnitIndex = mResponseBuffer(6)
        Me.mFunction = Convert.ToByte(mResponseBuffer(7))
        If Me.isReadFunction Then
            Me.mValueByteLength = mResponseBuffer(8)
            ' The header up to and including the byte count is 9 bytes, and TCP carries no CRC, so
            ' a count of 4 needs 13 bytes.
            If mResponseBuffer.Count < 9 + Me.mValueByteLength Then Return False
            Me.mValueByte = mResponseBuffer.GetRange(9, Me.mValueByteLength).ToArray
            If Me.mFunction = EMModbusFunction.ReadCoil OrElse Me.mFunction = EMModbusFunction.ReadDiscrete Then
                Me.mValueByte = parseValueBitToByte(Me.mValueByte)
            End If
            Return True
        ElseIf Me.isWriteFunction Then
            Return True
        ElseIf Me.isExceptionFunction Then
            ' The exception code sits where a read reply's byte count would be.
            Me.mExceptionCode = Convert.ToByte(mResponseBuffer(8))
            Return True
        Else
            Return False
        End If
    End Function


#Region "属性"
#Region "传输代码"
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
    ''' Unlike the request's 6, this field has no default and is set only by parse.
    ''' </summary>
    Private _messageLength As UInt16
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
            ' The unit identifier is stored in mCommAddress.
            Return Me.mCommAddress
        End Get
        Set(ByVal value As Byte)
            Me.mCommAddress = value
        End Set
    End Property
#End Region

#End Region

    Public Sub New()

    End Sub

End Class
