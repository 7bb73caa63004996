''' <summary>
''' 仪表任务事件：任务类型、消息、消息状态，以及任务的返回值
''' </summary>
Public Class GaugeMissionEventArgs
    Inherits EventArgs

    Public mGaugeMission As EnumGaugeMission
    Public mInfo As String
    Public minfoStatus As EnumMessageStatus
    Public muserData As Object

    Public Sub New(ByVal pGaugeMission As EnumGaugeMission, ByVal pMessage As String, ByVal pMessageStatus As EnumMessageStatus, ByVal pUserData As Object)
        mGaugeMission = pGaugeMission
        mInfo = pMessage
        minfoStatus = pMessageStatus
        ' The value is kept untyped as given, so handlers cast it and must allow Nothing.
        muserData = pUserData
    End Sub
End Class

''' <summary>
''' 收到仪表数据事件
''' </summary>
Public Class GaugeValueReceivedEventArgs
    Inherits EventArgs

    Public mGaugeValueType As EnumGaugeValueType
    Public mValue As Object

    Public Sub New(ByVal pGaugeValueType As EnumGaugeValueType, ByVal pGaugeValue As Object)
        ' The value is untyped; a handler can only tell how to read it from mGaugeValueType.
        mGaugeValueType = pGaugeValueType
        mValue = pGaugeValue
    End Sub
End Class

''' <summary>
''' 已发送的命令没有收到应答
''' </summary>
Public Class ProtocolErrorDataEventArgs
    Inherits EventArgs

    Public mRequest As PacketRequestBase
    Public mException As Exception

    Public Sub New(ByVal pRequest As PacketRequestBase, ByVal pMessage As String)
        mRequest = pRequest
        ' Only the text survives: it is wrapped in a plain Exception that is never thrown, so
        ' mException carries no stack trace or inner exception.
        mException = New Exception(pMessage)
    End Sub
End Class
