' Wraps the native DogRead and DogWrite routines in Win32dll so the rest of the program can read
' and write strings, integers and doubles on the dongle. Each native routine is declared several
' times under different names through Alias, so the same entry point is marshalled with a
' different DogData type. The public wrappers take only the data and pass the instance's DogBytes
' and DogAddr fields, so set both before calling. Every wrapper returns the native integer code
' unchanged.
Imports System.Runtime.InteropServices
''' <summary>
''' 只支持ASCII 字符
''' </summary>
Public Class DogRainbow
    ''' <summary>
    ''' Byte count passed as the length argument of every wrapper call.
    ''' </summary>
    Public DogBytes As Integer = 0 'Default 0
    ''' <summary>
    ''' Offset on the dongle passed as the address argument of every wrapper call.
    ''' </summary>
    Public DogAddr As Integer = 1  'Default 1
    Public DogSN As Integer = 0    'Default 0
    Public RetCode As Integer = 0  'Return Code

#Region "Os Function"
    '读串函数,注册码字符串长度值不能小于8
    'DogBytes:字符串长度
    'DogAddr :字符串偏移地址 大于24
    'DogData :读出的注册码数据

    Declare Function DogRead_Str Lib "Win32dll" Alias "DogRead" _
                        (ByVal DogBytes As Integer, _
                        ByVal DogAddr As Integer, _
                        <MarshalAs(UnmanagedType.VBByRefStr)> ByRef DogData As String) As Integer

    ''' <summary>
    ''' Same native DogRead, but DogData is passed by reference as a 32-bit integer for the routine
    ''' to fill.
    ''' </summary>
    Declare Function DogRead_Long Lib "Win32dll" Alias "DogRead" _
                        (ByVal DogBytes As Integer, _
                        ByVal DogAddr As Integer, _
                        ByRef DogData As Integer) As Integer

    Declare Function DogRead_Double Lib "Win32dll" Alias "DogRead" _
                        (ByVal DogBytes As Integer, _
                        ByVal DogAddr As Integer, _
                        ByRef DogData As Double) As Integer

    ''' <summary>
    ''' Same signature as DogRead_Long and bound to the same native DogRead. Only the name differs.
    ''' </summary>
    Declare Function DogRead_SN Lib "Win32dll" Alias "DogRead" _
                        (ByVal DogBytes As Integer, _
                        ByVal DogAddr As Integer, _
                        ByRef DogData As Integer) As Integer

    '写串函数,当写的是一组数据时,第一个字符即是所写数据的长度(16>DogBytes:字符串长度值不能小于8
    'DogAddr :字符串偏移地址大于24
    'DogData :写入的注册码数据>0)
    '写串函数,注册码第一位是串的长度值,所以长度值不能小于8
    'DogBytes:字符串长度值不能小于8
    'DogAddr :字符串偏移地址大于24
    'DogData :写入的注册码数据
    Declare Function DogWrite_Str Lib "Win32dll" Alias "DogWrite" _
                    (ByVal DogBytes As Integer, _
                    ByVal DogAddr As Integer, _
                    <MarshalAs(UnmanagedType.VBByRefStr)> ByRef DogData As String) As Integer

    ''' <summary>
    ''' Native DogWrite with a 32-bit integer passed by reference as the source buffer.
    ''' </summary>
    Declare Function DogWrite_Long Lib "Win32dll" Alias "DogWrite" _
                    (ByVal DogBytes As Integer, _
                    ByVal DogAddr As Integer, _
                    ByRef DogData As Integer) As Integer

    Declare Function DogWrite_Double Lib "Win32dll" Alias "DogWrite" _
                    (ByVal DogBytes As Integer, _
                    ByVal DogAddr As Integer, _
                    ByRef DogData As Double) As Integer

#End Region
#Region "Reader"

    ''' <summary>
    ''' The three-argument call resolves to the Declare overload, not to this method, so there is no
    ''' recursion. It uses the current field values.
    ''' </summary>
    Public Function DogRead_Str(ByRef DogData As String) As Integer
        Return DogRead_Str(DogBytes, DogAddr, DogData)
    End Function
    Public Function DogRead_Long(ByRef DogData As Integer) As Integer
        Return DogRead_Long(DogBytes, DogAddr, DogData)
    End Function
    Public Function DogRead_Double(ByRef DogData As Double) As Integer
        Return DogRead_Double(DogBytes, DogAddr, DogData)
    End Function
    Public Function DogRead_SN(ByRef DogData As Integer) As Integer
        Return DogRead_SN(DogBytes, DogAddr, DogData)
    End Function
#End Region
#Region "Writer"
    ''' <summary>
    ''' DogData is taken ByVal here, so the VBByRefStr marshalling works on this local copy and the
    ''' caller's string stays unchanged.
    ''' </summary>
    Public Function DogWrite_Str(ByVal DogData As String) As Integer
        Return DogWrite_Str(DogBytes, DogAddr, DogData)
    End Function
    Public Function DogWrite_Long(ByRef DogData As Integer) As Integer
        Return DogWrite_Long(DogBytes, DogAddr, DogData)
    End Function
    Public Function DogWrite_Double(ByRef DogData As Double) As Integer
        Return DogWrite_Double(DogBytes, DogAddr, DogData)
    End Function
#End Region
End Class
