' Runs the Modbus RTU master side, building PacketModbusRTURequest commands and matching replies
' to the one outstanding command. getInputMessage buffers incoming bytes, finds a frame start
' matching that command's address and function, sizes the frame by its function code and checks
' its CRC. A valid frame goes to parseReceivedData. It pairs the reply with mModbusSentCommand
' under the write lock, clears that command, and then calls the device handler for a read, write
' or exception reply.
Imports System.Threading
Imports Lorvinix.ShareModuleV200
Imports DalnoLix.ShareModuleV201
Imports DalnoLix.Entity

Public Class ProtocolModbusRTU
    Inherits ProtocolModbusBase

    Public Sub New(ByVal pGID As System.Guid, ByVal pManager As TankProtocolManager)
        MyBase.New(pGID, pManager)

    End Sub
    Public Overrides Function start() As SuccessFailResult
        runModbusCommon()
        ' The message is posted before MyBase.start runs, so it appears whatever the base start
        ' returns.
        MyHub.mBase.mMessageCenter.addMessage(Me.mPortName & "开始通讯", EMMessageStatus.Nomal, EMGlobalMessageShowLocation.StatusBar)

        Return MyBase.start
    End Function
    Public Overrides Sub getInputMessage(ByVal pMessage() As Byte)
        MyBase.getInputMessage(pMessage)
        ' The base handler sees every call; only the frame matching here is skipped when halted or
        ' given no bytes.
        If mHalt OrElse pMessage Is Nothing OrElse pMessage.Length = 0 Then Return
        Dim lCIUAddress As Integer
        Dim lFunctionIndex As EMModbusFunction
        ' Takes a snapshot of the outstanding command's address and function; if the lock times
        ' out after 3 s, both stay 0 and are matched as 0.
        If _lockSentCommandData.TryEnterReadLock(3000) Then
            Try
                If mModbusSentCommand Is Nothing Then
                    Return
                End If
                lCIUAddress = mModbusSentCommand.mCommAddress
                lFunctionIndex = mModbusSentCommand.mFunction
            Finally
                _lockSentCommandData.ExitReadLock()
            End Try
        End If

        ' On a 3 s timeout the incoming bytes are dropped, not buffered.
        If Monitor.TryEnter(_LockInputMessage, 3000) Then
            Dim lFrameBeginIndex As Integer
            Try
                _ReceivedBuffer.AddRange(pMessage)
                lFrameBeginIndex = -1
                If _ReceivedBuffer.Count = 0 Then Return

                Do
                    If _ReceivedBuffer.Count < 5 Then Exit Do
                    lFrameBeginIndex = -1
                    For i As Integer = 0 To _ReceivedBuffer.Count - 2
                        ' Accepts either the expected function or its exception form with bit 0x80
                        ' set, for example 3 or 0x83.
                        If Convert.ToInt32(_ReceivedBuffer(i)) = lCIUAddress AndAlso (Convert.ToInt32(_ReceivedBuffer(i + 1)) = lFunctionIndex OrElse Convert.ToInt32(_ReceivedBuffer(i + 1)) = (CInt(lFunctionIndex) Or &H80)) Then
                            lFrameBeginIndex = i
                            Exit For
                        End If
                    Next i
                    If lFrameBeginIndex < 0 Then
                        ' When no start is found, only the last byte is kept, since it may be an
                        ' address whose function byte has not arrived yet.
                        _ReceivedBuffer.RemoveRange(0, _ReceivedBuffer.Count - 1)
                        Return
                    End If

                    If lFrameBeginIndex > 0 Then
                        _ReceivedBuffer.RemoveRange(0, lFrameBeginIndex)
                        lFrameBeginIndex = 0
                    End If
                    If _ReceivedBuffer.Count < 5 Then Exit Do

                    Dim lFunctionIdx As EMModbusFunction = _ReceivedBuffer(1)
                    Dim lFrameLength As Integer
                    If lFunctionIdx = EMModbusFunction.ReadCoil OrElse lFunctionIdx = EMModbusFunction.ReadDiscrete OrElse lFunctionIdx = EMModbusFunction.ReadHoldingRegister OrElse lFunctionIdx = EMModbusFunction.ReadInputRegister Then
                        ' A read reply is address, function, count, data and 2 CRC bytes, so a
                        ' count of 4 gives a 9-byte frame.
                        lFrameLength = _ReceivedBuffer(2) + 5
                    ElseIf lFunctionIdx = EMModbusFunction.PrecetHoldingRegister OrElse lFunctionIdx = EMModbusFunction.WriteSingleCoil Then
                        ' Write replies have a fixed length of 8 bytes.
                        lFrameLength = 8
                    ElseIf (CInt(lFunctionIdx) And &H80) <> 0 Then
                        ' An exception reply is address, function, code and 2 CRC bytes.
                        lFrameLength = 5
                    End If

                    If _ReceivedBuffer.Count < lFrameLength Then Exit Do

                    Dim lFrameList As List(Of Byte) = _ReceivedBuffer.GetRange(0, lFrameLength)
                    Dim lCalCRCCode() As Byte = ModbusFunction.getCRCCode(_ReceivedBuffer.GetRange(0, lFrameLength - 2).ToArray)
                    Dim lPacketCRCCode(1) As Byte
                    lPacketCRCCode(0) = lFrameList(lFrameLength - 2)
                    lPacketCRCCode(1) = lFrameList(lFrameLength - 1)
                    If ModbusFunction.checkCRC(lCalCRCCode, lPacketCRCCode) Then
                        _ReceivedBuffer.RemoveRange(0, lFrameLength)
                        parseReceivedData(lFrameList)
                    Else
                        ' On a CRC mismatch only the first byte is dropped and the scan resumes,
                        ' so a false start cannot swallow a real frame behind it.
                        _ReceivedBuffer.RemoveRange(0, 1)
                    End If

                Loop While _ReceivedBuffer.Count >= 7

            Finally
                Monitor.Exit(_LockInputMessage)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Returns the sent command's own buffer, not a copy, or Nothing when there is no command or
    ''' the 3 s lock times out.
    ''' </summary>
    Private Function getRequestData() As List(Of Byte)
        If _lockSentCommandData.TryEnterReadLock(3000) Then
            Try
                If mModbusSentCommand Is Nothing Then
                    Return Nothing
                End If
                Return mModbusSentCommand.mRequestBuffer
            Finally
                _lockSentCommandData.ExitReadLock()
            End Try
        End If
        Return Nothing
    End Function

    Private Sub parseReceivedData(ByVal pFrame As List(Of Byte))
        Dim lReceivePacket As PacketModbusRTUResponse = Nothing
        ' Takes the write lock because mModbusSentCommand is cleared here; on a 3 s timeout the
        ' frame is dropped and no handler runs.
        If _lockSentCommandData.TryEnterWriteLock(3000) Then
            Try
                If mModbusSentCommand Is Nothing Then Exit Sub
                lReceivePacket = New PacketModbusRTUResponse()
                ' A frame that fails to parse leaves the outstanding command set, so a later reply
                ' can still match it.
                If Not lReceivePacket.parse(pFrame) Then Exit Sub
                ' Only a matching reply is linked to its request, but any reply that parses clears
                ' the outstanding command.
                If mModbusSentCommand.compareAnswer(lReceivePacket) Then
                    mModbusSentCommand.mModbusResponse = lReceivePacket
                    lReceivePacket.mModbusRequest = mModbusSentCommand
                End If
                mModbusSentCommand = Nothing
            Finally
                _lockSentCommandData.ExitWriteLock()
            End Try
            ' The handlers below run after the write lock is released and are chosen by the kind
            ' of reply.
            receiveMessageCommon()
            If lReceivePacket.isReadFunction Then
                If lReceivePacket IsNot Nothing AndAlso lReceivePacket.mCommDevice IsNot Nothing Then
                    lReceivePacket.mCommDevice.handlerReadCommandReturn(lReceivePacket)
                End If
            ElseIf lReceivePacket.isWriteFunction Then
                If lReceivePacket IsNot Nothing AndAlso lReceivePacket.mCommDevice IsNot Nothing Then
                    lReceivePacket.mCommDevice.handlerWriteCommandReturn(lReceivePacket)
                End If
            ElseIf lReceivePacket.isExceptionFunction Then
                If lReceivePacket IsNot Nothing AndAlso lReceivePacket.mCommDevice IsNot Nothing Then
                    lReceivePacket.mCommDevice.handlerExceptionReturn(lReceivePacket)
                End If
            End If

        End If
    End Sub

    Public Overrides Function createNextCommand() As PacketRequestBase
        ' A command that is not an RTU request comes back as Nothing.
        Return TryCast(getNextCommand(getEmptyCommand), PacketModbusRTURequest)
    End Function

    Public Overrides Function getEmptyCommand() As PacketRequestBase
        Return New PacketModbusRTURequest(Me)
    End Function
End Class
