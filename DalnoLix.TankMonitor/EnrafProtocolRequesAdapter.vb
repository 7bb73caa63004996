' Turns gauge command codes into PacketEnrafRequest packets and appends them to the wait-command
' queue of the IProtocolRequest object given to the constructor. Command strings go through
' request(gauge, string), which sends the fixed codes BA to BX to typed builders and treats any
' other text as a Z command; the many named helpers only fix that Z text. Every path ends in
' request(packet), which holds the shared queue's write lock while enqueuing, so callers on
' different threads are serialized by that lock. Packets are only queued here; nothing in this
' class sends them.
Imports Lorvinix.ShareModuleV200

Public Class EnrafProtocolRequesAdapter
#Region "****方法，简化协议请求方法****"
    ''' <summary>
    ''' 顺序下发命令列表。
    '''主线程调用；异步操作。
    ''' </summary>
    Public Function requestList(ByVal pGauge As DalnoLix.TankMonitor.GaugeEnraf,
                                ByVal pRequestList As List(Of String)) As HandleResult
        ' A null gauge or a missing or empty list returns a failure result before anything is
        ' queued.
        If pGauge Is Nothing Then
            Return HandleResult.createNotOKResult(EMHandleResult.handleFail, "罐对像为空")
        ElseIf pRequestList Is Nothing OrElse pRequestList.Count <= 0 Then
            Return HandleResult.createNotOKResult(EMHandleResult.handleFail, "命令列表为空")
        End If

        ' Commands are queued one after another in list order. Each request's return value is
        ' ignored; a queue lock timeout throws out of this loop instead of returning a result.
        For Each itRequest As String In pRequestList
            request(pGauge, itRequest)
        Next

        ' Success means each command was put in the queue, not that any gauge has answered.
        Return HandleResult.mOKResult
    End Function

    Public Function request(ByVal pGauge As GaugeEnraf, ByVal pRequestString As String) As PacketEnrafRequest
        ' Only the fixed codes are matched case-insensitively: "ba" goes to requestA, but
        ' unmatched text such as "i3" reaches requestZ in its original case. A null command string
        ' throws here because ToUpper is called on it.
        Select Case pRequestString.ToUpper
            Case "BA"
                Return requestA(pGauge)
            Case "BB"
                Return requestB(pGauge)
            Case "BC"
                Return requestC(pGauge)
            Case "BD"
                Return requestD(pGauge)
            Case "BE"
                Return requestE(pGauge)
            Case "BF"
                Return requestF(pGauge)
            Case "BL"
                Return requestL(pGauge)
            Case "BM"
                Return requestM(pGauge)
            Case "BX"
                Return requestX(pGauge)
            Case Else
                ' Any other text becomes a Z command as it stands, including an empty string or a
                ' code such as "I3".
                Return requestZ(pGauge, pRequestString)
        End Select
    End Function

    Public Function request(ByVal pData As PacketEnrafRequest) As PacketEnrafRequest
        Try
            ' Waits up to 3000 ms for the write lock. If it is not obtained, nothing is queued and
            ' the timeout is logged and reported as an exception.
            If mRequestObject.mRWLockWaitCommand.TryEnterWriteLock(3000) Then
                ' The inner Try makes sure the write lock is released even if Enqueue throws, and
                ' the returned packet is the same object that was queued.
                Try
                    mRequestObject.mWaitCommandQueue.Enqueue(pData)
                    Return pData
                Finally
                    mRequestObject.mRWLockWaitCommand.ExitWriteLock()
                End Try
            End If
            ' Reached only when TryEnterWriteLock returned False; the ApplicationException is used
            ' to route control into the Catch below.
            Throw New ApplicationException("mRWLockWaitCommand")
        Catch ex As ApplicationException
            ' Only ApplicationException is caught, so other exceptions from the queue pass up
            ' unwrapped; callers get a general Exception whose InnerException is the timeout
            ' exception.
            MyHub.mBase.mDebugLog.writerTrace(mRequestObject.mAddress & "的命令队列锁超时。", "mRWLockWaitCommand")
            Throw New Exception("请求设备命令时出错。", ex)
        End Try
    End Function

    ''' <summary>
    ''' Scans the wait queue in order without removing anything and returns True at the first packet
    ''' for which pData.isEqual holds; an empty queue or no match gives False.
    ''' </summary>
    Private Function checkRepeatCommand(ByVal pData As PacketEnrafRequest) As Boolean
        Dim mEnumerator As IEnumerator(Of DalnoLix.Entity.PacketRequestBase) = mRequestObject.mWaitCommandQueue.GetEnumerator

        Do While mEnumerator.MoveNext
            If pData.isEqual(mEnumerator.Current) Then
                Return True
            End If
        Loop

        Return False
    End Function

