' Runs Modbus TCP communication for one protocol instance. start runs the shared Modbus setup,
' posts a status-bar message and then calls the base start. createIOAdapter opens a TCP or virtual
' channel whose incoming bytes arrive at getInputMessage. Those bytes collect in _ReceivedBuffer
' and are cut into frames using the header of the request held in _SentCommandData. Each frame is
' parsed, checked against that request and handed to the request's device. _lockSentCommandData
' guards _SentCommandData, and a processed reply clears it.
Imports DalnoLix.Entity
Imports Lorvinix

Public Class ProtocolModbusTcp
    Inherits ProtocolModbusBase


    Public Overrides Function start() As Lorvinix.ShareModule.SuccessFailResult

        runModbusCommon()

        MyHub.mBase.mMessageCenter.addMessage(mPortName & "开始通讯", DalnoLix.Contracts.Base.EMMessageStatus.EMNormal, DalnoLix.Contracts.Base.EMGlobalMessageShowLocation.StatusBar)


        Return MyBase.start
    End Function


    ''' <summary>
    ''' Udp and any unlisted type fall back to TCP, and Virtual is used only when haveVirtualComm
    ''' answers yes. The adapter is initialised before success is returned.
    ''' </summary>
    Protected Overrides Function createIOAdapter(Optional pCommChannelType As EMCommChannelType = EMCommChannelType.Tcp) As Lorvinix.ShareModule.SuccessFailResult

        Dim mCommChannelTypeLocal As EMCommChannelType
        mCommChannelTypeLocal = pCommChannelType
        Select Case pCommChannelType
            Case EMCommChannelType.Udp
                mCommChannelTypeLocal = EMCommChannelType.Tcp
            Case EMCommChannelType.Virtual
                If haveVirtualComm.mResult = Lorvinix.Contracts.Share.EMYesNo.resultYes Then
                    mCommChannelTypeLocal = EMCommChannelType.Virtual
                Else
                    mCommChannelTypeLocal = EMCommChannelType.Tcp
                End If
            Case Else
                mCommChannelTypeLocal = EMCommChannelType.Tcp
        End Select
        Select Case mCommChannelTypeLocal
            Case EMCommChannelType.Tcp
                ' The adapter's incoming data is routed to getInputMessage.
                Dim mAdapter = New TcpClientCommunicationAdapter(mCommConfig, New DGReceiveData(AddressOf getInputMessage))
                mIOAdapter = mAdapter

                _commChannelType = EMCommChannelType.Tcp
            Case EMCommChannelType.Virtual
                mIOAdapter = New VirtualIOAdapter(mCommConfig, New DGReceiveData(AddressOf getInputMessage))
                _commChannelType = EMCommChannelType.Virtual
        End Select

        If mIOAdapter IsNot Nothing Then
            mIOAdapter.init()
            Return Lorvinix.ShareModule.SuccessFailResult.mSuccessResult

        Else
            Return Lorvinix.ShareModule.SuccessFailResult.mDoNothingResult
        End If

    End Function

    Public Overrides Sub getInputMessage(pMessage() As Byte)
        MyBase.getInputMessage(pMessage)
        If mHalt Then Exit Sub
        If pMessage Is Nothing OrElse pMessage.Length = 0 Then Exit Sub
        _ReceivedBuffer.AddRange(pMessage)
        Dim ix As Integer = -1
        If _ReceivedBuffer.Count = 0 Then Exit Sub

        Dim mCommand As PacketModbusTcpRequest = Nothing
        ''判断是否和当前的请求一致
        If _lockSentCommandData.TryEnterReadLock(3000) Then
            Try
                If _SentCommandData Is Nothing Then Exit Sub

                mCommand = _SentCommandData
            Finally
                _lockSentCommandData.ExitReadLock()
            End Try

            Do
                ' Eight bytes is the shortest frame worth searching: the seven-byte Modbus TCP
                ' header plus a function byte.
                If _ReceivedBuffer.Count < 8 Then
                    Exit Do
                End If
                ix = -1

                ' Looks for the sent request's transaction and protocol bytes, so only a reply to
                ' the current request is framed.
                For mix = 0 To _ReceivedBuffer.Count - 4
                    If _ReceivedBuffer(mix) = mCommand.mTranByte0 AndAlso _ReceivedBuffer(mix + 1) = mCommand.mTranByte1 AndAlso _ReceivedBuffer(mix + 2) = mCommand.mProtocolByte0 AndAlso
                        _ReceivedBuffer(mix + 3) = mCommand.mProtocolByte1 Then
                        ix = mix
                        Exit For
                    End If
                Next

                ' If no match is found anywhere, all but the last 3 bytes are dropped, since they
                ' may start a header that is not complete yet.
                If ix < 0 Then
                    _ReceivedBuffer.RemoveRange(0, _ReceivedBuffer.Count - 3)
                    Exit Sub
                End If

                If ix > 0 Then
                    ''有数据多余的数据，过滤掉
                    _ReceivedBuffer.RemoveRange(0, ix)
                    ix = 0
                End If
                If _ReceivedBuffer.Count < 8 Then
                    Exit Do
                End If

                ' Bytes 4 and 5 give the length of everything after the first six bytes, and only
                ' byte 5 is read. Example: byte 5 equal to 5 gives an 11-byte frame.
                Dim mTotalLen As Integer = _ReceivedBuffer(5) + 6
                ' A partial frame stays buffered until more bytes arrive.
                If _ReceivedBuffer.Count < mTotalLen Then
                    Exit Do
                End If
                Dim mFrame = _ReceivedBuffer.GetRange(0, mTotalLen)
                _ReceivedBuffer.RemoveRange(0, mTotalLen)
                parseReceivedData(mFrame)

                If _ReceivedBuffer.Count < 7 Then
                    Exit Do
                End If
            Loop

        End If
    End Sub

    ''' <summary>
    ''' Works under the write lock so that the pending request cannot change while the reply is
    ''' matched. The request is cleared whether or not compareAnswer accepts the reply. Only an
    ''' accepted reply gets mModbusRequest, and with it the device that the handler calls below
    ''' require.
    ''' </summary>
    Private Sub parseReceivedData(pFrame As List(Of Byte))
        If _SentCommandData Is Nothing Then Exit Sub
        Dim mResponseData As PacketModbusTcpResponse = Nothing
        ''判断是否和当前的请求一致
        If _lockSentCommandData.TryEnterWriteLock(3000) Then
            Try
                If _SentCommandData Is Nothing Then Exit Sub
                mResponseData = New PacketModbusTcpResponse()
                If mResponseData.parse(pFrame) = False Then Exit Sub
                If mModbusSentCommand.compareAnswer(mResponseData) Then
                    mModbusSentCommand.mModbusResponse = mResponseData
                    mResponseData.mModbusRequest = _SentCommandData
                End If

                _SentCommandData = Nothing

            Finally
                _lockSentCommandData.ExitWriteLock()
            End Try
            receiveMessageCommon()
            ' Selects the device handler by the reply's function: read replies first, then single
            ' writes, then exception replies.
            If mResponseData.isReadFunction Then
                If mResponseData IsNot Nothing AndAlso mResponseData.mCommDevice IsNot Nothing Then
                    mResponseData.mCommDevice.handlerReadCommandReturn(mResponseData)
                End If
            ElseIf mResponseData.isWriteFunction Then
                If mResponseData IsNot Nothing AndAlso mResponseData.mCommDevice IsNot Nothing Then
                    mResponseData.mCommDevice.handlerWriteCommandReturn(mResponseData)
                End If
            ElseIf mResponseData.isExceptionFunction Then
                If mResponseData IsNot Nothing AndAlso mResponseData.mCommDevice IsNot Nothing Then
                    mResponseData.mCommDevice.handlerExceptionReturn(mResponseData)
                End If
            End If
        End If
    End Sub

    Sub New(pGID As Guid, pManager As TankProtocolManager)
        MyBase.New(pGID, pManager)
    End Sub

    ''' <summary>
    ''' getNextCommand is given a fresh empty TCP request; TryCast returns Nothing if its result is
    ''' not a PacketModbusTcpRequest.
    ''' </summary>
    Public Overrides Function createNextCommand() As PacketRequestBase
        Return TryCast(getNextCommand(getEmptyCommand), PacketModbusTcpRequest)
    End Function

    Public Overrides Function getEmptyCommand() As PacketRequestBase
        Return New PacketModbusTcpRequest(Me)
    End Function
End Class
