' Adds the Modbus TCP header bytes to the base frame: the transaction and protocol pairs start at
' 0, and the length pair starts at 0 and 6.
Imports System

Public Class FrameModbusTcp
    Inherits FrameModbusBase
    Public Property mTran0 As Byte = 0
    Public Property mTran1 As Byte = 0
    Public Property mProtocol0 As Byte = 0
    Public Property mProtocol1 As Byte = 0
    Public Property mContentLength0 As Byte = 0
    Public Property mContentLength1 As Byte = 6
End Class