#Region "****RX系列命令****"
    ''' <summary>
    ''' Queues the same I3 command as requestMeasureI3.
    ''' </summary>
    Public Function requestMeasureWater(ByVal pGauge As GaugeEnraf) As PacketEnrafRequest
        Return requestMeasureI3(pGauge)
    End Function

    ''' <summary>
    ''' Queues the same I1 command as requestMeasureI1.
    ''' </summary>
    Public Function requestStopMeasure(ByVal pGauge As GaugeEnraf) As PacketEnrafRequest
        Return requestZ(pGauge, "I1")
    End Function

    Public Function requestMeasureI3(ByVal pGauge As GaugeEnraf) As PacketEnrafRequest
        Return requestZ(pGauge, "I3")
    End Function

    Public Function requestMeasureI1(ByVal pGauge As GaugeEnraf) As PacketEnrafRequest
        Return requestZ(pGauge, "I1")
    End Function

    Public Function requestMeasureUN(ByVal pGauge As GaugeEnraf) As PacketEnrafRequest
        Return requestZ(pGauge, "UN")
    End Function

    Public Function requestMeasureRS(ByVal pGauge As GaugeEnraf) As PacketEnrafRequest
        Return requestZ(pGauge, "RS")
    End Function

    Public Function requestMeasureTP(ByVal pGauge As GaugeEnraf) As PacketEnrafRequest
        Return requestZ(pGauge, "TP")
    End Function

    Public Function requestMeasureSC(ByVal pGauge As GaugeEnraf) As PacketEnrafRequest
        Return requestZ(pGauge, "SC")
    End Function

    Public Function requestMeasureAG(ByVal pGauge As GaugeEnraf) As PacketEnrafRequest
        Return requestZ(pGauge, "AG")
    End Function

    Public Function requestMeasureAP(ByVal pGauge As GaugeEnraf) As PacketEnrafRequest
        Return requestZ(pGauge, "AP")
    End Function

    Public Function requestMeasureMO(ByVal pGauge As GaugeEnraf) As PacketEnrafRequest
        Return requestZ(pGauge, "MO")
    End Function

    Public Function requestMeasureMK(ByVal pGauge As GaugeEnraf) As PacketEnrafRequest
        Return requestZ(pGauge, "MK")
    End Function

    Public Function requestMeasureMI(ByVal pGauge As GaugeEnraf) As PacketEnrafRequest
        Return requestZ(pGauge, "MI")
    End Function

    ''' <summary>
    ''' The index is appended as one decimal digit, e.g. 7 gives "R7"; an index outside 0 to 9
    ''' throws before anything is queued.
    ''' </summary>
    Public Function requestMeasureRX(ByVal pGauge As GaugeEnraf, ByVal pIndex As Integer) As PacketEnrafRequest
        If pIndex < 0 OrElse pIndex > 9 Then
            Throw New Exception("索引超出RX命令的正常顺序，应该为0-9")
        End If
        Return requestZ(pGauge, "R" & pIndex)
    End Function

    ''' <summary>
    ''' Same rule as RX with prefix D, e.g. 3 gives "D3".
    ''' </summary>
    Public Function requestMeasureDX(ByVal pGauge As GaugeEnraf, ByVal pIndex As Integer) As PacketEnrafRequest
        If pIndex < 0 OrElse pIndex > 9 Then
            Throw New Exception("索引超出DX命令的正常顺序，应该为0-9")
        End If
        Return requestZ(pGauge, "D" & pIndex)
    End Function

    ''' <summary>
    ''' Hex turns the index into a single uppercase hex digit so the code stays two characters long,
    ''' e.g. 10 gives "UA" and 15 gives "UF".
    ''' </summary>
    Public Function requestMeasureUX(ByVal pGauge As GaugeEnraf, ByVal pIndex As Integer) As PacketEnrafRequest
        If pIndex < 0 OrElse pIndex > 15 Then
            Throw New Exception("索引超出UX命令的正常顺序，应该为0-15")
        End If
        Return requestZ(pGauge, "U" & Hex(pIndex))
    End Function

    ''' <summary>
    ''' Only 1 to 3 is accepted, and Hex in that range equals the decimal digit, e.g. 2 gives "P2".
    ''' </summary>
    Public Function requestMeasurePX(ByVal pGauge As GaugeEnraf, ByVal pIndex As Integer) As PacketEnrafRequest
        If pIndex < 1 OrElse pIndex > 3 Then
            Throw New Exception("索引超出PX命令的正常顺序，应该为1-3")
        End If
        Return requestZ(pGauge, "P" & Hex(pIndex))
    End Function

    ''' <summary>
    ''' Same hex rule as UX, e.g. 12 gives "VC".
    ''' </summary>
    Public Function requestMeasureVX(ByVal pGauge As GaugeEnraf, ByVal pIndex As Integer) As PacketEnrafRequest
        If pIndex < 0 OrElse pIndex > 15 Then
            Throw New Exception("索引超出VX命令的正常顺序，应该为0-15")
        End If
        Return requestZ(pGauge, "V" & Hex(pIndex))
    End Function
#End Region

#Region "****ZL系列命令****"
    ''' <summary>
    ''' These helpers, like the RX ones, only supply the text for the Z packet constructor, and each
    ''' queues one packet.
    ''' </summary>
    Public Function requestZES(ByVal pGauge As GaugeEnraf) As PacketEnrafRequest
        Return requestZ(pGauge, "ES")
    End Function

    Public Function requestZ3A(ByVal pGauge As GaugeEnraf) As PacketEnrafRequest
        Return requestZ(pGauge, "3A")
    End Function

    ''' <summary>
    ''' 功能：压力补偿
    ''' 示例：ZELP1.0=FFFFF.3=+000345678p = +345.678mbar
    ''' 排放=+119200162
    ''' 示例：ZELP11=+000344999=+344.999mbar
    ''' </summary>
    Public Function requestZEP(ByVal pGauge As GaugeEnraf) As PacketEnrafRequest
        Return requestZ(pGauge, "EP")
    End Function

    ''' <summary>
    ''' 测试CBM网络中的数据输入。
    ''' 功能：发送：ZE？  回复：ZE？=+000400012=600.12mbar
    ''' </summary>
    Public Function requestZEM(ByVal pGauge As GaugeEnraf) As PacketEnrafRequest
        Return requestZ(pGauge, "EM")
    End Function

    Public Function requestZEH(ByVal pGauge As GaugeEnraf) As PacketEnrafRequest
        Return requestZ(pGauge, "EH")
    End Function

    ''' <summary>
    ''' 用命令qB回读"et"或"st"。
    ''' 示例：发送：ZEE.0.3=45.45 返回：ST
    ''' 其中第一个参数表示表罐，第二个参数表示温度点。第三个参数:1=打开补偿；0=关闭补偿
    ''' </summary>
    Public Function requestZEE(ByVal pGauge As GaugeEnraf) As PacketEnrafRequest
        ' The parameters are fixed in the text, so this method cannot select another tank or point
        ' or change the last value.
        Return requestZ(pGauge, "EE.0.1")
    End Function

    ''' <summary>
    ''' 返回示例：ZELP1=+000344999=+344.999mbar
    ''' </summary>
    Public Function requestZLP(ByVal pGauge As GaugeEnraf) As PacketEnrafRequest
        Return requestZ(pGauge, "LP")
    End Function
#End Region

    ''' <summary>
    ''' requestA to requestX all build a typed packet from the gauge's mContextProtocol. A null
    ''' gauge throws here when that member is read, because only requestList checks for it.
    ''' </summary>
    Public Function requestA(ByVal pGauge As GaugeEnraf) As PacketEnrafRequest
        Return request(New PacketEnrafRequest(pGauge.mContextProtocol, pGauge, PacketEnrafRequest.ECommandType.A))
    End Function

    Public Function requestB(ByVal pGauge As GaugeEnraf) As PacketEnrafRequest
        Return request(New PacketEnrafRequest(pGauge.mContextProtocol, pGauge, PacketEnrafRequest.ECommandType.B))
    End Function

    Public Function requestC(ByVal pGauge As GaugeEnraf) As PacketEnrafRequest
        Return request(New PacketEnrafRequest(pGauge.mContextProtocol, pGauge, PacketEnrafRequest.ECommandType.C))
    End Function

    Public Function requestD(ByVal pGauge As GaugeEnraf) As PacketEnrafRequest
        Return request(New PacketEnrafRequest(pGauge.mContextProtocol, pGauge, PacketEnrafRequest.ECommandType.D))
    End Function

    Public Function requestE(ByVal pGauge As GaugeEnraf) As PacketEnrafRequest
        Return request(New PacketEnrafRequest(pGauge.mContextProtocol, pGauge, PacketEnrafRequest.ECommandType.E))
    End Function

    Public Function requestF(ByVal pGauge As GaugeEnraf) As PacketEnrafRequest
        Return request(New PacketEnrafRequest(pGauge.mContextProtocol, pGauge, PacketEnrafRequest.ECommandType.F))
    End Function

    Public Function requestL(ByVal pGauge As GaugeEnraf) As PacketEnrafRequest
        Return request(New PacketEnrafRequest(pGauge.mContextProtocol, pGauge, PacketEnrafRequest.ECommandType.L))
    End Function

    Public Function requestM(ByVal pGauge As GaugeEnraf) As PacketEnrafRequest
        Return request(New PacketEnrafRequest(pGauge.mContextProtocol, pGauge, PacketEnrafRequest.ECommandType.M))
    End Function

    Public Function requestX(ByVal pGauge As GaugeEnraf) As PacketEnrafRequest
        Return request(New PacketEnrafRequest(pGauge.mContextProtocol, pGauge, PacketEnrafRequest.ECommandType.X))
    End Function

    ''' <summary>
    ''' The free-form command text goes into the packet through the constructor overload that takes
    ''' a string in place of an ECommandType.
    ''' </summary>
    Public Function requestZ(ByVal pGauge As GaugeEnraf, ByVal pZCommand As String) As PacketEnrafRequest
        Return request(New PacketEnrafRequest(pGauge.mContextProtocol, pGauge, pZCommand))
    End Function

#End Region

#Region "****协议请求适配器类：适配本协议所有可发送命令****"

    ''' <summary>
    ''' Set once in the constructor and never replaced, so it is never Nothing after construction.
    ''' </summary>
    Private _RequestObject As IProtocolRequest

    ''' <summary>
    ''' The queue and its lock are both reached through this object, so adapters built on the same
    ''' request object share one queue and one lock.
    ''' </summary>
    Public ReadOnly Property mRequestObject As IProtocolRequest
        Get
            Return _RequestObject
        End Get
    End Property

    Public Sub New(ByVal pRequestObject As IProtocolRequest)
        ' Rejecting Nothing here means the request methods can use mRequestObject without checking
        ' it.
        If pRequestObject Is Nothing Then Throw New ArgumentNullException("EnrafReuestProtocol的New方法的参数为Null.")
        '命令请求对像
        _RequestObject = pRequestObject
    End Sub

#End Region

End Class
