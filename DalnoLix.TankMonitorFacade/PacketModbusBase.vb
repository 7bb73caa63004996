' Holds the fields of one Modbus request or reply and builds its outgoing bytes. Parsing a request
' fills mAddress, mCmd, mBegin and mEnd; mResValues holds the values to encode; the reply is
' appended in order with the addBuffer overloads and read out with getBuffer.
Imports Lorvinix.ShareModule
Imports DalnoLix.Entity
Imports DalnoLix.TankMonitor
Public Class PacketModbusBase
  Public mAddress As Byte
  Public mBuffer As New List(Of Byte)
  ''' <summary>
  ''' 1Byte
  ''' </summary>
  ''' <remarks></remarks>
  Public mCmd As Byte
  ''' <summary>
  ''' 2Bytes
  ''' </summary>
  ''' <remarks></remarks>
  Public mBegin As Int16
  ''' <summary>
  ''' 2 Bytes
  ''' </summary>
  ''' <remarks></remarks>
  Public mEnd As Int16
  ''' <summary>
  ''' 1Byte
  ''' </summary>
  ''' <remarks></remarks>
  Public mExceptionCode As Byte
  ''' <summary>
  ''' Pairs of export config and value; a Nothing config makes ClientAgent write the value with the
  ''' plain byte conversion.
  ''' </summary>
  Public mResValues As New List(Of TwoParameter(Of ETConfigModbusExport, Object))
  Public mIsASCII As Boolean = False

  Public Sub addBuffer(pByte As Byte)
    mBuffer.Add(pByte)
  End Sub

  Public Sub addBuffer(pUInt16 As UInt16)
    Dim bytes() As Byte = ModbusBinaryConverter.getBytes(pUInt16)
    addBuffer(bytes)
  End Sub

  Public Sub addBuffer(pInt16 As Int16)
    Dim bytes() As Byte = ModbusBinaryConverter.getBytes(pInt16)
    addBuffer(bytes)
  End Sub

  Public Sub addBuffer(pBytes() As Byte)
    mBuffer.AddRange(pBytes)
  End Sub

  ''' <summary>
  ''' Copies pSize bytes from pOffset, stopping early at the array's end; an offset at or past the
  ''' end throws, so an empty array always throws. Example: 300 bytes, offset 0, size 250 appends
  ''' bytes 0 to 249.
  ''' </summary>
  Public Sub addBuffer(pBytes() As Byte, pOffset As UInteger, pSize As Byte)
    If pOffset >= pBytes.Length Then Throw New AlertException(My.Resources.rOffsetOutRangeWhenAddByteStream)

    For i As Integer = CType(pOffset, Integer) To CType(pOffset + pSize - 1, Integer)
      If i >= pBytes.Length Then Exit For

      addBuffer(pBytes(i))
    Next
  End Sub

  Public Function getBuffer() As Byte()
    Return mBuffer.ToArray
  End Function

  ''' <summary>
  ''' Hex text of the bytes appended so far.
  ''' </summary>
  Public Function toX2String() As String
    Dim ByteArray() As Byte
    ByteArray = mBuffer.ToArray()
    Return WSBinaryAccess.binary2HexString(ByteArray)
  End Function
End Class
