' Base for Modbus responses: it holds the value bytes of a reply and turns them into scaled item
' values. Call initReader after mValueByte is filled, then call getValue once per item in register
' order. Each read continues where the last one stopped.
Imports System.IO

Public MustInherit Class PacketModbusBaseResponse
    Inherits PacketResponseBase


#Region "属性:mFunction,mValueByteLength,mValueByte"
    Public mFunction As Byte
    Public mValueByteLength As Byte
    Public mValueByte As Byte()
#End Region

    Protected _reader As ModbusBinaryReader

    ''' <summary>
    ''' Disposes any earlier reader, so a second call restarts reading from the first byte.
    ''' mValueByte must not be Nothing, or the MemoryStream constructor throws.
    ''' </summary>
    Public Sub initReader()
        If _reader IsNot Nothing Then
            _reader.Dispose()
            _reader = Nothing
        End If

        _reader = New ModbusBinaryReader(New IO.MemoryStream(mValueByte))
    End Sub

    ''' <summary>
    ''' Stores raw / mPrecision * mUnitAdjust in the item, so raw 250 with precision 10 and adjust
    ''' 0.1 gives 2.5. An unknown data type returns False without reading any bytes. An infinite or
    ''' NaN result, such as from precision 0, throws.
    ''' </summary>
    Public Overridable Function getValue(ByVal pItem As ModbusItem) As Boolean
        Select Case pItem.mDataType
            Case DalnoLix.Entity.EMModubsDataType.int32
                pItem.mValue = _reader.ReadInt32() / pItem.mPrecision * pItem.mUnitAdjust
            Case DalnoLix.Entity.EMModubsDataType.uint32
                pItem.mValue = _reader.ReadUInt32() / pItem.mPrecision * pItem.mUnitAdjust
            Case DalnoLix.Entity.EMModubsDataType.int16
                pItem.mValue = _reader.ReadInt16() / pItem.mPrecision * pItem.mUnitAdjust
            Case DalnoLix.Entity.EMModubsDataType.uint16
                pItem.mValue = _reader.ReadUInt16() / pItem.mPrecision * pItem.mUnitAdjust
            Case DalnoLix.Entity.EMModubsDataType.single
                pItem.mValue = _reader.ReadSingle() / pItem.mPrecision * pItem.mUnitAdjust
            Case DalnoLix.Entity.EMModubsDataType.double
                pItem.mValue = _reader.ReadDouble() / pItem.mPrecision * pItem.mUnitAdjust
            Case Else
                Return False
        End Select

        If Double.IsInfinity(CDbl(pItem.mValue)) OrElse Double.IsNaN(CDbl(pItem.mValue)) Then
            Throw New Exception("收到的Modbus数据不正确")
        End If

        Return True
    End Function


#Region " IDisposable Support "
    Private disposedValue As Boolean = False        ' 检测冗余的调用

    ''' <summary>
    ''' Disposes the reader and then chains to the base Dispose. disposedValue stops a repeated call
    ''' from disposing the reader a second time.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If Not disposedValue Then
            If disposing Then
                ' 在此添加用于释放资源的代码
                If _reader IsNot Nothing Then
                    _reader.Dispose()
                End If
            End If
            ' 在此设置大型字段为 null
            _reader = Nothing
        End If
        disposedValue = True
        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class
