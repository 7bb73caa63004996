' Collects the bytes of an outgoing Modbus frame in a growable list. Overloads append a single
' byte, a signed or unsigned 16-bit value converted by ModbusBinaryConverter, a whole array, or a
' bounded slice of an array. The result is read back as a byte array or as a hex string. The
' address, command, range, exception code, values and ASCII flag fields are only stored here.
Imports System.Collections.Generic
Imports System.Linq
Imports System.Text

Public Class FrameModbusBase

    Public mAddress As Byte

    '''<summary>将要发送的数据放到这个列表里
    '''</summary>
    Public mBuffer As List(Of Byte) = New List(Of Byte)
    Public mCmd As Byte

    '''<summary>访问换能器的起止号
    '''</summary>
    Public mBegin As Int16
    Public mEnd As Int16
    '''<summary>异常码
    '''</summary>
    Public mExceptionCode As Byte

    '''<summary>
    '''整型数
    '''当初这里用的object
    '''</summary>
    Public mValues As ArrayList = New ArrayList

    ''' <summary>
    ''' 是不是ascii
    ''' </summary>
    Public mIsASCII As Boolean = False
#Region "添加字节"

    Public Sub addBuffer(ByVal pByte As Byte)
        Me.mBuffer.Add(pByte)
    End Sub

    Public Sub addBuffer(ByVal pUInt16 As UInt16)
        Dim vBytes As Byte() = ModbusBinaryConverter.getBytes(pUInt16)
        Me.addBuffer(vBytes)
    End Sub

    Public Sub addBuffer(ByVal pInt16 As Int16)
        Dim vBytes As Byte() = ModbusBinaryConverter.getBytes(pInt16)
        Me.addBuffer(vBytes)
    End Sub

    Public Sub addBuffer(ByVal pBytes As Byte())
        Me.mBuffer.AddRange(pBytes)
    End Sub

    ''' <summary>
    ''' The offset must lie inside the array or an AlertException is thrown. A size running past the
    ''' end is cut short, so with a 4-byte array, offset 2 and size 5, only indices 2 and 3 are
    ''' appended.
    ''' </summary>
    Public Sub addBuffer(ByVal pBytes As Byte(), ByVal pOffset As UInt32, ByVal pSize As Byte)
        If (pOffset >= pBytes.Length) Then
            Throw New AlertException("添加字节流时，偏移量超出范围")
        End If
        For i As Int32 = pOffset To pOffset + pSize - 1
            If (i >= pBytes.Length) Then
                Exit For
            End If
            Me.addBuffer(pBytes(i))
        Next
    End Sub
#End Region

    '''<summary>获取要发送的数据
    '''</summary>
    Public Function getBuffer() As Byte()
        ' ToArray returns a copy, so later appends do not change an array already returned.
        Return mBuffer.ToArray()
    End Function

    '''<summary>获取要发送的数据,16进制的表示方式,循环打印出来看的
    '''</summary>
    Public Function toX2String() As String
        Return WSBinaryAccess.binary2HexString(mBuffer.ToArray())
    End Function

End Class
