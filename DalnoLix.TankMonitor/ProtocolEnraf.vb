' Implements a serial gauge protocol on top of SerialPortProtocolBase: it sends patrol and Z
' commands to gauges through a CIU, rebuilds reply frames from the byte stream and routes each
' checked reply to the matching gauge object. Outgoing requests go through sendCommandBase, which
' stores the single pending request in _SentCommandData. getInputMessage cuts frames out of
' _ReceivedBuffer and hands each to handleReceivedMessage on a pool thread; that method checks the
' BCC, pairs the reply with the pending request and clears it. Matched replies either go back to a
' remote requester or are dispatched by record letter and Z command to the answer handlers or to
' parser classes that searchParseEntity finds by reflection. _WaitGauge holds the gauge whose
' reply is awaited: setWaitGauge sets it after a successful send, and clearWaitGauge or
' setWaitGaugeTimeout release it when a reply, a CIU notice or a missed reply arrives.
Imports System.Threading
Imports DalnoLix.Entity
Imports DalnoLix.Entity.EnumTankMonitor
Imports DalnoLix.ShareModuleV201

Public Class ProtocolEnraf
    Inherits SerialPortProtocolBase

#Region "指令定义"
    ''' <summary>
    ''' STX, ETX and ACK are the ASCII control bytes 0x02, 0x03 and 0x06. STX and ETX delimit every
    ''' received frame, and ACK bytes can be filtered out of the input in getInputMessage.
    ''' </summary>
    Public Const STX As Integer = 2
    Public Const ETX As Integer = 3
    Public Const ACK As Integer = 6

    ''' <summary>
    ''' TOI_B and the TOR_* values are the ASCII codes of record letters; 66 and &amp;H42 are both
    ''' 'B'. sendGaugePatrolCommandSecond passes them to sendCommand as the type-of-record byte.
    ''' </summary>
    Public Const TOI_B As Integer = 66
    Public Const TOR_A As Integer = &H41
    Public Const TOR_B As Integer = &H42
    Public Const TOR_C As Integer = &H43
    Public Const TOR_D As Integer = &H44
    Public Const TOR_E As Integer = &H45
    Public Const TOR_F As Integer = &H46
    Public Const TOR_L As Integer = &H4C
    Public Const TOR_M As Integer = &H4D
    Public Const TOR_N As Integer = &H4E
    Public Const TOR_O As Integer = &H4F

    Public Const TOR_Q As Integer = &H51
    Public Const TOR_S As Integer = &H53
    Public Const TOR_T As Integer = &H54
    Public Const TOR_U As Integer = &H55
    Public Const TOR_W As Integer = &H57
    Public Const TOR_X As Integer = &H58
    Public Const TOR_Z As Integer = &H5A
#End Region

