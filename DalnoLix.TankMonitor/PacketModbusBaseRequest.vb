''' <summary>
''' Base for Modbus request packets. It tracks a starting register and a running register count, so
''' a builder can merge consecutive items into one read. addBegin sets the start, isContinue checks
''' whether the next item lines up, and tryAddValueLength grows the count within the read limit. The
''' addBuffer overloads append encoded bytes to the inherited request buffer. compareAnswer pairs a
''' response with this request by device address and function code.
''' </summary>
Public MustInherit Class PacketModbusBaseRequest
    Inherits PacketRequestBase

    ''' <summary>
    ''' Function code to send. isContinue only merges items that use this same code.
    ''' </summary>
    Public mFunction As Byte
    Public mPriority As Integer

#Region "属性:mAddress"
    ''' <summary>
    ''' Alias over the inherited mCIUAddress, which compareAnswer matches against the response.
    ''' </summary>
    Public Property mAddress() As Integer
        Get
            Return mCIUAddress
        End Get
        Set(ByVal Value As Integer)
            mCIUAddress = Value
        End Set
    End Property

#End Region

    Protected _beginAddress As Integer
    ''' <summary>
    ''' Register count accumulated so far. It starts at 0 and grows only through tryAddValueLength.
    ''' </summary>
    Protected _dataLength As Integer = 0

    ''' <summary>
    ''' Throws InvalidCastException if the response is not a Modbus response. Register contents and
    ''' length are not checked, so any reply from the same address with the same function code
    ''' matches.
    ''' </summary>
    Public Overrides Function compareAnswer(ByVal pData As PacketResponseBase) As Boolean
        Dim tResult As PacketModbusBaseResponse = DirectCast(pData, PacketModbusBaseResponse)
        If tResult.mCIUAddress = Me.mCIUAddress AndAlso tResult.mFunction = Me.mFunction Then
            Return True
        Else
            Return False
        End If
    End Function


    Public Sub addBegin(ByVal pBegin As Integer)
        _beginAddress = pBegin
    End Sub


    Public Sub setFunctionCode(ByVal pCode As Integer)
        Me.mFunction = Convert.ToByte(pCode)
    End Sub

    ''' <summary>
    ''' Adds the type's width in 16-bit registers: 1 for 16-bit and unknown types, 2 for 32-bit and
    ''' single, 4 for double. A total above 125, the most registers one read may ask, leaves the
    ''' length unchanged and returns False.
    ''' </summary>
    Public Function tryAddValueLength(ByVal pDataType As DalnoLix.Entity.EMModubsDataType) As Boolean
        Dim tLength As Integer = Me._dataLength

        Select Case pDataType
            Case DalnoLix.Entity.EMModubsDataType.int16, DalnoLix.Entity.EMModubsDataType.uint16
                tLength = tLength + 1
            Case DalnoLix.Entity.EMModubsDataType.int32, DalnoLix.Entity.EMModubsDataType.uint32
                tLength = tLength + 2
            Case DalnoLix.Entity.EMModubsDataType.single
                tLength = tLength + 2
            Case DalnoLix.Entity.EMModubsDataType.double
                tLength = tLength + 4
            Case Else
                tLength = tLength + 1
        End Select

        If tLength <= 125 Then
            _dataLength = tLength
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The next item continues the block only if it uses the same function code and starts exactly
    ''' where the block ends. With begin 100 and one int32 added (length 2), an item at 102 is
    ''' accepted, but one at 101 or 103 is not. The length limit is not checked here;
    ''' tryAddValueLength does that.
    ''' </summary>
    Public Function isContinue(ByVal pNextItem As ModbusItem) As Boolean
        If Convert.ToInt32(Me.mFunction) <> pNextItem.mModbusFunction Then
            Return False
        End If

        If _beginAddress + _dataLength = pNextItem.mValueAddress Then
            Return True
        End If

        Return False
    End Function

    Public Sub addBuffer(ByVal pByte As Byte)
        mRequestBuffer.Add(pByte)
    End Sub

    Public Sub addBuffer(ByVal pBytes As Byte())
        mRequestBuffer.AddRange(pBytes)
    End Sub

    ''' <summary>
    ''' The byte order of the multi-byte overloads is whatever ModbusBinaryConverter.getBytes
    ''' produces.
    ''' </summary>
    Public Sub addBuffer(ByVal pUInt16 As UInt16)
        Dim tBytes As Byte() = ModbusBinaryConverter.getBytes(pUInt16)
        addBuffer(tBytes)
    End Sub

    Public Sub addBuffer(ByVal pInt16 As Int16)
        Dim tBytes As Byte() = ModbusBinaryConverter.getBytes(pInt16)
        addBuffer(tBytes)
    End Sub

    Public Sub addBuffer(ByVal pUInt32 As UInt32)
        Dim tBytes As Byte() = ModbusBinaryConverter.getBytes(pUInt32)
        addBuffer(tBytes)
    End Sub

    Public Sub addBuffer(ByVal pInt32 As Int32)
        Dim tBytes As Byte() = ModbusBinaryConverter.getBytes(pInt32)
        addBuffer(tBytes)
    End Sub


End Class
