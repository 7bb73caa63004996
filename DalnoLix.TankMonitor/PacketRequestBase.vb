' Base for outgoing packets. Subclasses build their bytes into mRequestBuffer and decide through
' compareAnswer whether a response belongs to them. The remaining members render the buffer as hex
' or ASCII for display.
Imports System.Text

Public MustInherit Class PacketRequestBase
    Inherits PacketProtocolBase

#Region "Property: mResponse,mIsRemotingRequest"
    Public mResponse As PacketResponseBase
    Public mIsRemotingRequest As Boolean = False

    ''' <summary>
    ''' 用于记录初始化后在缓冲的命令
    ''' </summary>
    Public mRequestBuffer As New List(Of Byte)


    Public mRequestTime As Date = Nothing


#End Region

    Public MustOverride Function compareAnswer(ByVal pData As PacketResponseBase) As Boolean

    Public Function toRequestHexString() As String
        Return DalnoLix.ShareModule.WSBinaryAccess.binary2HexString(Me.mRequestBufferBytes)
    End Function

    ''' <summary>
    ''' ASCII decoding turns bytes above 127 into '?', so binary frames are clearer through
    ''' toRequestHexString.
    ''' </summary>
    Public Function toRequestString() As String
        Return System.Text.Encoding.ASCII.GetString(Me.mRequestBufferBytes)
    End Function

    ''' <summary>
    ''' Returns a new array on each access, so changes to it do not reach the buffer.
    ''' </summary>
    Public ReadOnly Property mRequestBufferBytes() As Byte()
        Get
            Return mRequestBuffer.ToArray()
        End Get
    End Property

#Region "请求需求后续处理"

    Public MustOverride Function createRequestBytes() As Byte()

#End Region

End Class