#Region "命令申请 GaugeConfig"
    ''' <summary>
    ''' Shows DlgGaugeParameter bound to the given configuration. On OK the registry database is
    ''' written to disk and the dialog's mChanged flag is returned, so the result is True only when
    ''' the user confirmed and the dialog reported a change. Cancel and any exception give False; an
    ''' exception is logged and shown in a message box. The Finally block closes and disposes the
    ''' dialog in every case.
    ''' </summary>
    Public Shared Function config(ByVal pGaugeConfig As TM_Gauge_Config) As Boolean
        Dim l_Dlg As New DlgGaugeParameter
        Try
            l_Dlg.mGaugeConfig = pGaugeConfig
            If l_Dlg.ShowDialog() = DialogResult.OK Then
                ' Saving happens before mChanged is read, so a failed save jumps to the Catch and
                ' the method returns False even when values were edited.
                MyHub.mBase.mDBReg.save() '保存数据库修改到磁盘文件
                Return l_Dlg.mChanged
            Else
                Return False
            End If
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("MeterConfig.MoreParameter", ex)
            MsgBox("无法保存设置:" & ex.Message, MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
        Finally
            l_Dlg.Close()
            l_Dlg.Dispose()
        End Try
        Return False
    End Function

#End Region

    ''' <summary>
    ''' Switches this channel from a virtual adapter to the real local serial port, then asks the
    ''' partner machine to use its virtual channel for the same mCommConfig.mGID. The work runs
    ''' under _patrolLock so it does not overlap patrolling. If the lock is not obtained within 3
    ''' seconds nothing is switched, but the completion debug line at the end is still written.
    ''' </summary>
    Public Overrides Sub runMainCommFromVirtual()
        If System.Threading.Monitor.TryEnter(_patrolLock, 3000) Then
            Try
                ' A real adapter that is already running is left alone, so a repeated call neither
                ' restarts the port nor notifies the partner again.
                If Me.mIOAdapter Is Nothing OrElse Me.mIOAdapter.mIsVirtual Then
                    ' The virtual adapter, if any, is closed before the serial port is created. If
                    ' creation fails, no adapter is started and the partner is not told to switch.
                    Me.closeIOAdapter()
                    If Me.createIOAdapter(EMCommChannelType.LocalSerialPort).mResult = Lorvinix.Contracts.Share.EMSuccessFail.resultSuccess Then
                        Me.mIOAdapter.start()
                        MyHub.mBase.mDebugLog.writerDebug("真实串口启用", Me.mPortName & "useActualComm")
                        MyHub.mModuleMain.mEvent.raiseTMIOInfo(Me.mIOAdapter, "真实串口启用", EMMessageStatus.Information)
                        MyHub.mBase.mDebugLog.writerDebug("通知伙伴机", Me.mPortName & "useActualComm")
                        MyHub.mBase.mDebugLog.writeDebug(Me, "runMainCommFromVirtual", "开始通知其他机器联通伙伴机通讯模块" & Me.mCommConfig.mGID.ToString)
                        MyHub.mBase.mDebugLog.writeDebug(Me, "runMainCommFromVirtual", "开始通知其他机器联通伙伴机通讯模块" & Me.mCommConfig.mGID.ToString)
                        MyHub.mModuleMain.mRemoting.commandPartnerUseVirtualComm(Me.mCommConfig.mGID)
                    End If
                End If

            Finally
                ' Released in Finally so that an exception from adapter creation or from the
                ' remoting call cannot leave _patrolLock held.
                Monitor.Exit(_patrolLock)
            End Try
        End If
        MyHub.mBase.mDebugLog.writerDebug("runMainCommFromVirtual真实串口切换完毕", mPortName)
    End Sub

    ''' <summary>
    ''' Raised from handleReceivedMessage for every reply matched to a local, non-remoting request,
    ''' before the reply is dispatched to a gauge.
    ''' </summary>
    Public Event eMessageReceived As TankProtocolDefind.InstrumentMessageReceivedEventHandler

    ''' <summary>
    ''' Rebuilds frames from raw serial chunks. Bytes are appended to _ReceivedBuffer under
    ''' _LockInputMessage. A frame is STX, body, ETX and one trailing BCC byte; each complete frame
    ''' is cut out and handed to handleReceivedMessage asynchronously. An incomplete tail stays in
    ''' the buffer for the next chunk.
    ''' </summary>
    Public Overrides Sub getInputMessage(ByVal pMessage() As Byte)
        ' The base class sees every chunk, including empty ones and those that arrive while
        ' halted, before any filtering here.
        MyBase.getInputMessage(pMessage)

        If mHalt OrElse pMessage Is Nothing OrElse pMessage.Length = 0 Then Return

        SyncLock _LockInputMessage
            If Not MyHub.mBase.mGlobalProperty.mCom_showACK Then
                ' Skip While drops only the run of 0x06 bytes at the start of the chunk. An ACK
                ' that follows any other byte is kept and is later cut away with the other bytes
                ' before the next STX.
                Me._ReceivedBuffer.AddRange(From p As Byte In pMessage Skip While p = &H6)
            Else
                Me._ReceivedBuffer.AddRange(pMessage)
            End If

            ' Guards against unbounded growth: once 32767 bytes have piled up without yielding
            ' frames, everything is dropped, including any partial frame.
            If _ReceivedBuffer.Count >= Short.MaxValue Then
                _ReceivedBuffer.Clear()
                Exit Sub
            End If

            ' Fewer than 8 bytes are never parsed; they wait for more input.
            If _ReceivedBuffer.Count < 8 Then Exit Sub
            Dim l_BeginIndex As Integer = -1 '接收ETX的开始索引
            ' With no STX anywhere, none of the bytes can start a frame, so the whole buffer is
            ' discarded.
            If Not _ReceivedBuffer.Contains(STX) Then '已接收到的数据中没有STX
                _ReceivedBuffer.Clear() '清除缓冲区
                Exit Sub
            End If
            Do
                l_BeginIndex = _ReceivedBuffer.IndexOf(STX, 0) '找出STX字符的位置
                If l_BeginIndex < 0 Then
                    _ReceivedBuffer.Clear()
                    Exit Sub
                ElseIf l_BeginIndex > 0 Then
                    ' Bytes before the first STX are discarded so that a frame always starts at
                    ' index 0.
                    _ReceivedBuffer.RemoveRange(0, l_BeginIndex)
                End If
                Dim l_ETXIndex As Integer = _ReceivedBuffer.IndexOf(ETX, 0)
                ' The ETX must not be the last byte, because the BCC byte after it belongs to the
                ' frame. An ETX at the final index means the checksum has not arrived yet, so
                ' parsing stops and waits.
                If l_ETXIndex < 0 OrElse l_ETXIndex >= _ReceivedBuffer.Count - 1 Then
                    Exit Do
                Else
                    ' Searches indices 1 through ETX-1 for a second STX. If one is found, the
                    ' first STX began a frame that was cut off, so everything before the newer STX
                    ' is dropped and the scan restarts from it.
                    Dim l_IndexSTXNextByte As Integer = _ReceivedBuffer.IndexOf(STX, 1, l_ETXIndex - 1)
                    If l_IndexSTXNextByte >= 0 Then
                        _ReceivedBuffer.RemoveRange(0, l_IndexSTXNextByte)
                        Continue Do
                    End If

                    ' Frame length is the ETX index plus 2, covering STX through the BCC byte.
                    ' Example: for a buffer of 02 41 42 03 40 02 …, the ETX is at index 3, so
                    ' bytes 0–4 form the frame and the buffer then starts at the next 02.
                    Dim l_Frame As List(Of Byte) = _ReceivedBuffer.GetRange(0, l_ETXIndex + 2) '有效数据从索引0开始
                    _ReceivedBuffer.RemoveRange(0, l_ETXIndex + 2)
                    Try
                        Dim l_Action As New Action(Of List(Of Byte))(AddressOf handleReceivedMessage)
                        ' BeginInvoke runs the handler on a thread-pool thread, outside this
                        ' SyncLock. Frames may therefore be processed concurrently and not in
                        ' arrival order. The Try only covers queuing the call; exceptions raised
                        ' inside the handler are logged by the completion callback.
                        l_Action.BeginInvoke(l_Frame, AddressOf endHandleReceivedMessage, l_Action)
                    Catch ex As Exception
                        MyHub.mBase.mDebugLog.writeOftenError(Me, ex, l_Frame, "处理接收帧出错")
                    End Try
                End If
            Loop While _ReceivedBuffer.Count > 8
            ' The loop stops once 8 or fewer bytes remain. A remainder with no STX can never
            ' become a frame and is cleared; a remainder that still holds an STX is kept for the
            ' next chunk.
            If Not _ReceivedBuffer.Contains(STX) Then '已接收到的数据中没有STX
                _ReceivedBuffer.Clear() '清除缓冲区
            End If
        End SyncLock
    End Sub

    ''' <summary>
    ''' Completion callback for the asynchronous handler. EndInvoke rethrows any exception raised in
    ''' handleReceivedMessage, and it is logged here instead of being lost on the pool thread.
    ''' </summary>
    Private Sub endHandleReceivedMessage(ByVal pResult As IAsyncResult)
        Try
            CType(pResult.AsyncState, Action(Of List(Of Byte))).EndInvoke(pResult)
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "处理接收帧出错", "ProtocolEnraf.handleReceivedMessage")
        End Try
    End Sub

    ''' <summary>
    ''' Counts consecutive BCC failures. Interlocked is used because several frames can be handled
    ''' at the same time on pool threads.
    ''' </summary>
    Private _BCCCheckErrorCount As Integer = 0
    ''' <summary>
    ''' Checks one frame, pairs it with the request waiting in _SentCommandData and routes the
    ''' reply. Remoting requests get their answer returned to the remote side. Local ones raise
    ''' eMessageReceived and then go either to CIU handling or to per-gauge dispatch by
    ''' mTypeOfInstrument and mTypeOfRecord.
    ''' </summary>
    Private Sub handleReceivedMessage(ByVal pFrame As List(Of Byte))
        If mHalt Then Exit Sub
        Dim l_BccCheck As Byte = 0
        ' The checksum starts at index 1, so STX is excluded, while the body, the ETX and the
        ' received BCC byte are XORed with bit 7 masked off. A good frame therefore XORs to zero.
        ' Example: body 41 and ETX 03 give 42, and a BCC byte of 42 brings the result to 0.
        For i As Integer = 1 To pFrame.Count - 1
            l_BccCheck = l_BccCheck Xor Convert.ToByte(pFrame.Item(i) And &H7F) '计算校验值
        Next

        If l_BccCheck <> &H0 Then
            ' The message appears on the sixth consecutive failure, when the count first exceeds
            ' 5. The counter then restarts, so the next message needs another six failures.
            If Interlocked.Increment(_BCCCheckErrorCount) > 5 Then
                MyHub.mBase.mMessageCenter.addMessage("通讯模块" & Me.mPortName & "连续5次接收数据帧校验错误", EMMessageStatus.Error, EMGlobalMessageShowLocation.MessageBox)
                Interlocked.Exchange(_BCCCheckErrorCount, 0)
            End If
            Exit Sub
        Else
            ' Any good frame breaks the run of failures.
            Interlocked.Exchange(_BCCCheckErrorCount, 0)
            Dim l_SentDataFrame As PacketEnrafRequest = Nothing
            Dim l_ReceivedDataFrame As New PacketEnrafResponse(mCIUAddress)

            ' sendCommandBase takes the same write lock, so a reply cannot be matched while a new
            ' request is being stored and sent. If the lock is not obtained within 3 seconds,
            ' l_SentDataFrame stays Nothing and the frame is dropped below.
            If _lockSentCommandData.TryEnterWriteLock(3000) Then
                Try
                    If Me._SentCommandData Is Nothing Then
                        MyHub.mBase.mDebugLog.writerDebug("没有找到等待接收的命令，直接丢弃接收数据", "串口通讯" & Me.mPortName)
                        Exit Sub
                    End If
                    l_SentDataFrame = _SentCommandData
                    ' A reply that fails to parse, or that compareAnswer rejects, leaves
                    ' _SentCommandData set so the real answer can still arrive in a later frame.
                    ' Only a matched reply clears it.
                    If Not l_ReceivedDataFrame.parse(pFrame) Then Exit Sub
                    If Not l_SentDataFrame.compareAnswer(l_ReceivedDataFrame) Then
                        Exit Sub
                    End If
                    l_SentDataFrame.mResponse = l_ReceivedDataFrame
                    l_ReceivedDataFrame.mRequest = l_SentDataFrame
                    _SentCommandData = Nothing
                Finally
                    _lockSentCommandData.ExitWriteLock()
                End Try
            End If

            If l_SentDataFrame Is Nothing Then Exit Sub '没有完成命令匹配
            ' The comm-monitor cache records only local requests sent over the real port.
            ' Virtual-channel traffic and requests forwarded from another machine are not cached.
            If (Not mIsUseVirtualComm) AndAlso l_SentDataFrame IsNot Nothing AndAlso Not l_SentDataFrame.mIsRemotingRequest Then '记录通讯监视
                Me.addCommCache(l_SentDataFrame)
            End If
            Me.receiveMessageCommon()

            ' A request that came from another machine over remoting gets its answer returned
            ' there and is not applied to local gauges.
            If l_SentDataFrame.mIsRemotingRequest Then
                Me.returnVirtualCommRequest(l_SentDataFrame)
            Else

                Dim l_ResponseString As String = l_ReceivedDataFrame.mResponseString
                RaiseEvent eMessageReceived(Me, New ProtocolDataEventArgs(l_ReceivedDataFrame))

                Dim l_CIUAddress As String = l_ReceivedDataFrame.mCommAddress
                ' CIU frames: "@" marks the awaited gauge as timed out and ends its wait; "P" and
                ' "R" are accepted without action.
                If l_ReceivedDataFrame.mIsCIUCommand Then
                    Select Case l_ReceivedDataFrame.mCIUValue
                        Case "@"
                            setWaitGaugeTimeout()
                            clearWaitGauge(False)
                        Case "P" '接收到仪表控制命令
                        Case "R" '接收到仪表控制命令
                    End Select
                Else
                    Dim l_GaugeAddr As Integer = l_ReceivedDataFrame.mGaugeAddress
                    ' The wait is ended as successful before the gauge lookup. A reply from any
                    ' gauge address therefore clears the current wait, even when that address is
                    ' not in mGaugeList.
                    clearWaitGauge(True)
                    ' mGaugeList is keyed by the integer gauge address parsed from the frame.
                    If Me.mGaugeList Is Nothing OrElse Not Me.mGaugeList.ContainsKey(l_GaugeAddr) Then
                        MyHub.mBase.mMessageCenter.addMessage("无法找到仪表" & l_GaugeAddr & "的对像,请重启软件修复错误.", EMMessageStatus.Warning, EMGlobalMessageShowLocation.MessageBox)
                    Else
                        Dim l_Gauge As GaugeEnraf = CType(Me.mGaugeList(l_GaugeAddr), GaugeEnraf)
                        If l_Gauge IsNot Nothing Then
                            ' Marks the gauge as communicating before its data is handled, so a
                            ' record that later fails to parse still counts as contact.
                            l_Gauge.gaugeCommConnected()
                            ' Only type B records are routed by record letter here; every other
                            ' instrument type goes straight to the parse table. Exceptions in the
                            ' type B branch are logged and the frame dropped, and that includes
                            ' those thrown by the answerZ handlers.
                            If l_ReceivedDataFrame.mTypeOfInstrument = "B"c Then
                                Try
                                    Select Case l_ReceivedDataFrame.mTypeOfRecord
                                        ' Record A carries the alarm status in the first character
                                        ' of the result value.
                                        Case "A"c '仪表发来,Gauge sending device id
                                            Me.answerA(l_Gauge, l_ReceivedDataFrame.mResultValue)
                                        Case "B"c : Me.callParse(l_Gauge, l_ReceivedDataFrame)
                                        Case "C"c '密度测量2012-8
                                            Me.callParse(l_Gauge, l_ReceivedDataFrame)
                                        Case "D"c : Me.callParse(l_Gauge, l_ReceivedDataFrame)
                                        Case "E"c : Me.callParse(l_Gauge, l_ReceivedDataFrame)
                                        Case "F"c : Me.callParse(l_Gauge, l_ReceivedDataFrame)

                                        ' Record M goes to the water detector handler with the
                                        ' full result value.
                                        Case "M"c
                                            Me.answerM(l_Gauge, l_ReceivedDataFrame.mResultValue)
                                        Case "Z"c : Me.answerZ(l_Gauge, l_ReceivedDataFrame)
                                        ' G through L are swallowed with no handling. Only Case
                                        ' Else reaches callParse, so a parser class registered for
                                        ' one of these letters is not called from this branch.
                                        Case "G"c '水监测
                                        Case "H"c '压力监测
                                        Case "I"c '计量
                                        Case "J"c '预留  
                                        Case "K"c '预留 
                                        Case "L"c '预留
                                        Case Else : Me.callParse(l_Gauge, l_ReceivedDataFrame)
                                    End Select
                                Catch ex As Exception
                                    '不是侦测到CIU,Gauge出错
                                    MyHub.mBase.mDebugLog.writeOftenError(Me, ex, l_ResponseString, "ProtocolEnraf.handleReceivedMessage")
                                End Try
                            Else 'A
                                Me.callParse(l_Gauge, l_ReceivedDataFrame) '罐基本信息
                            End If
                        End If
                    End If
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Routes a Z reply by its two-letter mZCommand. Exact codes are tested before the
    ''' letter-plus-digit patterns; "DQ" passes the D pattern because Q is not a hex digit. Some
    ''' handlers get mResultValue with the two command letters stripped, while others get it whole
    ''' and index from position 0. Anything unmatched goes to callParse.
    ''' </summary>
    Private Sub answerZ(ByVal pGauge As GaugeEnraf, ByVal pResult As PacketEnrafResponse)
        If pGauge Is Nothing Then
            MyHub.mBase.mDebugLog.writerDebug("answerZ.仪表对像为nothing", "Protocol.answer")
            Exit Sub
        End If
        If String.IsNullOrEmpty(pResult.mZCommand) Then
            MyHub.mBase.mDebugLog.writerDebug("ZCommand消息体为空", "Protocol.answer")
            Exit Sub
        End If

        If pResult.mZCommand = "ES" Then
            Me.answerZES(pGauge, pResult.mResultValue.Substring(2))
        ElseIf pResult.mZCommand = "EP" Then
            Me.answerZEP(pGauge, pResult.mResultValue.Substring(2))
        ElseIf pResult.mZCommand = "EM" Then
            Me.answerZEM(pGauge, pResult.mResultValue)
        ElseIf pResult.mZCommand = "EH" Then
            Me.answerZEH(pGauge, pResult.mResultValue)
        ElseIf pResult.mZCommand = "EE" Then
            Me.answerZEE(pGauge, pResult.mResultValue)
        ElseIf (pResult.mZCommand(0) = "U"c AndAlso isHexNumberChar(pResult.mZCommand(1))) Then
            Me.answerZUX(pGauge, pResult.mResultValue)
        ElseIf (pResult.mZCommand(0) = "V"c AndAlso isHexNumberChar(pResult.mZCommand(1))) Then
            Me.answerZVX(pGauge, pResult.mResultValue)
        ElseIf pResult.mZCommand = "AG" Then
            Me.answerZAG(pGauge, pResult.mResultValue)
        ElseIf pResult.mZCommand = "AP" Then
            Me.answerZAP(pGauge, pResult.mResultValue)
        ElseIf pResult.mZCommand = "MO" Then
            Me.answerZMO(pGauge, pResult.mResultValue)
        ElseIf pResult.mZCommand = "MK" Then
            Me.answerZMK(pGauge, pResult.mResultValue)
        ElseIf pResult.mZCommand = "MI" Then
            Me.answerZMI(pGauge, pResult.mResultValue)
        ElseIf pResult.mZCommand = "TP" Then
            Me.answerZTP(pGauge, pResult.mResultValue)
        ElseIf pResult.mZCommand = "SC" Then
            Me.answerZSC(pGauge, pResult.mResultValue)
        ElseIf (pResult.mZCommand(0) = "R"c AndAlso ProtocolParseBase.isRomanNumberChar(pResult.mZCommand(1))) Then
            Me.answerZRX(pGauge, pResult.mResultValue)
        ElseIf (pResult.mZCommand(0) = "D"c AndAlso isHexNumberChar(pResult.mZCommand(1))) Then
            Me.answerZDX(pGauge, pResult.mResultValue)
        ElseIf pResult.mZCommand = "DQ" Then
            Me.answerZDQ(pGauge, pResult.mResultValue.Substring(2))
        ElseIf pResult.mZCommand = "QQ" Then
            Me.answerZQQ(pGauge, pResult.mResultValue.Substring(2))
        ElseIf pResult.mZCommand(0) = "I"c AndAlso isHexNumberChar(pResult.mZCommand(1)) Then
            Me.answerZIX(pGauge, pResult)
        Else
            Me.callParse(pGauge, pResult)
        End If
    End Sub

    ''' <summary>
    ''' Only the first character of the result value is passed to handleGaugeAlarmStatus; the rest
    ''' of the record is ignored here.
    ''' </summary>
    Private Sub answerA(ByVal pGauge As GaugeEnraf, ByVal pMessage As String)
        If pGauge Is Nothing Then
            MyHub.mBase.mDebugLog.writerDebug("answerA.仪表对像为nothing", "Protocol.answer")
            Exit Sub
        End If
        If String.IsNullOrEmpty(pMessage) Then
            MyHub.mBase.mDebugLog.writerDebug("answerA.pMessage消息体为空", "Protocol.answer")
            Exit Sub
        End If
        pGauge.handleGaugeAlarmStatus(pMessage(0))
    End Sub

    ''' <summary>
    ''' Hands the whole result value to handleWaterDetector. A Nothing gauge or empty text is logged
    ''' and ignored.
    ''' </summary>
    Private Sub answerM(ByVal pGauge As GaugeEnraf, ByVal pMessage As String)
        If pGauge Is Nothing Then
            MyHub.mBase.mDebugLog.writerDebug("answerM.仪表对像为nothing", "Protocol.answer")
            Exit Sub
        End If
        If String.IsNullOrEmpty(pMessage) Then
            MyHub.mBase.mDebugLog.writerDebug("answerM.pMessage消息体为空", "Protocol.answer")
            Exit Sub
        End If
        pGauge.handleWaterDetector(pMessage)
    End Sub

    ''' <summary>
    ''' The Z command is used as the enum member name, so "I3" requires EnumGaugeValueType.I3. An
    ''' unknown name makes Enum.Parse throw ArgumentException, which is not caught here and reaches
    ''' the caller's Try. The value text passed on has the two command letters removed.
    ''' </summary>
    Private Sub answerZIX(ByVal pGauge As GaugeEnraf, ByVal pResult As PacketEnrafResponse)
        If pGauge Is Nothing OrElse pResult Is Nothing Then
            MyHub.mBase.mDebugLog.writerDebug("answerZIX.仪表对像为nothing", "Protocol.answer")
            Exit Sub
        End If
        If String.IsNullOrEmpty(pResult.mZCommand) Then
            MyHub.mBase.mDebugLog.writerDebug("answerZIX.pMessage消息体为空", "Protocol.answer")
            Exit Sub
        End If
        Dim l_GaugeValueType As DalnoLix.ShareModule.EnumGaugeValueType = CType([Enum].Parse(GetType(DalnoLix.ShareModule.EnumGaugeValueType), pResult.mZCommand), DalnoLix.ShareModule.EnumGaugeValueType)
        pGauge.raiseEventValueReceivedHandler(l_GaugeValueType, pResult.mResultValue.Substring(2))
        pGauge.raiseEventReceiveEnd()

    End Sub


    ''' <summary>
    ''' pMessage arrives without the command letters. The first four characters are parsed as a
    ''' number and stored as integer text; for example "0012…" gives 12 and then "12". CInt rounds
    ''' to the nearest integer, with ties going to even. Text shorter than four characters makes
    ''' Substring throw, which is logged, and a status-bar warning is posted instead of the events.
    ''' </summary>
    Private Sub answerZES(ByVal pGauge As GaugeEnraf, ByVal pMessage As String)
        If String.IsNullOrEmpty(pMessage) Then
            MyHub.mBase.mDebugLog.writerDebug("answerZES.pMessage消息体为空", "Protocol.answer")
            Exit Sub
        End If

        Try
            If pMessage.Length <= 0 Then
                pGauge.mData.fSPUError = "0"
            Else
                Dim l_Value As Double = ProtocolParseBase.parseNumerString(pMessage.Substring(0, 4))
                pGauge.mData.fSPUError = CInt(l_Value).ToString
            End If
            pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.fSPUError, pGauge.mData.fSPUError)
            pGauge.raiseEventReceiveEnd()
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "Enraf.answerZES", "Enraf.answerZES")
            MyHub.mBase.mMessageCenter.addMessage(pGauge.mAddress & "仪表无法获取SPU errors data", EMMessageStatus.Warning, EMGlobalMessageShowLocation.StatusBar)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the first three characters as text with no numeric parsing. Shorter text throws and
    ''' is reported the same way as in answerZES.
    ''' </summary>
    Private Sub answerZEP(ByVal pGauge As GaugeEnraf, ByVal pMessage As String)
        If String.IsNullOrEmpty(pMessage) Then
            MyHub.mBase.mDebugLog.writerDebug("answerZEP.pMessage消息体为空", "Protocol.answer")
            Exit Sub
        End If

        Try
            pGauge.mData.fXPUError = pMessage.Substring(0, 3)
            pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.fXPUError, pGauge.mData.fXPUError)
            pGauge.raiseEventReceiveEnd()
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "Enraf.answerZEP", "Enraf.answerZEP")
            MyHub.mBase.mMessageCenter.addMessage(pGauge.mAddress & "仪表无法获取XPU errors data", EMMessageStatus.Warning, EMGlobalMessageShowLocation.StatusBar)
        End Try
    End Sub

    ''' <summary>
    ''' The full result value, command letters included, is forwarded as the event value; no field
    ''' of mData is updated.
    ''' </summary>
    Private Sub answerZEM(ByVal pGauge As GaugeEnraf, ByVal pMessage As String)
        If String.IsNullOrEmpty(pMessage) Then
            MyHub.mBase.mDebugLog.writerDebug("answerZEM.pMessage消息体为空", "Protocol.answer")
            Exit Sub
        End If
        Try
            pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.EM, pMessage)
            pGauge.raiseEventReceiveEnd()
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "Enraf.answerZEM", "Enraf.answerZEM")
            MyHub.mBase.mMessageCenter.addMessage(pGauge.mAddress & "仪表无法获取EM errors data", EMMessageStatus.Warning, EMGlobalMessageShowLocation.StatusBar)
        End Try
    End Sub

    ''' <summary>
    ''' Forwards the full result value under EH in the same way as answerZEM, without updating
    ''' mData.
    ''' </summary>
    Private Sub answerZEH(ByVal pGauge As GaugeEnraf, ByVal pMessage As String)
        If String.IsNullOrEmpty(pMessage) Then
            MyHub.mBase.mDebugLog.writerDebug("answerZEM.pMessage消息体为空", "Protocol.answer")
            Exit Sub
        End If
        Try
            pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.EH, pMessage)
            pGauge.raiseEventReceiveEnd()
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "Enraf.answerZEH", "Enraf.answerZEH")
            MyHub.mBase.mMessageCenter.addMessage(pGauge.mAddress & "仪表无法获取EH errors data", EMMessageStatus.Warning, EMGlobalMessageShowLocation.StatusBar)
        End Try
    End Sub

    ''' <summary>
    ''' Forwards the full result value under EE in the same way as answerZEM, without updating
    ''' mData.
    ''' </summary>
    Private Sub answerZEE(ByVal pGauge As GaugeEnraf, ByVal pMessage As String)
        If String.IsNullOrEmpty(pMessage) Then
            MyHub.mBase.mDebugLog.writerDebug("answerZEM.pMessage消息体为空", "Protocol.answer")
            Exit Sub
        End If
        Try
            pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.EE, pMessage)
            pGauge.raiseEventReceiveEnd()
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "Enraf.answerZEE", "Enraf.answerZEE")
            MyHub.mBase.mMessageCenter.addMessage(pGauge.mAddress & "仪表无法获取EE.0.1 errors data", EMMessageStatus.Warning, EMGlobalMessageShowLocation.StatusBar)
        End Try
    End Sub


    ''' <summary>
    ''' pMessage is the full value and starts with the command, for example "U3" followed by data.
    ''' Position 1 is a hex digit giving the sensor index. If position 2 is "!" the value is 0;
    ''' otherwise the number starts at position 4 and positions 2–3 are not read. The install height
    ''' is stored only when that index exists in mMultiTemperature, but the value event is raised
    ''' either way.
    ''' </summary>
    Private Sub answerZUX(ByVal pGauge As GaugeEnraf, ByVal pMessage As String)
        If pGauge Is Nothing Then
            MyHub.mBase.mDebugLog.writerDebug("answerZUX.仪表对像为nothing", "Protocol.answer")
            Exit Sub
        End If
        If String.IsNullOrEmpty(pMessage) Then
            MyHub.mBase.mDebugLog.writerDebug("answerZUX.pMessage消息体为空", "Protocol.answer")
            Exit Sub
        End If
        MyHub.mBase.mDebugLog.writerDebug("接到收U命令" & pMessage, "GaugeAccess")

        Dim l_Value As Double
        Dim l_Index As Integer
        Dim l_EnumValueType As DalnoLix.ShareModule.EnumGaugeValueType
        Try
            ' A non-hex character makes Convert.ToInt32 throw, and the frame is dropped without a
            ' log entry.
            l_Index = Convert.ToInt32(pMessage(1).ToString, 16)
        Catch
            Exit Sub
        End Try
        ' A value of two characters or fewer holds only the command and no data, for example "U3".
        If pMessage.Length <= 2 Then
            MyHub.mBase.mDebugLog.writerDebug("收到的数据无效" & pMessage, "Protocol.Enraf")
            Exit Sub
        End If
        If pMessage(2) = "!"c Then
            l_Value = 0
        Else
            l_Value = ProtocolParseBase.parseNumerString(pMessage.Substring(4))
        End If
        If pGauge.mData.mMultiTemperature.Count > l_Index Then pGauge.mData.mMultiTemperature(l_Index).mInstallHeight = CDec(l_Value)

        ' The enum name is rebuilt from the parsed index, and Hex returns uppercase, so index 10
        ' maps to "UA" whether the frame sent "a" or "A".
        l_EnumValueType = CType([Enum].Parse(GetType(DalnoLix.ShareModule.EnumGaugeValueType), "U" & Hex(l_Index)), DalnoLix.ShareModule.EnumGaugeValueType)
        pGauge.raiseEventValueReceivedHandler(l_EnumValueType, l_Value)
        pGauge.raiseEventReceiveEnd()
    End Sub

    ''' <summary>
    ''' Uses the same layout as answerZUX, but stores the value as the sensor reading mValue. The
    ''' member name is "V" plus the hex index, for example "VB" for 11.
    ''' </summary>
    Private Sub answerZVX(ByVal pGauge As GaugeEnraf, ByVal pMessage As String)
        If pGauge Is Nothing Then
            MyHub.mBase.mDebugLog.writerDebug("answerZVX.仪表对像为nothing", "Protocol.answer")
            Exit Sub
        End If
        If String.IsNullOrEmpty(pMessage) Then
            MyHub.mBase.mDebugLog.writerDebug("answerZVX.pMessage消息体为空", "Protocol.answer")
            Exit Sub
        End If
        Dim l_Value As Double
        Dim l_Index As Integer
        Dim l_EnumValueType As DalnoLix.ShareModule.EnumGaugeValueType
        Try
            l_Index = Convert.ToInt32(pMessage(1).ToString, 16)
        Catch
            Exit Sub
        End Try
        If pMessage(2) = "!"c Then
            l_Value = 0
        Else
            l_Value = ProtocolParseBase.parseNumerString(pMessage.Substring(4))
        End If
        If pGauge.mData.mMultiTemperature.Count > l_Index Then pGauge.mData.mMultiTemperature(l_Index).mValue = CDec(l_Value)
        l_EnumValueType = CType([Enum].Parse(GetType(DalnoLix.ShareModule.EnumGaugeValueType), "V" & Hex(l_Index)), DalnoLix.ShareModule.EnumGaugeValueType)
        pGauge.raiseEventValueReceivedHandler(l_EnumValueType, l_Value)
        pGauge.raiseEventReceiveEnd()
    End Sub

    ''' <summary>
    ''' Reads the vapour temperature from position 6 of the full value. While fVapourTempStatusX
    ''' contains EMDataStatus.other, the reading is neither stored nor reported, so a value held
    ''' under that status is not overwritten.
    ''' </summary>
    Private Sub answerZAG(ByVal pGauge As GaugeEnraf, ByVal pMessage As String)
        If pGauge Is Nothing Then
            MyHub.mBase.mDebugLog.writerDebug("answerZAG.仪表对像为nothing", "Protocol.answer")
            Exit Sub
        End If
        If String.IsNullOrEmpty(pMessage) Then
            MyHub.mBase.mDebugLog.writerDebug("answerZAG.pMessage消息体为空", "Protocol.answer")
            Exit Sub
        End If

        Dim l_Value As Double
        If Not pGauge.mData.fVapourTempStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.other) Then
            l_Value = ProtocolParseBase.parseNumerString(pMessage.Substring(6))
            pGauge.mData.fVapourTemp = CDec(l_Value)
            pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.fVapourTemp, l_Value)
            pGauge.raiseEventReceiveEnd()
        End If

    End Sub

    ''' <summary>
    ''' Uses the same offset as answerZAG. The average is stored in mAvgTemperature and reported
    ''' under EnumGaugeValueType.ftmC.
    ''' </summary>
    Private Sub answerZAP(ByVal pGauge As GaugeEnraf, ByVal pMessage As String)
        If pGauge Is Nothing Then
            MyHub.mBase.mDebugLog.writerDebug("answerZAP.仪表对像为nothing", "Protocol.answer")
            Exit Sub
        End If
        If String.IsNullOrEmpty(pMessage) Then
            MyHub.mBase.mDebugLog.writerDebug("answerZAP.pMessage消息体为空", "Protocol.answer")
            Exit Sub
        End If
        Dim l_Value As Double = ProtocolParseBase.parseNumerString(pMessage.Substring(6))
        pGauge.mData.mAvgTemperature = CDec(l_Value)
        pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.ftmC, l_Value)
        pGauge.raiseEventReceiveEnd()
    End Sub

    ''' <summary>
    ''' MO, MK and MI share one layout, in which the number starts right after the two command
    ''' letters. Here it becomes mAvgTemInstallLocation.
    ''' </summary>
    Private Sub answerZMO(ByVal pGauge As GaugeEnraf, ByVal pMessage As String)
        If pGauge Is Nothing Then
            MyHub.mBase.mDebugLog.writerDebug("answerZMO.仪表对像为nothing", "Protocol.answer")
            Exit Sub
        End If
        If String.IsNullOrEmpty(pMessage) Then
            MyHub.mBase.mDebugLog.writerDebug("answerZMO.pMessage消息体为空", "Protocol.answer")
            Exit Sub
        End If
        Dim l_Value As Double = ProtocolParseBase.parseNumerString(pMessage.Substring(2))
        pGauge.mData.mAvgTemInstallLocation = CDec(l_Value)
        pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.MO, l_Value)
        pGauge.raiseEventReceiveEnd()
    End Sub

    ''' <summary>
    ''' Same layout as answerZMO; the number becomes mAvgTemInstallHeight and is reported under MK.
    ''' </summary>
    Private Sub answerZMK(ByVal pGauge As GaugeEnraf, ByVal pMessage As String)
        If pGauge Is Nothing Then
            MyHub.mBase.mDebugLog.writerDebug("answerZMK.仪表对像为nothing", "Protocol.answer")
            Exit Sub
        End If
        If String.IsNullOrEmpty(pMessage) Then
            MyHub.mBase.mDebugLog.writerDebug("answerZMK.pMessage消息体为空", "Protocol.answer")
            Exit Sub
        End If
        Dim l_Value As Double = ProtocolParseBase.parseNumerString(pMessage.Substring(2))
        pGauge.mData.mAvgTemInstallHeight = CDec(l_Value)
        pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.MK, l_Value)
        pGauge.raiseEventReceiveEnd()
    End Sub

    ''' <summary>
    ''' Same layout as answerZMO; the number becomes mAvgTemMIValue and is reported under MI.
    ''' </summary>
    Private Sub answerZMI(ByVal pGauge As GaugeEnraf, ByVal pMessage As String)
        If pGauge Is Nothing Then
            MyHub.mBase.mDebugLog.writerDebug("answerZMI.仪表对像为nothing", "Protocol.answer")
            Exit Sub
        End If
        If String.IsNullOrEmpty(pMessage) Then
            MyHub.mBase.mDebugLog.writerDebug("answerZMI.pMessage消息体为空", "Protocol.answer")
            Exit Sub
        End If
        Dim l_Value As Double = ProtocolParseBase.parseNumerString(pMessage.Substring(2))
        pGauge.mData.mAvgTemMIValue = CDec(l_Value)
        pGauge.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.MI, l_Value)
        pGauge.raiseEventReceiveEnd()
    End Sub

    ''' <summary>
    ''' Position 2 of the full value is a status character. "&amp;" records that a servo density
    ''' measurement is in progress; any other character is stored as a manual-value status with that
    ''' character as its text. Two events are raised: a status-changed event, and a value event that
    ''' carries the status object with a value of Nothing.
    ''' </summary>
    Private Sub answerZTP(ByVal pGauge As GaugeEnraf, ByVal pMessage As String)
        Dim l_Value As String = String.Empty
        If pGauge Is Nothing Then
            MyHub.mBase.mDebugLog.writerDebug("answerZTP.仪表对像为nothing", "Protocol.answer")
            Exit Sub
        End If
        If String.IsNullOrEmpty(pMessage) Then
            MyHub.mBase.mDebugLog.writerDebug("answerZTP.pMessage消息体为空", "Protocol.answer")
            Exit Sub
        End If
        If pMessage(2) = "&"c Then
            pGauge.mData.fServoDensityStatusX.applySingleStatus(DalnoLix.Contracts.Base.EMDataStatus.action, "执行伺服密度测量")
        Else
            pGauge.mData.fServoDensityStatusX.applySingleStatus(DalnoLix.Contracts.Base.EMDataStatus.manualValue, pMessage(2).ToString)
        End If
        pGauge.raiseEventValueStatusChanged(DalnoLix.ShareModule.EnumGaugeValueType.fServoDensity, pGauge.mData.fServoDensityStatusX)
        pGauge.raiseEventValueReceivedHandler(New GaugeValueReceivedEventArgs(DalnoLix.ShareModule.EnumGaugeValueType.ServoDensityStatus, Nothing, pGauge.mData.fServoDensityStatusX))
        pGauge.raiseEventReceiveEnd()
    End Sub

    ''' <summary>
    ''' Only GaugeEnrafServo gauges are handled; others are ignored without a log entry. Position 2
    ''' is a status character whose bits select the state, and the density starts at position 3. The
    ''' density is parsed before the state is known, so malformed density text throws even for WAIT
    ''' or INIT.
    ''' </summary>
    Private Sub answerZSC(ByVal pGauge As GaugeEnraf, ByVal pMessage As String)
        If pGauge Is Nothing Then
            MyHub.mBase.mDebugLog.writerDebug("answerZSC.仪表对像为nothing", "Protocol.answer")
            Exit Sub
        End If
        If Not TypeOf (pGauge) Is GaugeEnrafServo Then Exit Sub
        If String.IsNullOrEmpty(pMessage) Then
            MyHub.mBase.mDebugLog.writerDebug("answerZSC.pMessage消息体为空", "Protocol.answer")
            Exit Sub
        End If

        Dim l_Temp As GaugeEnrafServo = CType(pGauge, GaugeEnrafServo)
        Dim l_Density As Double = ProtocolParseBase.parseNumerString(pMessage.Substring(3))
        Dim l_Status As Integer = AscW(pMessage(2))
        Dim l_ServoStatus As String = String.Empty
        ' "B" (0x42) is tested first because its 0x2 bit would otherwise classify it as FAIL.
        ' Next, bit 0x1 means INIT, and neither 0x2 nor 0x8 set means OK. Examples: "@" (0x40)
        ' gives OK, "A" (0x41) gives INIT and "H" (0x48) gives FAIL.
        If pMessage(2) = "B"c Then
            l_ServoStatus = "WAIT"
        ElseIf (l_Status And &H1) > 0 Then
            l_ServoStatus = "INIT"
        ElseIf ((l_Status And &H2) = 0) AndAlso ((l_Status And &H8) = 0) Then
            l_ServoStatus = "OK"
            ' Only the OK state applies the density to the gauge and notifies its tank. Every
            ' state still raises the ZSC event with its status text.
            l_Temp.handleServoDensity(l_Density, pMessage(2))
            If l_Temp.mContextTank IsNot Nothing Then
                DirectCast(l_Temp.mContextTank, TankBase).raiseReceiveDataEvent(EnumTankChanged.Density)
            End If
        ElseIf ((l_Status And &H2) = 0) AndAlso ((l_Status And &H8) > 0) Then
            l_ServoStatus = "FAIL"
        Else
            l_ServoStatus = "FAIL"
        End If
        l_Temp.raiseEventValueReceivedHandler(DalnoLix.ShareModule.EnumGaugeValueType.ZSC, l_ServoStatus)
        pGauge.raiseEventReceiveEnd()
    End Sub

    ''' <summary>
    ''' Position 1 of the full value is read as a hex digit, and only 0–9 are processed. Hex letters
    ''' give 10–15 and are ignored, as is an index past the end of mMultiDensityList. Position 2 is
    ''' the density status and the number starts at position 3. A character that is not a hex digit
    ''' makes Convert.ToInt32 throw to the caller.
    ''' </summary>
    Private Sub answerZRX(ByVal pGauge As GaugeEnraf, ByVal pMessage As String)
        If pGauge Is Nothing Then
            MyHub.mBase.mDebugLog.writerDebug("answerZRX.仪表对像为nothing", "Protocol.answer")
            Exit Sub
        End If
        If String.IsNullOrEmpty(pMessage) Then
            MyHub.mBase.mDebugLog.writerDebug("answerZRX.pMessage消息体为空", "Protocol.answer")
            Exit Sub
        End If

        Dim l_Index As Integer = Convert.ToInt32(pMessage(1).ToString, 16)
        Dim l_EnumValueType As DalnoLix.ShareModule.EnumGaugeValueType
        If l_Index < 10 Then
            If l_Index < 0 OrElse pGauge.mData.mMultiDensityList.Count <= l_Index Then Exit Sub
            pGauge.mData.mMultiDensityList(l_Index).mDensityValueStatus = pMessage(2)
            pGauge.mData.mMultiDensityList(l_Index).mDensityValue = CDec(ProtocolParseBase.parseNumerString(pMessage.Substring(3)))

            ' The enum name is "R" plus the decimal index, for example "R4".
            l_EnumValueType = CType([Enum].Parse(GetType(DalnoLix.ShareModule.EnumGaugeValueType), "R" & l_Index), DalnoLix.ShareModule.EnumGaugeValueType)
            pGauge.raiseEventValueReceivedHandler(l_EnumValueType, pGauge.mData.mMultiDensityList(l_Index).mDensityValue)
            pGauge.raiseEventReceiveEnd()
        End If
    End Sub

    ''' <summary>
    ''' Follows the same index rules as answerZRX. Positions 2 and 3 are two status characters
    ''' stored as their character codes, and the meter height starts at position 4. The event name
    ''' is "D" plus the index, for example "D2".
    ''' </summary>
    Private Sub answerZDX(ByVal pGauge As GaugeEnraf, ByVal pMessage As String)
        If pGauge Is Nothing Then
            MyHub.mBase.mDebugLog.writerDebug("answerZDX.仪表对像为nothing", "Protocol.answer")
            Exit Sub
        End If
        If String.IsNullOrEmpty(pMessage) Then
            MyHub.mBase.mDebugLog.writerDebug("answerZDX.pMessage消息体为空", "Protocol.answer")
            Exit Sub
        End If

        Dim l_Index As Integer = Convert.ToInt32(pMessage(1).ToString, 16)
        Dim l_EnumValueType As DalnoLix.ShareModule.EnumGaugeValueType
        If l_Index < 10 AndAlso l_Index >= 0 AndAlso pGauge.mData.mMultiDensityList.Count > l_Index Then
            pGauge.mData.mMultiDensityList(l_Index).mMeterHeightStatus1 = Asc(pMessage(2))
            pGauge.mData.mMultiDensityList(l_Index).mMeterHeightStatus2 = Asc(pMessage(3))
            Dim l_Value As Double = ProtocolParseBase.parseNumerString(pMessage.Substring(4))
            pGauge.mData.mMultiDensityList(l_Index).mMeterHeight = CDec(l_Value)

            l_EnumValueType = CType([Enum].Parse(GetType(DalnoLix.ShareModule.EnumGaugeValueType), "D" & l_Index), DalnoLix.ShareModule.EnumGaugeValueType)
            pGauge.raiseEventValueReceivedHandler(l_EnumValueType, pGauge.mData.mMultiDensityList(l_Index).mMeterHeight)
            pGauge.raiseEventReceiveEnd()
        End If
    End Sub

    ''' <summary>
    ''' pMessage arrives without the command letters: two status characters and then the density,
    ''' both handed to pushHIMSDensity. Only the receive-end event is raised here, not a value
    ''' event.
    ''' </summary>
    Private Sub answerZDQ(ByVal pGauge As GaugeEnraf, ByVal pMessage As String)
        If pGauge Is Nothing Then
            MyHub.mBase.mDebugLog.writerDebug("answerZDQ.仪表对像为nothing", "Protocol.answer")
            Exit Sub
        End If
        If String.IsNullOrEmpty(pMessage) Then
            MyHub.mBase.mDebugLog.writerDebug("answerZDQ.pMessage消息体为空", "Protocol.answer")
            Exit Sub
        End If
        Dim l_Status As String = pMessage.Substring(0, 2)
        Dim l_Value As Double = ProtocolParseBase.parseNumerString(pMessage.Substring(2))
        pGauge.pushHIMSDensity(l_Value, l_Status)
        pGauge.raiseEventReceiveEnd()
    End Sub

    ''' <summary>
    ''' Handled exactly like DQ, with two status characters followed by the density.
    ''' </summary>
    Private Sub answerZQQ(ByVal pGauge As GaugeEnraf, ByVal pMessage As String)
        If pGauge Is Nothing Then
            MyHub.mBase.mDebugLog.writerDebug("answerZQQ.仪表对像为nothing", "Protocol.answer")
            Exit Sub
        End If
        If String.IsNullOrEmpty(pMessage) Then
            MyHub.mBase.mDebugLog.writerDebug("answerZQQ.pMessage消息体为空", "Protocol.answer")
            Exit Sub
        End If
        Dim l_Status As String = pMessage.Substring(0, 2)
        Dim l_Value As Double = ProtocolParseBase.parseNumerString(pMessage.Substring(2))
        pGauge.pushHIMSDensity(l_Value, l_Status)
        pGauge.raiseEventReceiveEnd()
    End Sub

#Region "协议解释"
    ''' <summary>
    ''' Maps each parser attribute to one parser instance. searchParseEntity builds it and callParse
    ''' reads it.
    ''' </summary>
    Private _ProtocolParseEntitys As Dictionary(Of EnrafProtocolParseAttribute, EnrafProtocolParseBase)
    ''' <summary>
    ''' Scans the executing assembly for classes derived from EnrafProtocolParseBase that carry
    ''' EnrafProtocolParseAttribute, and creates a separate instance for every attribute on such a
    ''' class. Pairs that EnrafParseEntityCompare treats as already present are skipped. The table
    ''' is rebuilt from scratch on each call. An exception while handling one type is logged and
    ''' that type's remaining attributes are skipped, while entries already added stay.
    ''' </summary>
    Protected Overrides Sub searchParseEntity()
        Dim l_Assembly As Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        _ProtocolParseEntitys = New Dictionary(Of EnrafProtocolParseAttribute, EnrafProtocolParseBase)
        Dim l_Compare As New EnrafParseEntityCompare

        For Each l_Type As Type In l_Assembly.GetTypes()
            If l_Type.IsClass AndAlso l_Type.IsSubclassOf(GetType(EnrafProtocolParseBase)) Then
                If Not l_Type.IsDefined(GetType(EnrafProtocolParseAttribute), True) Then Continue For

                Try
                    Dim l_Attributes() As Attribute = Attribute.GetCustomAttributes(l_Type, GetType(EnrafProtocolParseAttribute), True)
                    If l_Attributes Is Nothing OrElse l_Attributes.Count <= 0 Then Exit For

                    For Each l_ProtocolParseFunction As EnrafProtocolParseAttribute In l_Attributes
                        ' Activator.CreateInstance needs a public parameterless constructor; a
                        ' parser class without one throws here and the exception is logged.
                        Dim l_ProtocolParseRawData As EnrafProtocolParseBase = TryCast(Activator.CreateInstance(l_Type), EnrafProtocolParseBase)
                        Dim l_Value As New KeyValuePair(Of EnrafProtocolParseAttribute, EnrafProtocolParseBase)(l_ProtocolParseFunction, l_ProtocolParseRawData)
                        If Not _ProtocolParseEntitys.Contains(l_Value, l_Compare) Then _ProtocolParseEntitys.Add(l_ProtocolParseFunction, l_ProtocolParseRawData)
                    Next
                Catch ex As Exception
                    MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "搜寻协议解析类", "ProtocolEnrafAnwser.searchParseEntity")
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs every registered parser whose attribute matches the packet, not just the first, in
    ''' dictionary order. An exception in one parser is logged against that parser and the others
    ''' still run. With an empty or unbuilt table the packet is ignored.
    ''' </summary>
    Protected Sub callParse(ByVal pGauge As GaugeEnraf, ByVal pPacket As PacketEnrafResponse)
        If _ProtocolParseEntitys IsNot Nothing AndAlso _ProtocolParseEntitys.Count > 0 Then
            Dim l_List As List(Of KeyValuePair(Of EnrafProtocolParseAttribute, EnrafProtocolParseBase)) =
                _ProtocolParseEntitys.Where(Function(p As KeyValuePair(Of EnrafProtocolParseAttribute, EnrafProtocolParseBase)) protocolParserCompare(p, pPacket)).ToList
            If l_List.Count > 0 Then
                For Each l_Item As KeyValuePair(Of EnrafProtocolParseAttribute, EnrafProtocolParseBase) In l_List
                    Dim l_RawData As EnrafProtocolParseBase = l_Item.Value
                    Try
                        l_RawData.parse(pGauge, pPacket)
                    Catch ex As Exception
                        MyHub.mBase.mDebugLog.writeOftenError(l_RawData, ex, "协议解析类执行出错", "ProtocolEnrafAnwser.callParse")
                    End Try
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Instrument type and record letter must match exactly, and the attribute's Z command must be
    ''' a prefix of the packet's. Example: key "U" matches packet "U3", while key "EE" does not
    ''' match "E"; the length test rejects that case before Substring could throw.
    ''' </summary>
    Private Function protocolParserCompare(ByVal p As KeyValuePair(Of EnrafProtocolParseAttribute, EnrafProtocolParseBase),
              ByVal pPacket As PacketEnrafResponse) As Boolean
        If p.Key.mTypeOfInstrument <> pPacket.mTypeOfInstrument OrElse p.Key.mTypeOfRecord <> pPacket.mTypeOfRecord Then Return False
        If pPacket.mZCommand.Length < p.Key.mZCommand.Length Then Return False
        If p.Key.mZCommand = pPacket.mZCommand.Substring(0, p.Key.mZCommand.Length) Then
            Return True
        Else
            Return False
        End If
    End Function
