''' <summary>
''' The defaults give protocol bytes 0,0 and length 6. A parsed request overwrites all six header
''' bytes.
''' </summary>
Public Class PacketModbusTcp
  Inherits PacketModbusBase

  Public Property mTran0 As Byte = &H0
  Public Property mTran1 As Byte = &H0

  Public Property mProtocol0 As Byte = &H0
  Public Property mProtocol1 As Byte = &H0

  Public Property mContentLength0 As Byte = &H0
  Public Property mContentLength1 As Byte = &H6
End Class
