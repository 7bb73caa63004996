''' <summary>
''' 通讯协议数据类获取到一条完整的回应指令实体
''' </summary>
Public Class ProtocolDataEventArgs
    Inherits System.EventArgs

    Public mCommandData As PacketEnrafResponse              '命令实体数据
    ''' <summary>
    ''' The constructor leaves this Nothing; it holds a value only if the raiser assigns one
    ''' afterwards.
    ''' </summary>
    Public mException As Exception

#Region "构造函数:New(pCommandData)"
    Public Sub New(ByVal pCommandData As PacketEnrafResponse)
        mCommandData = pCommandData
    End Sub

#End Region

End Class
