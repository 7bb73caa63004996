''' <summary>
''' Converts between .NET primitives and big-endian byte arrays. The Array.Reverse calls assume a
''' little-endian host, where BitConverter puts the low byte first.
''' </summary>
Public Class ModbusBinaryConverter

#Region " byte->基础类型 "
    ''' <summary>
    ''' bool类型BIG-Endian转字节数组
    ''' </summary>
    ''' <param name="pBoolean"></param>
    ''' <returns></returns>
    Public Shared Function getBytes(ByVal pBoolean As Boolean) As Byte()
        Dim tBytes() As Byte
        tBytes = BitConverter.GetBytes(pBoolean)
        ' BitConverter yields one byte for a Boolean, so the reverse does nothing and True gives
        ' {1}.
        Array.Reverse(tBytes)
        Return tBytes
    End Function

    ''' <summary>
    ''' Byte类型BIG-Endian转字节数组
    ''' </summary>
    ''' <param name="pByte"></param>
    ''' <returns></returns>
    Public Shared Function getBytes(ByVal pByte As Byte) As Byte()
        Dim tByte(0) As Byte
        tByte(0) = pByte
        Return tByte
    End Function

    ''' <summary>
    ''' 静态方法实现: Int16类型BIG-Endian转字节数组
    ''' </summary>
    ''' <param name="pInt16"></param>
    ''' <returns></returns>
    Public Shared Function getBytes(ByVal pInt16 As Int16) As Byte()
        Dim tBytes() As Byte
        tBytes = BitConverter.GetBytes(pInt16)
        ' Example: 258 (0x0102) becomes {01, 02}.
        Array.Reverse(tBytes)
        Return tBytes
    End Function

    ''' <summary>
    ''' 静态方法实现: UInt16类型BIG-Endian转字节数组
    ''' </summary>
    ''' <param name="pUInt16"></param>
    ''' <returns></returns>
    Public Shared Function getBytes(ByVal pUInt16 As UInt16) As Byte()
        Dim tBytes() As Byte
        tBytes = BitConverter.GetBytes(pUInt16)
        Array.Reverse(tBytes)
        Return tBytes
    End Function

    ''' <summary>
    ''' Single类型BIG-Endian转字节数组
    ''' </summary>
    ''' <param name="pSingle"></param>
    ''' <returns></returns>
    Public Shared Function getBytes(ByVal pSingle As Single) As Byte()
        Dim tBytes() As Byte
        tBytes = BitConverter.GetBytes(pSingle)
        ' IEEE 754 single, high byte first: 1.0 becomes {3F, 80, 00, 00}.
        Array.Reverse(tBytes)
        Return tBytes
    End Function

    Public Shared Function getBytes(ByVal pDouble As Double) As Byte()
        Dim tBytes() As Byte
        tBytes = BitConverter.GetBytes(pDouble)
        Array.Reverse(tBytes)
        Return tBytes
    End Function

    ''' <summary>
    ''' 静态方法实现: Int32类型BIG-Endian转字节数组
    ''' </summary>
    ''' <param name="pInt32"></param>
    ''' <returns></returns>
    Public Shared Function getBytes(ByVal pInt32 As Integer) As Byte()
        Dim tBytes() As Byte
        tBytes = BitConverter.GetBytes(pInt32)
        ' An Integer argument binds to this overload and yields 4 bytes, so 258 becomes {00, 00,
        ' 01, 02}. Cast to Int16 to get a single 16-bit register.
        Array.Reverse(tBytes)
        Return tBytes
    End Function

    ''' <summary>
    ''' 静态方法实现: UInt32类型BIG-Endian转字节数组
    ''' </summary>
    ''' <param name="pUInt32"></param>
    ''' <returns></returns>
    Public Shared Function getBytes(ByVal pUInt32 As UInt32) As Byte()
        Dim tBytes() As Byte
        tBytes = BitConverter.GetBytes(pUInt32)
        Array.Reverse(tBytes)
        Return tBytes
    End Function

    ''' <summary>
    ''' 静态方法实现: Int64类型BIG-Endian转字节数组
    ''' </summary>
    ''' <param name="pInt64"></param>
    ''' <returns></returns>
    Public Shared Function getBytes(ByVal pInt64 As Int64) As Byte()
        Dim tBytes() As Byte
        tBytes = BitConverter.GetBytes(pInt64)
        Array.Reverse(tBytes)
        Return tBytes
    End Function

    ''' <summary>
    ''' 静态方法实现: UInt64类型BIG-Endian转字节数组
    ''' </summary>
    ''' <param name="pUInt64"></param>
    ''' <returns></returns>
    Public Shared Function getBytes(ByVal pUInt64 As UInt64) As Byte()
        Dim tBytes() As Byte
        tBytes = BitConverter.GetBytes(pUInt64)
        Array.Reverse(tBytes)
        Return tBytes
    End Function

    ''' <summary>
    ''' The float forms the Modbus output (DalnoLix.TankMonitorFacade) writes: high register first, or with the 16-bit
    ''' registers in reverse order (1.0 as a swapped single is {00, 00, 3F, 80}).
    ''' </summary>
    Public Shared Function getSingleBytes(ByVal pSingle As Single) As Byte()
        Return getBytes(pSingle)
    End Function

    Public Shared Function getDoubleBytes(ByVal pDouble As Double) As Byte()
        Return getBytes(pDouble)
    End Function

    Public Shared Function getSwappedSingleBytes(ByVal pSingle As Single) As Byte()
        Return swapRegisters(getBytes(pSingle))
    End Function

    Public Shared Function getSwappedDoubleBytes(ByVal pDouble As Double) As Byte()
        Return swapRegisters(getBytes(pDouble))
    End Function

    Private Shared Function swapRegisters(ByVal pBytes() As Byte) As Byte()
        Dim tBytes(pBytes.Length - 1) As Byte
        For i As Integer = 0 To pBytes.Length - 2 Step 2
            tBytes(pBytes.Length - 2 - i) = pBytes(i)
            tBytes(pBytes.Length - 1 - i) = pBytes(i + 1)
        Next
        Return tBytes
    End Function

#End Region


#Region " bytes->基础类型 "

    ''' <summary>
    ''' 字节数组BIG-Endian转INT16
    ''' </summary>
    ''' <param name="pByte"></param>
    ''' <param name="pStart"></param>
    ''' <returns></returns>
    Public Shared Function ToInt16(ByVal pByte() As Byte, ByVal pStart As Integer) As Int16
        Dim tBytes(1) As Byte
        ' The copy keeps the caller's array from being reversed in place. pByte(pStart) is taken
        ' as the high byte, and the call throws if fewer than 2 bytes follow pStart.
        Array.Copy(pByte, pStart, tBytes, 0, 2)
        Array.Reverse(tBytes)
        Return BitConverter.ToInt16(tBytes, 0)
    End Function

#End Region
End Class