#End Region

    ''' <summary>
    ''' Returns Current of _GaugeEnumerator, the gauge the patrol is positioned on, or Nothing when
    ''' no enumerator exists.
    ''' </summary>
    Public ReadOnly Property mCurrentGauge As GaugeBase
        Get
            If _GaugeEnumerator Is Nothing OrElse _GaugeEnumerator.Current Is Nothing Then Return Nothing
            Return CType(_GaugeEnumerator.Current, GaugeBase)
        End Get
    End Property

    ''' <summary>
    ''' True only when the adapter is connected and the CIU has been found.
    ''' </summary>
    Public Overrides ReadOnly Property mIsRun As Boolean
        Get
            If Not Me.mIOAdapter.disConnected And Me.mCIUFound Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    Private _CommunicationAdapter As IOAdapterBase
    Public Overrides Property mIOAdapter As IOAdapterBase
        Get
            Return _CommunicationAdapter
        End Get
        Set(value As IOAdapterBase)
            _CommunicationAdapter = value
        End Set
    End Property

    ''' <summary>
    ''' Prepares patrolling. The gauge enumerator is created only once and reused across restarts.
    ''' The serial adapter is created, auto patrol is turned on and the gauge count is cached. Any
    ''' awaited gauge and pending command are cleared, and the last-receive time is reset before the
    ''' base start runs.
    ''' </summary>
    Public Overrides Function start() As Lorvinix.ShareModule.SuccessFailResult

        If Me._GaugeEnumerator Is Nothing Then Me._GaugeEnumerator = Me.mGaugeList.Values.GetEnumerator
        Me.createIOAdapter(EMCommChannelType.LocalSerialPort)
        mAutoPatrol = True
        ' The count is a snapshot taken here; it does not follow later changes to mGaugeList until
        ' start runs again.
        Me._GaugeCount = Me.mGaugeList.Count
        Me.clearWaitGauge(True)
        Me.clearSentCommand()
        Me._LastReceiveTime = Date.Now
        MyHub.mModuleMain.mEvent.raiseTMMessage(Me._CommunicationAdapter, EnumTMMessage.Information, Me.mPortName & "开始寻找CIU", EMMessageStatus.Normal)
        Return MyBase.start()
    End Function

    ''' <summary>
    ''' The gauge whose reply is currently awaited. It is read and written only while _lockWaitGauge
    ''' is held.
    ''' </summary>
    Protected _WaitGauge As GaugeBase
    ''' <summary>
    ''' Used as a mutex: it starts signalled, WaitOne takes it, and each Finally sets it again. Each
    ''' user gives up after 1 second and then does nothing.
    ''' </summary>
    Protected _lockWaitGauge As New AutoResetEvent(True)
    ''' <summary>
    ''' Stores the gauge that was just sent a patrol command and calls beginWait on it. It is called
    ''' only after a successful send.
    ''' </summary>
    Protected Sub setWaitGauge(ByVal pValue As GaugeEnraf)
        If _lockWaitGauge.WaitOne(1000) Then
            Try
                _WaitGauge = pValue
                If _WaitGauge IsNot Nothing Then _WaitGauge.beginWait()
            Finally
                _lockWaitGauge.Set()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Reports a communication timeout to the awaited gauge and then forgets it. A clearWaitGauge
    ''' call made afterwards finds no gauge, so endWait is not called for that gauge.
    ''' </summary>
    Protected Sub setWaitGaugeTimeout()
        If _lockWaitGauge.WaitOne(1000) Then
            Try
                If _WaitGauge IsNot Nothing Then
                    _WaitGauge.setCommTimeout("仪表" & _WaitGauge.mGaugeName & "通讯超时.")
                End If
                _WaitGauge = Nothing
            Finally
                _lockWaitGauge.Set()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Ends the wait on the awaited gauge with the given success flag and forgets it. When no gauge
    ''' is stored, only the event is taken and set again.
    ''' </summary>
    Protected Sub clearWaitGauge(ByVal pSuccess As Boolean)
        If _lockWaitGauge.WaitOne(1000) Then
            Try
                If _WaitGauge IsNot Nothing Then
                    _WaitGauge.endWait(pSuccess)
                End If
                _WaitGauge = Nothing
            Finally
                _lockWaitGauge.Set()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Called when a sent command got no reply. The base handles the request first, then the
    ''' awaited gauge is marked as timed out.
    ''' </summary>
    Protected Overrides Sub reportNotReceivedSentCommand(ByVal pPakcet As PacketRequestBase)
        MyBase.reportNotReceivedSentCommand(pPakcet)
        setWaitGaugeTimeout()
        clearWaitGauge(False)
    End Sub

    ''' <summary>
    ''' 开始巡检时,首先依次搜寻仪表，遇到第一个合格的仪表后就开始发送第一个合格的巡检命令
    ''' </summary>
    ''' <param name="pGauge"></param>
    ''' <remarks></remarks>

    Protected Overrides Function sendGaugePatrolCommand(ByVal pGauge As GaugeBase) As Lorvinix.ShareModule.NextStepResult
        ' A gauge that is not a GaugeEnraf fails at once with a descriptive result.
        If Not TypeOf pGauge Is GaugeEnraf Then Return Lorvinix.ShareModule.NextStepResult.createEndResult(Lorvinix.Contracts.Share.EMSuccessFail.resultFail, "仪表(" & pGauge.mGaugeName & ")不是Enraf仪表类型")

        Dim l_Gauge As GaugeEnraf = CType(pGauge, GaugeEnraf)
        Dim l_CountPatrolCommand As Integer = l_Gauge.mPatrolCommandsCount
        If l_CountPatrolCommand <= 0 Then Return Lorvinix.ShareModule.NextStepResult.createEndResult(Lorvinix.Contracts.Share.EMSuccessFail.resultFail, "仪表(" & pGauge.mGaugeName & ")未配置巡检命令")

        ' Tries at most mPatrolCommandsCount entries from getNextPatrolCommand, skips Nothing
        ' entries and sends the first usable one. Example: with a count of 3 and the first two
        ' entries Nothing, the third is sent; if all three are Nothing, the loop ends with the "no
        ' valid patrol command" failure. A failure from getNextPatrolCommand or from the send ends
        ' the search at once.
        Do
            l_CountPatrolCommand -= 1

            Dim l_Key As Lorvinix.ShareModule.NextStepResult(Of DalnoLix.Entity.EnrafCommand) = l_Gauge.getNextPatrolCommand
            With l_Key
                If .mStatus = Lorvinix.Contracts.Share.EMSuccessFail.resultFail Then Return l_Key.toProcessResult
                Dim l_PatrolCommand As DalnoLix.Entity.EnrafCommand = .mValue
                If l_PatrolCommand Is Nothing Then Continue Do
                With Me.sendGaugePatrolCommandSecond(l_Gauge, l_PatrolCommand.mCommand.ToUpper)
                    If .mResult = Lorvinix.Contracts.Share.EMSuccessFail.resultSuccess Then
                        ' The awaited gauge is set only after a successful send, so a failed send
                        ' leaves no gauge waiting.
                        setWaitGauge(l_Gauge)
                        Return l_Key.toProcessResult()
                    Else
                        Return .toProcessEndResult()
                    End If

                End With

            End With
        Loop While l_CountPatrolCommand > 0

        Return Lorvinix.ShareModule.NextStepResult.createEndResult(Lorvinix.Contracts.Share.EMSuccessFail.resultFail, "仪表(" & pGauge.mGaugeName & ")未搜索到有效巡检命令")
    End Function

    ''' <summary>
    ''' Takes the upper-cased patrol command text from the gauge. The two-letter codes BA–BF, BL and
    ''' BM become single-record requests. Any other four-character text is treated as a Z request
    ''' built from characters 2–3; for example "BZES" sends Z command "ES", whatever the first two
    ''' characters are. All other text is reported to the user and fails.
    ''' </summary>
    Private Function sendGaugePatrolCommandSecond(ByVal pGauge As GaugeEnraf, ByVal pMessage As String) As Lorvinix.ShareModule.SuccessFailResult
        Select Case pMessage
            Case "BA" : Return Me.sendCommand(pGauge, TOR_A)
            Case "BB" : Return Me.sendCommand(pGauge, TOI_B)
            Case "BC" : Return Me.sendCommand(pGauge, TOR_C)
            Case "BD" : Return Me.sendCommand(pGauge, TOR_D)
            Case "BE" : Return Me.sendCommand(pGauge, TOR_E)
            Case "BF" : Return Me.sendCommand(pGauge, TOR_F)
            Case "BL" : Return Me.sendCommand(pGauge, TOR_L)
            Case "BM" : Return Me.sendCommand(pGauge, TOR_M)
            Case Else
                If pMessage.Length = 4 Then
                    Return Me.sendZCommand(pGauge, pMessage.Substring(2, 2))
                Else
                    Dim l_Value As Lorvinix.ShareModule.SuccessFailResult = Lorvinix.ShareModule.SuccessFailResult.createFailResult(String.Format("仪表{0}配置了无效的巡检命令{1}", Me.mAddress, pMessage))
                    MyHub.mBase.mMessageCenter.addMessage(l_Value.mInfo, EMMessageStatus.Warning, EMGlobalMessageShowLocation.MessageBox)
                    Return l_Value.getSelf
                End If

        End Select
    End Function

    ''' <summary>
    ''' 发送一个指令(分步发送 第一步，发送一个Z命令)
    ''' </summary>
    ''' <param name="pGauge"></param>
    ''' <param name="pZCommand"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Function sendZCommand(ByVal pGauge As GaugeBase, ByVal pZCommand As String) As Lorvinix.ShareModule.SuccessFailResult
        ' The packet is handed to EnrafProtocolRequesAdapter for the gauge, and sendCommandSecond
        ' then returns the outcome of patrolWaitCommand for that gauge.
        Dim l_SendPacket As New PacketEnrafRequest(Me, pGauge, pZCommand)
        Dim l_Adapter As New EnrafProtocolRequesAdapter(pGauge)
        l_Adapter.request(l_SendPacket)   '转化为统一的请求
        Return Me.sendCommandSecond(pGauge)
    End Function

    ''' <summary>
    ''' 发送一个指令(分步发送 第一步，发送一个Z命令以外的命令)
    ''' </summary>
    ''' <param name="pGauge"></param>
    ''' <param name="pTypeOfRecordAsc"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Function sendCommand(ByVal pGauge As GaugeBase, ByVal pTypeOfRecordAsc As Integer) As Lorvinix.ShareModule.SuccessFailResult
        ' Builds the request from a record-letter byte rather than a Z command; otherwise it takes
        ' the same route as sendZCommand.
        Dim l_SendPacket As New PacketEnrafRequest(Me, pGauge, pTypeOfRecordAsc)
        Dim l_Adapter As New EnrafProtocolRequesAdapter(pGauge)
        l_Adapter.request(l_SendPacket)   '转化为统一的请求
        Return Me.sendCommandSecond(pGauge)
    End Function

    ''' <summary>
    ''' Converts the patrol wait result to a success/fail result so that both send helpers share one
    ''' return type.
    ''' </summary>
    Protected Function sendCommandSecond(ByVal pGauge As GaugeBase) As Lorvinix.ShareModule.SuccessFailResult
        Return Me.patrolWaitCommand(pGauge).toSuccessFailResult
    End Function


    ''' <summary>
    ''' Builds a request addressed to the CIU itself and sends it directly through sendCommandBase,
    ''' bypassing patrolWaitCommand. The send result is not passed on; handleFail is always
    ''' returned.
    ''' </summary>
    Protected Function sendCommand2CIU(ByVal pTypeOfRecord As Char) As Lorvinix.ShareModule.EMHandleResult
        Dim l_SendPacket As New PacketEnrafRequest(mCIUAddress, pTypeOfRecord)
        Me.sendCommandBase(l_SendPacket)
        Return Lorvinix.ShareModule.EMHandleResult.handleFail
    End Function

    ''' <summary>
    ''' The X-record search is skipped when mSkipBX is set or the channel is virtual.
    ''' </summary>
    Protected Overrides Sub sendSearchCIUCommand()
        If Not mCommConfig.mSkipBX AndAlso Not Me.isVirtualComm Then
            Me.sendCommand2CIU("X"c)
        End If
    End Sub

    Public Sub New(ByVal pGID As System.Guid, ByVal pManager As TankProtocolManager)
        MyBase.New(pGID, pManager)
    End Sub
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

