''' <summary>
''' Root of all request and response packets. It holds the device addresses and retry count they
''' share, plus a 7-bit XOR checksum helper. It also supplies the dispose pattern, which subclasses
''' extend by overriding Dispose(Boolean) and chaining to it.
''' </summary>
Public MustInherit Class PacketProtocolBase
    Implements IDisposable

#Region "字段:mCIUAddress,mIsCIUCommand,mTryCounter,mGaugeAddress"
    Public mCIUAddress As Integer = 0


    Public mIsCIUCommand As Boolean = False
    Public mTryCounter As Integer = 0


    Protected _gaugeAddress As Integer = 0
    Public Overridable Property mGaugeAddress() As Integer
        Get
            Return _gaugeAddress
        End Get
        Set(ByVal Value As Integer)
            _gaugeAddress = Value
        End Set
    End Property
#End Region


    ''' <summary>
    ''' XORs every byte after the first, each masked to its low 7 bits: {any, &amp;H41, &amp;H42}
    ''' gives &amp;H03. An array of zero or one byte gives 0, and Nothing throws.
    ''' </summary>
    Public Shared Function getEnrafCRCCode(ByVal pCommandBytes() As Byte) As Byte
        Dim tCRC As Byte = 0
        For ZI As Integer = 1 To pCommandBytes.Length - 1
            tCRC = tCRC Xor Convert.ToByte(pCommandBytes(ZI) And &H7F)
        Next
        Return tCRC
    End Function

#Region " IDisposable Support "
    Private disposedValue As Boolean = False        ' 检测冗余的调用

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not disposedValue Then
            If disposing Then
                ' 在此添加用于释放资源的代码
            End If
            ' 在此设置大型字段为 null
        End If
        ' Set on every call, so each override that chains here ends in the same state.
        disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' 由 Visual Basic 添加，以正确实现可处置模式。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 不要更改此代码。请将清理代码放入以上 Dispose(disposing As Boolean)中。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#End Region

End Class
