Imports System.IO
Imports System.Text
''' <summary>
''' Reads big-endian Modbus values from a stream. Each read holds _Lock for the whole fetch and
''' conversion, so concurrent callers never interleave the bytes of one value.
''' </summary>
Public Class ModbusBinaryReader
    Implements IDisposable

    Private _reader As BinaryReader
    Private _Lock As Object = New Object

#Region " Dispose实现 "
    Private disposedValue As Boolean = False        ' 检测冗余的调用

    ''' <summary>
    ''' Closing the BinaryReader also closes the stream given to the constructor. Any read after
    ''' Dispose fails because _reader is then Nothing.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If _reader IsNot Nothing Then
                _reader.Close()
            End If
            _reader = Nothing
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' 请勿更改此代码。将清理代码放入以上 Dispose(ByVal disposing As Boolean) 中。
        Me.Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region


    ''' <summary>
    ''' 读取一个Byte
    ''' </summary>
    ''' <returns></returns>
    Public Function ReadByte() As Byte
        Dim result As Byte
        SyncLock _Lock
            result = _reader.ReadByte
        End SyncLock

        Return result
    End Function

    Public Function ReadBytes(ByVal pCount As Integer) As Byte()
        Dim result() As Byte
        SyncLock _Lock
            result = _reader.ReadBytes(pCount)
        End SyncLock

        Return result
    End Function

    ''' <summary>
    ''' 读取一个int16
    ''' </summary>
    ''' <returns></returns>
    Public Function ReadInt16() As Int16
        Dim result As Int16
        Dim tBytes() As Byte

        SyncLock _Lock
            tBytes = _reader.ReadBytes(2)
            ' Modbus sends the high byte first, while BitConverter uses host order. On a
            ' little-endian host, bytes 01 02 become 02 01 and decode as 258. If fewer than 2
            ' bytes remain, ReadBytes returns a shorter array and ToInt16 throws.
            Array.Reverse(tBytes)

            result = BitConverter.ToInt16(tBytes, 0)
        End SyncLock

        Return result
    End Function

    ''' <summary>
    ''' 读取一个UInt16
    ''' </summary>
    ''' <returns></returns>
    Public Function ReadUInt16() As UInt16
        Dim result As UInt16
        Dim tBytes() As Byte

        SyncLock _Lock
            tBytes = _reader.ReadBytes(2)
            Array.Reverse(tBytes)

            result = BitConverter.ToUInt16(tBytes, 0)
        End SyncLock

        Return result
    End Function

    ''' <summary>
    ''' 读取一个Int32
    ''' </summary>
    ''' <returns></returns>
    Public Function ReadInt32() As Int32
        Dim result As Int32
        Dim tBytes() As Byte

        SyncLock _Lock
            tBytes = _reader.ReadBytes(4)
            Array.Reverse(tBytes)
            result = BitConverter.ToInt32(tBytes, 0)
        End SyncLock

        Return result
    End Function

    ''' <summary>
    ''' 读取一个UInt32
    ''' </summary>
    ''' <returns></returns>
    Public Function ReadUInt32() As UInt32
        Dim result As UInt32
        Dim tBytes() As Byte

        SyncLock _Lock
            tBytes = _reader.ReadBytes(4)
            Array.Reverse(tBytes)
            result = BitConverter.ToUInt32(tBytes, 0)
        End SyncLock

        Return result
    End Function

    ''' <summary>
    ''' 读取一个浮点数
    ''' </summary>
    ''' <returns></returns>
    Public Function ReadSingle() As Single
        Dim result As Single
        Dim tBytes() As Byte

        SyncLock _Lock
            tBytes = _reader.ReadBytes(4)
            Array.Reverse(tBytes)
            result = BitConverter.ToSingle(tBytes, 0)
        End SyncLock

        Return result
    End Function

    Public Function ReadDouble() As Double
        Dim result As Double
        Dim tBytes() As Byte

        SyncLock _Lock
            tBytes = _reader.ReadBytes(8)
            Array.Reverse(tBytes)
            result = BitConverter.ToDouble(tBytes, 0)
        End SyncLock

        Return result
    End Function

    ''' <summary>
    ''' A Single whose two registers come low word first (CDAB), as some gauges send it: the bytes
    ''' C D A B give the value A B C D.
    ''' </summary>
    Public Function ReadSwappedSingle() As Single
        Dim tBytes() As Byte
        SyncLock _Lock
            tBytes = swapWords(_reader.ReadBytes(4))
        End SyncLock
        Return BitConverter.ToSingle(tBytes, 0)
    End Function

    ''' <summary>
    ''' A Double whose four registers come low word first: the words are taken in reverse order.
    ''' </summary>
    Public Function ReadSwappedDouble() As Double
        Dim tBytes() As Byte
        SyncLock _Lock
            tBytes = swapWords(_reader.ReadBytes(8))
        End SyncLock
        Return BitConverter.ToDouble(tBytes, 0)
    End Function

    ''' <summary>
    ''' Puts the 16-bit words of a low-word-first value in big-endian order, then in host order.
    ''' </summary>
    Private Shared Function swapWords(ByVal pBytes() As Byte) As Byte()
        Dim tBig(pBytes.Length - 1) As Byte
        Dim tWords As Integer = pBytes.Length \ 2
        For i As Integer = 0 To tWords - 1
            tBig(2 * (tWords - 1 - i)) = pBytes(2 * i)
            tBig(2 * (tWords - 1 - i) + 1) = pBytes(2 * i + 1)
        Next
        If BitConverter.IsLittleEndian Then Array.Reverse(tBig)
        Return tBig
    End Function

    Public Sub New(ByVal pStream As Stream)
        ' The encoding only affects char and string reads, and this class exposes none.
        Me._reader = New BinaryReader(pStream, Encoding.Default)
    End Sub

    ''' <summary>
    ''' The reader owns this MemoryStream and closes it on Dispose.
    ''' </summary>
    Public Sub New(ByVal pBytes() As Byte)
        Me.New(New MemoryStream(pBytes))
    End Sub

End Class
