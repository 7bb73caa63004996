' Base class for Modbus request packets. It holds the function, start address, register count and
' value of one exchange with a device, and builds the outgoing bytes into mRequestBuffer.
' isContinue and addValueLength together let one request cover several adjacent items read by the
' same function, so they share one frame. For writes, addValueBuffer appends mValue encoded by
' mValueDataType. compareAnswer decides whether a parsed reply belongs to this request. When the
' reply is linked, its mModbusRequest setter copies mItemIndex and mContextModbusDevice from this
' request.
Imports DalnoLix.Entity
Imports Lorvinix

Public MustInherit Class PacketModbusRequestBase
    Inherits PacketRequestBase
    ''' <summary>
    ''' Disposed by this request's Dispose; a linked response takes the same reference through its
    ''' mModbusRequest setter.
    ''' </summary>
    Public mItemIndex As ModbusItemIndex
    ''' <summary>
    ''' Copied into the response as mCommDevice when the response is linked; that device receives
    ''' the handler calls for the reply.
    ''' </summary>
    Public mContextModbusDevice As IModbusDevice
    Public mFunction As EMModbusFunction
    Public mPriority As Integer
    Public mValue As Object
    Public mValueDataType As DalnoLix.Entity.EMModubsDataType
    Protected _beginAddress As Integer
    ''' <summary>
    ''' Number of 16-bit registers covered from _beginAddress. It starts at zero and grows through
    ''' addValueLength.
    ''' </summary>
    Protected _dataLength As Integer = 0
    ''' <summary>
    ''' Typed view of the base mResponse field, set once a matching reply has been found.
    ''' </summary>
    Public Property mModbusResponse As PacketModbusResponseBase
        Get
            Return mResponse
        End Get
        Set(value As PacketModbusResponseBase)
            mResponse = value
        End Set
    End Property


    ''' <summary>
    ''' A reply matches when its CIU address agrees and its function either equals the request's
    ''' or is the request's function plus 128, which is the Modbus exception reply.
    ''' </summary>
    Public Overrides Function compareAnswer(pData As PacketResponseBase) As Boolean
        ' The implicit conversion expects a Modbus reply; any other response type makes it throw.
        Dim mData As PacketModbusResponseBase = pData
        If mData.mCommAddress <> mCommAddress Then
            Return False
        End If

        If mData.mFunction = mFunction Then
            Return True
        End If

        ' Example: a request with function code 3 also accepts a reply with function code 131.
        If CInt(mData.mFunction) = CInt(mFunction) + 128 Then
            Return True
        End If
        Return False
    End Function

    Public Property mBeginAddress As Integer
        Get
            Return _beginAddress
        End Get
        Set(value As Integer)
            _beginAddress = value
        End Set
    End Property

    ''' <summary>
    ''' Same effect as setting mBeginAddress.
    ''' </summary>
    Public Sub setBegin(pBegin As Integer)
        _beginAddress = pBegin
    End Sub


    Public Sub setFunctionCode(pCode As EMModbusFunction)
        mFunction = pCode
    End Sub

    Public Property mDataLength As Integer
        Get
            Return _dataLength
        End Get
        Set(value As Integer)
            _dataLength = value
        End Set
    End Property

    ''' <summary>
    ''' Adds the register count of one value of pDataType. That is one for 16-bit types, Boolean and
    ''' any unlisted type, two for 32-bit integers and singles, and four for doubles. The new length
    ''' is stored even when the result is a failure.
    ''' </summary>
    Public Function addValueLength(pDataType As DalnoLix.Entity.EMModubsDataType) As Lorvinix.ShareModule.SuccessFailResult
        Dim mTemp As Integer = _dataLength
        Select Case pDataType
            Case DalnoLix.Entity.EMModubsDataType.Int16, DalnoLix.Entity.EMModubsDataType.UInt16
                mTemp += 1
            Case DalnoLix.Entity.EMModubsDataType.Int32, DalnoLix.Entity.EMModubsDataType.UInt32
                mTemp += 2
            Case DalnoLix.Entity.EMModubsDataType.Single
                mTemp += 2
            Case DalnoLix.Entity.EMModubsDataType.SwappedSingle
                mTemp += 2

            Case DalnoLix.Entity.EMModubsDataType.Double
                mTemp += 4
            Case DalnoLix.Entity.EMModubsDataType.SwappedDouble
                mTemp += 4

            Case DalnoLix.Entity.EMModubsDataType.Boolean
                mTemp += 1
            Case Else
                mTemp += 1
        End Select
        _dataLength = mTemp
        ' Example: a length of 122 plus a Single gives 124 and succeeds, while 123 plus a Single
        ' gives 125 and fails.
        If mTemp < 125 Then
            Return Lorvinix.ShareModule.SuccessFailResult.mSuccessResult
        Else
            Return Lorvinix.ShareModule.SuccessFailResult.createFailResult("Modbus长度不能超过256")
        End If

    End Function


    ''' <summary>
    ''' True when pNextItem can join this request without a new one. It needs the same function, an
    ''' address directly after the last covered register, and a grown length still below 125. Unlike
    ''' addValueLength, it changes no state.
    ''' </summary>
    Public Function isContinue(pNextItem As ModbusItem) As Boolean
        If mFunction <> pNextItem.mModbusFunction Then
            Return False
        End If
        ' Example: begin 100 with length 2 covers 100 and 101, so only an item at 102 continues;
        ' an item at 103 leaves a gap and returns False.
        If _beginAddress + _dataLength <> pNextItem.mValueAddress Then
            Return False
        End If
        Dim mTemp As Integer = _dataLength

        Select Case pNextItem.mDataType
            Case DalnoLix.Entity.EMModubsDataType.Int16, DalnoLix.Entity.EMModubsDataType.UInt16
                mTemp += 1
            Case DalnoLix.Entity.EMModubsDataType.Int32, DalnoLix.Entity.EMModubsDataType.UInt32
                mTemp += 2
            Case DalnoLix.Entity.EMModubsDataType.Single
                mTemp += 2
            Case DalnoLix.Entity.EMModubsDataType.SwappedSingle
                mTemp += 2

            Case DalnoLix.Entity.EMModubsDataType.Double
                mTemp += 4
            Case DalnoLix.Entity.EMModubsDataType.SwappedDouble
                mTemp += 4

            Case DalnoLix.Entity.EMModubsDataType.Boolean
                mTemp += 1
            Case Else
                mTemp += 1
        End Select

        ' Same 125-register limit as addValueLength, so a True here means the following
        ' addValueLength call succeeds.
        If mTemp >= 125 Then
            Return False
        End If
        Return True
    End Function

    Protected Sub addBuffer(pByte As Byte)
        mRequestBuffer.Add(pByte)
    End Sub

    Protected Sub addBuffer(pBytes As Byte())
        mRequestBuffer.AddRange(pBytes)
    End Sub
    Protected Sub addSingleBuffer(pBuffer As List(Of Byte), pSingle As Single)
        Dim mBytes = ModbusBinaryConverter.GetSingleBytes(pSingle)
        pBuffer.AddRange(mBytes)
    End Sub
    Protected Sub addSwappedSingleBuffer(pBuffer As List(Of Byte), pSwappedSingle As Single)
        Dim mBytes = ModbusBinaryConverter.GetSwappedSingleBytes(pSwappedSingle)
        pBuffer.AddRange(mBytes)
    End Sub

    Protected Sub addDoubleBuffer(pBuffer As List(Of Byte), pValue As Double)
        Dim mBytes = ModbusBinaryConverter.GetDoubleBytes(pValue)
        pBuffer.AddRange(mBytes)
    End Sub

    Protected Sub addSwappedDoubleBuffer(pBuffer As List(Of Byte), pValue As Double)
        Dim mBytes = ModbusBinaryConverter.GetSwappedDoubleBytes(pValue)
        pBuffer.AddRange(mBytes)
    End Sub

    Protected Sub addBuffer(pBuffer As List(Of Byte), pUInt16 As UInt16)
        Dim mBytes = ModbusBinaryConverter.getBytes(pUInt16)
        pBuffer.AddRange(mBytes)
    End Sub
    ''' <summary>
    ''' The single-argument overloads append to mRequestBuffer, while the list overloads append to
    ''' the list they are given.
    ''' </summary>
    Protected Sub addBuffer(pUInt16 As UInt16)
        Dim mBytes = ModbusBinaryConverter.getBytes(pUInt16)
        addBuffer(mBytes)
    End Sub
    Protected Sub addBuffer(pInt16 As Int16)
        Dim mBytes = ModbusBinaryConverter.getBytes(pInt16)
        addBuffer(mBytes)
    End Sub
    Protected Sub addBuffer(pBuffer As List(Of Byte), pInt16 As Int16)
        Dim mBytes = ModbusBinaryConverter.getBytes(pInt16)
        pBuffer.AddRange(mBytes)
    End Sub

    Protected Sub addBuffer(pUInt32 As UInt32)
        Dim mBytes = ModbusBinaryConverter.getBytes(pUInt32)
        addBuffer(mBytes)
    End Sub
    Protected Sub addBuffer(pBuffer As List(Of Byte), pUInt32 As UInt32)
        Dim mBytes = ModbusBinaryConverter.getBytes(pUInt32)
        pBuffer.AddRange(mBytes)
    End Sub

    Protected Sub addBuffer(pInt32 As Int32)
        Dim mBytes = ModbusBinaryConverter.getBytes(pInt32)
        addBuffer(mBytes)
    End Sub

    Protected Sub addBuffer(pBuffer As List(Of Byte), pInt32 As Int32)
        Dim mBytes = ModbusBinaryConverter.getBytes(pInt32)
        pBuffer.AddRange(mBytes)
    End Sub


    ''' <summary>
    ''' Appends the value part of a write request. A coil write sends 0xFF00 for true and 0x0000 for
    ''' false, whatever mValueDataType says. Other writes encode mValue by mValueDataType, and
    ''' Boolean or unlisted types add no bytes.
    ''' </summary>
    Protected Sub addValueBuffer()
        If mFunction = EMModbusFunction.WriteSingleCoil Then
            If Convert.ToBoolean(mValue) Then
                addBuffer(Convert.ToUInt16(&HFF00))
            Else
                addBuffer(Convert.ToUInt16(&H0000))
            End If
        Else
            ' Convert throws when mValue cannot be converted or lies outside the target range,
            ' such as 40000 for Int16.
            Select Case mValueDataType
                Case DalnoLix.Entity.EMModubsDataType.Int16
                    addBuffer(Convert.ToInt16(mValue))
                Case DalnoLix.Entity.EMModubsDataType.UInt16
                    addBuffer(Convert.ToUInt16(mValue))
                Case DalnoLix.Entity.EMModubsDataType.Int32
                    addBuffer(mRequestBuffer, Convert.ToInt32(mValue))
                Case DalnoLix.Entity.EMModubsDataType.UInt32
                    addBuffer(mRequestBuffer, Convert.ToUInt32(mValue))
                Case DalnoLix.Entity.EMModubsDataType.Single
                    addSingleBuffer(mRequestBuffer, Convert.ToSingle(mValue))
                Case DalnoLix.Entity.EMModubsDataType.Double
                    addDoubleBuffer(mRequestBuffer, Convert.ToDouble(mValue))
                Case DalnoLix.Entity.EMModubsDataType.SwappedSingle
                    addSwappedSingleBuffer(mRequestBuffer, Convert.ToSingle(mValue))
                Case DalnoLix.Entity.EMModubsDataType.SwappedDouble
                    addSwappedDoubleBuffer(mRequestBuffer, Convert.ToDouble(mValue))

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Stores the device that later receives the handler calls for this request's reply.
    ''' </summary>
    Sub New(pCommDevicee As IModbusDevice)
        mContextModbusDevice = pCommDevicee
    End Sub

    Private disposedValue As Boolean = False        ' To detect redundant calls

    ''' <summary>
    ''' mItemIndex is disposed only on an explicit Dispose, and references are cleared on both
    ''' paths. The base Dispose runs on every call.
    ''' </summary>
    Protected Overrides Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                If mItemIndex IsNot Nothing Then
                    mItemIndex.Dispose()
                End If
            End If
            mItemIndex = Nothing
            mContextModbusDevice = Nothing
            mValue = Nothing
        End If
        Me.disposedValue = True
        MyBase.Dispose(disposing)
    End Sub


End Class
