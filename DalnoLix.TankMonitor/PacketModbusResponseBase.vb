' Base class for parsed Modbus replies, decoding the value bytes of a read reply into the
' ModbusItem objects it covers. Linking the reply to its request through mModbusRequest copies the
' request's item index and device. The protocol then uses that device to pass the reply to the
' handler chosen by isReadFunction, isWriteFunction or isExceptionFunction. Values are read in
' sequence: initReader wraps mValueByte in a reader, and each getValue call consumes the bytes of
' one item, scales them and stores the result in the item's mReadValue. Dispose releases the
' reader, the item index and the value buffer.
Imports DalnoLix.Entity
Imports System.IO
Imports Lorvinix

Public MustInherit Class PacketModbusResponseBase
    Inherits PacketResponseBase

    Public mItemIndex As ModbusItemIndex
    Public mCommDevice As IModbusDevice
    Public mFunction As EMModbusFunction
    Public mExceptionCode As Byte ''exceptioncode
    Public mSetAddress As Int16
    Public mValueByteLength As Byte  ''数据的长度

    Public Property mModbusRequest As PacketModbusRequestBase
        Get
            Return _Request
        End Get
        Set(value As PacketModbusRequestBase)
            ' The value must not be Nothing, because the next lines read its fields right away
            ' through the getter.
            _Request = value
            mItemIndex = mModbusRequest.mItemIndex
            mCommDevice = mModbusRequest.mContextModbusDevice
        End Set
    End Property

    ''' <summary>
    ''' Only single-register and single-coil writes count here; any other function is left to
    ''' isReadFunction or isExceptionFunction.
    ''' </summary>
    Public ReadOnly Property isWriteFunction As Boolean
        Get
            If mFunction = EMModbusFunction.WriteSingleRegister OrElse
            mFunction = EMModbusFunction.WriteSingleCoil Then
                Return True
            End If
            Return False
        End Get
    End Property

    Public ReadOnly Property isReadFunction As Boolean
        Get
            If mFunction = EMModbusFunction.ReadCoil OrElse
         mFunction = EMModbusFunction.ReadInputContacts OrElse
        mFunction = EMModbusFunction.ReadHoldingRegister OrElse
        mFunction = EMModbusFunction.ReadInputRegister Then
                Return True
            End If
            Return False
        End Get
    End Property

    ''' <summary>
    ''' A function with the high bit set, the request's function plus 128, is an exception reply,
    ''' as compareAnswer accepts.
    ''' </summary>
    Public ReadOnly Property isExceptionFunction As Boolean
        Get
            If (CInt(mFunction) And &H80) <> 0 Then
                Return True
            End If
            Return False
        End Get
    End Property


    ''' <summary>
    ''' Expands packed bits into one byte per bit, each 0 or 1, starting with the lowest bit of the
    ''' first byte, as BitArray enumerates. Example: a single byte 5 gives 1, 0, 1, 0, 0, 0, 0, 0,
    ''' so the result is eight times the input length.
    ''' </summary>
    Protected Function parseValueBitToByte(pBytes As Byte()) As Byte()
        Dim mResultActive As New List(Of Byte)
        Dim bits As New BitArray(pBytes)
        For Each mValue As Boolean In bits
            mResultActive.Add(Convert.ToByte(mValue))
        Next

        Return mResultActive.ToArray
    End Function


    ''' <summary>
    ''' Created by initReader over mValueByte; its position advances with each getValue call.
    ''' </summary>
    Private _reader As ModbusBinaryReader
    Public mValueByte() As Byte

    ''' <summary>
    ''' Must run after mValueByte is filled and before the first getValue. Calling it again disposes
    ''' the old reader and starts again from the first byte.
    ''' </summary>
    Public Sub initReader()
        If _reader IsNot Nothing Then
            _reader.Dispose()
            _reader = Nothing
        End If
        _reader = New ModbusBinaryReader(New MemoryStream(mValueByte))
    End Sub

    ''' <summary>
    ''' Decodes the value at the reader's current position by pItem.mDataType, so items must be
    ''' passed in the order their bytes appear. Integer types are clamped as raw values, shifted by
    ''' mOffset only for register reads, then divided by mPrecision and multiplied by mUnitAdjust.
    ''' Floating types ignore mPrecision and are clamped last. Any read or conversion error becomes
    ''' a fail result.
    ''' </summary>
    Public Function getValue(pItem As ModbusItem) As Lorvinix.ShareModule.SuccessFailResult
        Try
            Dim mValue As Decimal
            Select Case pItem.mDataType
                Case DalnoLix.Entity.EMModubsDataType.Int32
                    Dim mTemp = _reader.ReadInt32
                    ' The clamped Double is converted back to Integer, so a fractional bound is
                    ' rounded.
                    mTemp = limitRange(mTemp, pItem)
                    mValue = mTemp
                    If pItem.mModbusFunction = EMModbusFunction.ReadHoldingRegister OrElse
                         pItem.mModbusFunction = EMModbusFunction.ReadInputRegister Then
                        If pItem.mOffset <> 0 Then
                            mValue = mValue + pItem.mOffset
                        End If
                    End If
                    mValue = (mValue / pItem.mPrecision) * pItem.mUnitAdjust
                    pItem.mReadValue = mValue

                Case DalnoLix.Entity.EMModubsDataType.UInt32
                    Dim mTemp = _reader.ReadUInt32
                    mTemp = limitRange(mTemp, pItem)
                    mValue = mTemp
                    If pItem.mModbusFunction = EMModbusFunction.ReadHoldingRegister OrElse
        pItem.mModbusFunction = EMModbusFunction.ReadInputRegister Then
                        If pItem.mOffset <> 0 Then
                            ' Unsigned values cannot drop below zero after the offset. Example:
                            ' raw 1234 with offset -2000 gives 0.
                            mValue = Math.Max(0, mValue + pItem.mOffset)
                        End If
                    End If
                    mValue = (mValue / pItem.mPrecision) * pItem.mUnitAdjust
                    pItem.mReadValue = mValue
                Case DalnoLix.Entity.EMModubsDataType.Int16
                    Dim mTemp = _reader.ReadInt16
                    mTemp = limitRange(mTemp, pItem)
                    mValue = mTemp
                    If pItem.mModbusFunction = EMModbusFunction.ReadHoldingRegister OrElse
         pItem.mModbusFunction = EMModbusFunction.ReadInputRegister Then
                        If pItem.mOffset <> 0 Then
                            mValue = mValue + pItem.mOffset
                        End If
                    End If
                    mValue = (mValue / pItem.mPrecision) * pItem.mUnitAdjust
                    pItem.mReadValue = mValue
                Case DalnoLix.Entity.EMModubsDataType.UInt16
                    Dim mTemp = _reader.ReadUInt16
                    mTemp = limitRange(mTemp, pItem)
                    mValue = mTemp
                    If pItem.mModbusFunction = EMModbusFunction.ReadHoldingRegister OrElse
        pItem.mModbusFunction = EMModbusFunction.ReadInputRegister Then
                        If pItem.mOffset <> 0 Then
                            mValue = Math.Max(0, mValue + pItem.mOffset)
                        End If
                    End If
                    ' Example: raw 1234 with no offset, mPrecision 10 and mUnitAdjust 1 stores
                    ' 123.4.
                    mValue = (mValue / pItem.mPrecision) * pItem.mUnitAdjust
                    pItem.mReadValue = mValue
                ' The Single case adds the offset before scaling, while Double and both swapped
                ' cases scale first. All four convert to Single for clamping.
                Case DalnoLix.Entity.EMModubsDataType.Single
                    Dim mTemp = _reader.ReadSingle
                    If pItem.mOffset <> 0 Then
                        mTemp = mTemp + pItem.mOffset
                    End If
                    mValue = mTemp * pItem.mUnitAdjust
                    pItem.mReadValue = limitRange(CSng(mValue), pItem)
                Case DalnoLix.Entity.EMModubsDataType.Double
                    mValue = _reader.ReadDouble * pItem.mUnitAdjust
                    If pItem.mOffset <> 0 Then
                        mValue = mValue + pItem.mOffset
                    End If
                    pItem.mReadValue = limitRange(CSng(mValue), pItem)
                Case DalnoLix.Entity.EMModubsDataType.SwappedSingle
                    mValue = _reader.ReadSwappedSingle * pItem.mUnitAdjust
                    If pItem.mOffset <> 0 Then
                        mValue = mValue + pItem.mOffset
                    End If
                    pItem.mReadValue = limitRange(CSng(mValue), pItem)
                Case DalnoLix.Entity.EMModubsDataType.SwappedDouble
                    mValue = _reader.ReadSwappedDouble * pItem.mUnitAdjust
                    If pItem.mOffset <> 0 Then
                        mValue = mValue + pItem.mOffset
                    End If
                    pItem.mReadValue = limitRange(CSng(mValue), pItem)
                Case DalnoLix.Entity.EMModubsDataType.Boolean
                    ' Reads one byte per item, and any nonzero value gives True.
                    pItem.mReadValue = Convert.ToBoolean(_reader.ReadByte)
                ' Unlisted types consume no bytes, so the next item reads from the same position.
                Case Else
                    Return Lorvinix.ShareModule.SuccessFailResult.mDoNothingResult
            End Select
        Catch ex As Exception
            Return Lorvinix.ShareModule.SuccessFailResult.createFailResult("PacketModbusResponse.getValue failed:" & ex.Message)
        End Try
        Return Lorvinix.ShareModule.SuccessFailResult.mSuccessResult
    End Function

    Private disposedValue As Boolean = False        ' To detect redundant calls

    ''' <summary>
    ''' The item index is disposed only on an explicit Dispose, while the reader is disposed and the
    ''' references cleared on both paths. The base Dispose runs on every call.
    ''' </summary>
    Protected Overrides Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                If mItemIndex IsNot Nothing Then
                    mItemIndex.Dispose()
                End If
            End If

            mItemIndex = Nothing
            If _reader IsNot Nothing Then
                _reader.Dispose()
            End If
            _reader = Nothing
            mCommDevice = Nothing
            mValueByte = Nothing
        End If
        disposedValue = True
        MyBase.Dispose(disposing)
    End Sub


    ''' <summary>
    ''' Only subclasses can create replies.
    ''' </summary>
    Protected Sub New()
    End Sub

    ''' <summary>
    ''' The value kept within the item's range (fMin, fMax); a bound left empty does not limit it.
    ''' </summary>
    Private Function limitRange(ByVal pValue As Double, ByVal pItem As ModbusItem) As Double
        If pItem.fMin.HasValue AndAlso pValue < pItem.fMin.Value Then Return pItem.fMin.Value
        If pItem.fMax.HasValue AndAlso pValue > pItem.fMax.Value Then Return pItem.fMax.Value
        Return pValue
    End Function
End Class