#Region "通讯处理"
    ''' <summary>
    ''' Stores the request as the single pending command, stamps its time and then writes its bytes,
    ''' all under the write lock that handleReceivedMessage also takes. A newer send replaces an
    ''' unanswered request, so later replies are compared against the newer one. Nothing, or failing
    ''' to get the lock within 3 seconds, returns mDoNothingResult. Exceptions from sending are
    ''' logged and returned as a fail result.
    ''' </summary>
    Protected Overrides Function sendCommandBase(ByVal pSendData As PacketRequestBase) As Lorvinix.ShareModule.SuccessFailResult
        If pSendData Is Nothing Then Return Lorvinix.ShareModule.SuccessFailResult.mDoNothingResult
        ' CType runs outside the Try, so a request that is not a PacketEnrafRequest throws
        ' InvalidCastException to the caller.
        Dim l_SendData As PacketEnrafRequest = CType(pSendData, PacketEnrafRequest)

        Try
            If _lockSentCommandData.TryEnterWriteLock(3000) Then
                Try
                    Me._SentCommandData = pSendData
                    Me._SentCommandData.mRequestTime = Date.Now
                    Return Me.mIOAdapter.sendData(l_SendData.createRequestBytes, l_SendData.mUserData)

                Finally
                    _lockSentCommandData.ExitWriteLock()
                End Try
            Else
                Return Lorvinix.ShareModule.SuccessFailResult.mDoNothingResult
            End If

        Catch ex As Exception
            MyHub.mBase.mDebugLog.writeOftenError(Me, ex, "ProtocolEnraf.sendCommandBase", "ProtocolEnraf.sendCommandBase")
            Return Lorvinix.ShareModule.SuccessFailResult.createFailResult(ex.Message)
        End Try
    End Function


#End Region
End Class
