''' <summary>
''' Builds Enraf request packets for a gauge and hands each one to the protocol layer while holding
''' the write lock of the shared request object. The string overload of request maps two-letter
''' codes onto the requestA to requestX helpers, and any other code becomes a Z command. Each helper
''' constructs a PacketEnrafRequest and routes it through request(pData). That overload stores the
''' packet as the request object's waiting command and then calls sendWaitCommand, so both
''' constructor arguments are needed on every send.
''' </summary>
Public Class EnrafProtocolRequesAdapter
    Dim _RequestObject As IProtocolRequest
    Dim _Protocol As ProtocolBase
    Public ReadOnly Property mRequestObject() As IProtocolRequest
        Get
            Return _RequestObject
        End Get
    End Property

    ''' <summary>
    ''' 上层CIU节点请求设备中Gauge的命令函数
    ''' 
    ''' </summary>
    ''' <param name="pGauge">发送请求的Gauge对象</param>
    ''' <param name="pRequestString">命令字符串</param>
    ''' <param name="pImportant">是否为重要命令</param>
    ''' <returns>对应的发送Packet对象信息</returns>
    ''' <remarks></remarks>
    Public Function request(ByVal pGauge As GaugeEnraf, ByVal pRequestString As String, ByVal pImportant As Boolean) As PacketEnrafRequest
        ' Matching uses the upper-cased code, so "ba" also selects requestA, but Case Else passes
        ' the string unchanged; for example "3a" becomes a Z packet with mZCommand "3a", which is
        ' upper-cased only when the frame text is built.
        Select Case pRequestString.ToUpper
            Case "BA"
                Return requestA(pGauge, pImportant)
            Case "BB"
                Return requestB(pGauge, pImportant)
            Case "BC"
                Return requestC(pGauge, pImportant)
            Case "BD"
                Return requestD(pGauge, pImportant)
            Case "BE"
                Return requestE(pGauge, pImportant)
            Case "BF"
                Return requestF(pGauge, pImportant)
            Case "BL"
                Return requestL(pGauge, pImportant)
            Case "BM"
                Return requestM(pGauge, pImportant)
            Case "BX"
                Return requestX(pGauge, pImportant)
            Case Else
                Return requestZ(pGauge, pRequestString, pImportant)
        End Select
    End Function

    ''' <summary>
    ''' 发送Enraf命令请求，将更新上层保存的命令队列信息
    ''' </summary>
    ''' <param name="pData">需要请求的命令数据对象</param>
    ''' <returns>请求的命令数据对象</returns>
    ''' <remarks></remarks>
    Public Function request(ByVal pData As PacketEnrafRequest) As PacketEnrafRequest
        Try
            ' The lock is taken outside the inner Try so that ReleaseWriterLock runs only after a
            ' successful acquisition; the 1000 ms timeout bounds how long a caller waits for a
            ' busy lock.
            mRequestObject.mRWLockWaitCommand.AcquireWriterLock(1000)
            Try
                ' Storing the waiting command and sending it happen under one write lock, so code
                ' that takes the same lock cannot swap mWaitCommandQueue between the assignment
                ' and sendWaitCommand.
                mRequestObject.mWaitCommandQueue = pData
                _Protocol.sendWaitCommand(mRequestObject)
                Return pData
            Finally
                mRequestObject.mRWLockWaitCommand.ReleaseWriterLock()
            End Try
        Catch ex As ApplicationException
            ' Only an ApplicationException is rewrapped, with the original kept as the inner
            ' exception; other exception types propagate unchanged.
            Throw New Exception("请求设备命令时出错。", ex)
        End Try
    End Function

    ''' <summary>
    ''' Uses isEqual, so it is True only when CIU address, gauge address, instrument type, record
    ''' type and Z command all match the stored waiting command.
    ''' </summary>
    Private Function checkRepeatCommand(ByVal pData As PacketEnrafRequest) As Boolean
        If pData.isEqual(mRequestObject.mWaitCommandQueue) Then
            Return True
        End If
        Return False
    End Function

    Public Function requestZ3A(ByVal pGauge As GaugeEnraf, ByVal pImportant As Boolean) As PacketEnrafRequest
        Return requestZ(pGauge, "3A", pImportant)
    End Function

#Region "Enraf Standard Command "
    Public Function requestA(ByVal pGauge As GaugeEnraf, ByVal pImportant As Boolean) As PacketEnrafRequest
        ' ChrW(65) gives record type 'A', and the sibling helpers differ only in this code (88
        ' gives 'X'); the instrument type keeps its default 'B'.
        Return request(New PacketEnrafRequest(pGauge.mContextProtocol, pGauge, 65, pImportant))
    End Function

    Public Function requestB(ByVal pGauge As GaugeEnraf, ByVal pImportant As Boolean) As PacketEnrafRequest
        Return request(New PacketEnrafRequest(pGauge.mContextProtocol, pGauge, 66, pImportant))
    End Function

    Public Function requestC(ByVal pGauge As GaugeEnraf, ByVal pImportant As Boolean) As PacketEnrafRequest
        Return request(New PacketEnrafRequest(pGauge.mContextProtocol, pGauge, 67, pImportant))
    End Function

    Public Function requestD(ByVal pGauge As GaugeEnraf, ByVal pImportant As Boolean) As PacketEnrafRequest
        Return request(New PacketEnrafRequest(pGauge.mContextProtocol, pGauge, 68, pImportant))
    End Function

    Public Function requestE(ByVal pGauge As GaugeEnraf, ByVal pImportant As Boolean) As PacketEnrafRequest
        Return request(New PacketEnrafRequest(pGauge.mContextProtocol, pGauge, 69, pImportant))
    End Function

    Public Function requestF(ByVal pGauge As GaugeEnraf, ByVal pImportant As Boolean) As PacketEnrafRequest
        Return request(New PacketEnrafRequest(pGauge.mContextProtocol, pGauge, 70, pImportant))
    End Function

    Public Function requestL(ByVal pGauge As GaugeEnraf, ByVal pImportant As Boolean) As PacketEnrafRequest
        Return request(New PacketEnrafRequest(pGauge.mContextProtocol, pGauge, 76, pImportant))
    End Function

    Public Function requestM(ByVal pGauge As GaugeEnraf, ByVal pImportant As Boolean) As PacketEnrafRequest
        Return request(New PacketEnrafRequest(pGauge.mContextProtocol, pGauge, 77, pImportant))
    End Function

    Public Function requestX(ByVal pGauge As GaugeEnraf, ByVal pImportant As Boolean) As PacketEnrafRequest
        Return request(New PacketEnrafRequest(pGauge.mContextProtocol, pGauge, 88, pImportant))
    End Function

    Public Function requestZ(ByVal pGauge As GaugeEnraf, ByVal pZCommand As String, ByVal pImportant As Boolean) As PacketEnrafRequest
        Return request(New PacketEnrafRequest(pGauge.mContextProtocol, pGauge, pZCommand, pImportant))
    End Function
#End Region

    Public Sub New(ByVal pRequestObject As IProtocolRequest, ByVal pProtocol As ProtocolBase)
        ' Rejects a missing argument up front because request(pData) dereferences both fields on
        ' every send.
        If pRequestObject Is Nothing OrElse pProtocol Is Nothing Then
            Throw New ArgumentNullException("EnrafReuestProtocol的New方法的参数为Null.")
        End If
        _RequestObject = pRequestObject
        _Protocol = pProtocol
    End Sub
End Class
