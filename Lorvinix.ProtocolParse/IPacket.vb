Option Strict On
Imports Lorvinix.ShareModule

''' <summary>
''' 数据包的接口类
''' </summary>
Public Interface IPacket
    Inherits IDisposable

    ''' <summary>
    ''' 主要是字节形式
    ''' </summary>
    Property mBuffer As Byte()

    ''' <summary>
    ''' Typed as Object, so under Option Strict callers must cast it explicitly before using it
    ''' as a specific key type.
    ''' </summary>
    Property mCommandKey As Object


    ''' <summary>
    ''' 将数据转为字节形式
    ''' </summary>
    Function pack() As HandleResult

    ''' <summary>
    ''' 从Buffer接收自
    ''' </summary>
    Function parse(ByVal pFrame As Byte()) As HandleResult


    Property mImportant As Boolean

    ''' <summary>
    ''' 本命令的通道
    ''' </summary>
    Property mCommConfig As IComBaseConfig

    Property mTryCounter As Integer

    ''' <summary>
    ''' 是否是Proxy Command
    ''' </summary>
    Property mIsProxyCommand As Boolean

    ''' <summary>
    ''' 转为字符串
    ''' </summary>
    Function toHexString() As String

    ''' <summary>
    ''' 表示数据包处理的时间点
    ''' </summary>
    Property mIOTime As DateTime

End Interface

''' <summary>
''' 发送的命令数据包
''' </summary>
Public Interface IPacketRequest
    Inherits IPacket

    ''' <summary>
    ''' 命令参数
    ''' </summary>
    Property mCommandArgs As Byte()

    ''' <summary>
    ''' 命令返回数据包
    ''' </summary>
    Property mResponse As IPacketResponse

    ''' <summary>
    ''' pStrictMode defaults to False. Optional defaults are compiled into each caller, so
    ''' changing the default here needs callers to be rebuilt.
    ''' </summary>
    Function compareAnswer(ByVal pData As IPacketResponse, Optional ByVal pStrictMode As Boolean = False) As HandleResult

End Interface

''' <summary>
''' 返回结果
''' </summary>
Public Interface IPacketResponse
    Inherits IPacket

    ''' <summary>
    ''' 返回值
    ''' </summary>
    Property mResultValue As Byte()

    ''' <summary>
    ''' 对应的命令
    ''' </summary>
    Property mRequest As IPacketRequest

End Interface


''' <summary>
''' String格式的数据包
''' </summary>
Public Interface IPacketString
    Inherits IPacket

    ''' <summary>
    ''' string mBuffer
    ''' </summary>
    Property mBufferString As String


    ''' <summary>
    ''' Shadows hides the byte-array parse for callers that hold an IPacketString. Implementing
    ''' classes must still provide both parse overloads.
    ''' </summary>
    Shadows Function parse(ByVal pFrame As String) As HandleResult

End Interface

''' <summary>
''' String格式的命令数据包
''' </summary>
Public Interface IPacketStringRequest
    Inherits IPacketString

    ''' <summary>
    ''' 命令参数
    ''' </summary>
    Property mCommandArgs As String

    ''' <summary>
    ''' 命令返回数据包
    ''' </summary>
    Property mResponse As IPacketStringResponse

    ''' <summary>
    ''' This is separate from IPacketRequest.compareAnswer, since string requests do not inherit
    ''' IPacketRequest. Its optional default is also compiled into callers.
    ''' </summary>
    Function compareAnswer(ByVal pData As IPacketStringResponse, Optional ByVal pStrictMode As Boolean = False) As HandleResult


End Interface


''' <summary>
''' String格式的命令返回数据包
''' </summary>
Public Interface IPacketStringResponse
    Inherits IPacketString

    ''' <summary>
    ''' 返回值
    ''' </summary>
    Property mResultValue As String

    ''' <summary>
    ''' 对应的命令
    ''' </summary>
    Property mRequest As IPacketStringRequest

End Interface
