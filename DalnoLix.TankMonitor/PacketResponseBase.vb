' Base for incoming packets. Subclasses implement parse. Assigning mResponseBuffer also caches the
' buffer's ASCII text, which mResponseString and ToString return.
Imports System.Text

Public MustInherit Class PacketResponseBase
    Inherits PacketProtocolBase

#Region "字段:mRequest,mResponseBuffer,  mResponseBufferBytes,mResponseString"
    Public mRequest As PacketRequestBase
    Private _responseBuffer As List(Of Byte)
    Public Property mResponseBuffer() As List(Of Byte)
        Get
            Return _responseBuffer
        End Get
        Set(ByVal Value As List(Of Byte))
            _responseBuffer = Value
            ' Assigning Nothing throws here on Count. An empty list caches an empty string.
            If _responseBuffer.Count > 0 Then
                _ResponseString = Encoding.ASCII.GetString(_responseBuffer.ToArray())
            Else
                _ResponseString = String.Empty
            End If
        End Set
    End Property

    ''' <summary>
    ''' Throws if the buffer was never assigned; otherwise it returns a fresh copy.
    ''' </summary>
    Public ReadOnly Property mResponseBufferBytes() As Byte()
        Get
            Return mResponseBuffer.ToArray()
        End Get
    End Property

    ''' <summary>
    ''' 用于记录收到的ASCII字符串
    ''' </summary>
    Private _ResponseString As String
    Public ReadOnly Property mResponseString() As String
        Get
            Return _ResponseString
        End Get
    End Property

    ''' <summary>
    ''' Returns Nothing until mResponseBuffer has been assigned.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return _ResponseString
    End Function

    Public Function toResponseHexString() As String
        Return DalnoLix.ShareModule.WSBinaryAccess.binary2HexString(mResponseBuffer.ToArray)
    End Function
#End Region

#Region "解析及后续处理"

    Public MustOverride Function parse(ByVal pBytes As List(Of Byte)) As Boolean

#End Region

End Class
