' Exchanges request and reply packets with gauges through a TankCommunicationAdapter, which calls
' getInputMessage back with raw bytes. Each send wraps a request in a PacketEnrafRequest and
' records it as the single pending command before the bytes go out. getInputMessage cuts
' STX-started frames out of a shared buffer and passes each one to handleReceivedMessage. That
' method checks the XOR checksum, pairs the reply with the pending request, raises
' eMessageReceived and sends type Z gauge replies to answerZ. The pending request and the
' wait-gauge state come from the base class and are guarded by its mutexes, so a reply can only be
' matched after its request was recorded.
Imports System
Imports System.Timers

Public Class ProtocolEnraf
    Inherits ProtocolBase
    Public Const STX As Integer = 2
    Public Const ETX As Integer = 3
    Public Const ACK As Integer = 6
    Public Const TOI_B As Integer = &H42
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

    ''' <summary>
    ''' Counts checksum failures in a row; a good frame resets it to zero, and it wraps to zero
    ''' after the sixth failure. A bad frame is dropped either way.
    ''' </summary>
    Private _BCCCheckErrorCount As Integer = 0

#Region " Properties"
    Private _CommunicationAdapter As IOAdapterBase
    Protected _checkCIU As Boolean = False

    ''' <summary>
    ''' the gauge at the current position of the gauge enumerator
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property mCurrentGauge() As GaugeBase
        Get
            ' Returns Nothing until run has created the enumerator, or while the enumerator has no
            ' current item.
            If _GaugeEnumerator Is Nothing OrElse _GaugeEnumerator.Current Is Nothing Then
                Return Nothing
            End If
            Return CType(_GaugeEnumerator.Current, GaugeBase)
        End Get
    End Property

    ''' <summary>
    ''' the protocol is run
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides ReadOnly Property mIsRun() As Boolean
        Get
            ' mCIUFound is set by every getInputMessage call, so this turns True after the first
            ' adapter callback while the adapter stays connected.
            If Not (mIOAdapter.disConnected) _
               And mCIUFound Then
                Return True
            End If
            Return False
        End Get
    End Property

    ''' <summary>
    '''mIOAdapter
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>Summary of _CommunicationAdapter.</remarks>
    Public Overrides Property mIOAdapter() As IOAdapterBase
        Get
            Return _CommunicationAdapter
        End Get
        Set(ByVal Value As IOAdapterBase)
            _CommunicationAdapter = Value
        End Set
    End Property

    ''' <summary>
    ''' get instrument adapter by configuration
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub createIOAdapter()
        ' An existing adapter is kept. runMainComm is the path that always replaces it.
        If mIOAdapter Is Nothing Then
            mIOAdapter = New TankCommunicationAdapter(mCommConfig, AddressOf getInputMessage)
            mIOAdapter.init()
        End If
    End Sub


    ''' <summary>
    ''' start
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function run() As Boolean
        ' The enumerator is built only once, so gauges added to mGaugeList later are not in it.
        If (_GaugeEnumerator Is Nothing) Then _GaugeEnumerator = mGaugeList.Values.GetEnumerator()
        createIOAdapter()
        'start the communication
        mAutoPatrol = True
        _GaugeCount = mGaugeList.Count

        'clear waiting data
        clearWaitGauge()
        clearSentCommand()

        _LastTime = DateTime.Now
        ' The adapter is started before the base run, so callbacks can arrive as soon as
        ' patrolling begins.
        mIOAdapter.run()
        MyBase.run()

        Return True
    End Function


    Public Overrides Sub heartBeat()

    End Sub


    ''' <summary>
    ''' send a request
    ''' </summary>
    ''' <param name="pGauge">Gauge which gets the request</param>
    ''' <param name="pZCommand">self defined command placed in the request packet</param>
    ''' <remarks></remarks>
    Protected Sub sendZCommand(ByVal pGauge As GaugeBase, ByVal pZCommand As String, ByVal pImportant As Boolean)
        ' The request carries a free-form command string. Its reply comes back as record type Z
        ' and is handled by answerZ.
        Dim sendData As New PacketEnrafRequest(Me, pGauge, pZCommand, pImportant)
        sendCommandBase(sendData)
    End Sub

    ''' <summary>
    ''' send a request
    ''' </summary>
    ''' <param name="pGauge">Gauge which gets the request</param>
    ''' <param name="pTypeOfRecordAsc">request code (see enraf manual), this code is placed in field 4 of the request packet</param>
    ''' <remarks></remarks>
    Protected Sub sendCommand(ByVal pGauge As GaugeBase, ByVal pTypeOfRecordAsc As Integer, ByVal pImportant As Boolean)
        Dim sendData As New PacketEnrafRequest(Me, pGauge, pTypeOfRecordAsc, pImportant)
        sendCommandBase(sendData)
    End Sub

    ''' <summary>
    ''' send a request to CIU
    ''' </summary>
    ''' <param name="pTypeOfRecord">request code (see enraf manual), this code is placed in field 4 of the request packet</param>
    ''' <remarks></remarks>
    Protected Sub sendCommand2CIU(ByVal pTypeOfRecord As Char, ByVal pImportant As Boolean)
        ' This request is addressed by mCIUAddress alone, with no gauge.
        Dim sendData As New PacketEnrafRequest(mCIUAddress, pTypeOfRecord, pImportant)
        sendCommandBase(sendData)
    End Sub

    Public Sub New(ByVal pGID As Guid)
        MyBase.New(pGID)

    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub


    ''' <summary>
    ''' Only one request is pending at a time. A new send replaces the previous one, so a late reply
    ''' to the old request no longer matches.
    ''' </summary>
    Protected Overrides Sub sendCommandBase(ByVal pSendData As PacketRequestBase)
        If pSendData Is Nothing Then Exit Sub
        ' The implicit conversion requires an Enraf request packet; any other PacketRequestBase
        ' fails here.
        Dim lPacketEnrafRequest As PacketEnrafRequest = pSendData
        ' If the mutex is not free within 500 ms, nothing is recorded and nothing is sent.
        If _lockSentCommandData.WaitOne(500, False) Then
            Try
                _SentCommandData = pSendData  ' set current working data
                _SentCommandData.mRequestTime = DateTime.Now
            Finally
                _lockSentCommandData.ReleaseMutex()
            End Try

            ' The bytes are sent outside the lock, so a fast reply can take the mutex in
            ' handleReceivedMessage. An IOAdapterException is ignored here, and any other
            ' exception is shown in a message box.
            Try
                mIOAdapter.sendData(lPacketEnrafRequest.createRequestBytes)
            Catch ex As IOAdapterException
            Catch e As Exception
                MsgBox(e.Message)
            End Try
        End If
    End Sub

    Public Overrides Function runMainComm() As Boolean
        ' Waits up to 5 s for the patrol mutex and returns False on a timeout or an exception.
        If _MutexPatrol.WaitOne(5000, False) Then
            Try
                closeIOAdapter()

                ' Always builds a fresh adapter after closing the old one, unlike createIOAdapter.
                mIOAdapter = New TankCommunicationAdapter(mCommConfig, AddressOf getInputMessage)
                mIOAdapter.init()
                Return mIOAdapter.run()
            Catch e As Exception
                MsgBox(e.Message)
            Finally
                _MutexPatrol.ReleaseMutex()
            End Try
        End If
        Return False
    End Function

    Protected Overrides Sub restartIOAdapter()
        Do
            ' _pause stays True for the whole retry loop. It is cleared only when a restart
            ' succeeds, so it remains True after giving up.
            _pause = True
            _restartCounter += 1
            Try
                Me.closeIOAdapter()
                Me.createIOAdapter()
                mIOAdapter.run()
                _pause = False
                Exit Do
            Catch e As Exception
                ' When the counter starts at zero, the 31st failed attempt sets mHalt and leaves.
                ' That is after about 30 one-second sleeps.
                If _restartCounter > 30 Then
                    _restartCounter = 0
                    mHalt = True
                    Exit Do
                End If
                System.Threading.Thread.Sleep(1000)
            End Try
        Loop Until _restartCounter > 60
        _restartCounter = 0
    End Sub

#End Region

#Region "getInputMessage"


    Public Event eMessageReceived As InstrumentMessageReceivedEventHandler
    ''' <summary>
    ''' Serializes adapter callbacks so that only one thread appends to and parses _ReceivedBuffer
    ''' at a time.
    ''' </summary>
    Dim _messageLock As New Object()

    ''' <summary>
    '''  Call Back Method for IO Adapter when a message wad received
    ''' </summary>
    ''' <param name="pMessage"></param>
    ''' <remarks></remarks>
    Public Overrides Sub getInputMessage(ByVal pMessage() As Byte)
        Dim lEndPos As Integer
        Dim lBeginPos As Integer
        Dim newFrame As List(Of Byte)

        ' Set before the null check, so even an empty callback counts as contact.
        mCIUFound = True
        _LastTime = DateTime.Now

        If pMessage Is Nothing Then Exit Sub
        If pMessage.Length = 0 Then Exit Sub

        SyncLock _messageLock
            _ReceivedBuffer.AddRange(pMessage)
            Dim lIsComplete As Boolean = False
            lBeginPos = -1
            If _ReceivedBuffer.Count = 0 Then Exit Sub
            ' Bytes without any STX can never start a frame, so they are discarded.
            If Not (_ReceivedBuffer.Contains(STX)) Then
                _ReceivedBuffer.Clear()
                Exit Sub
            End If
            Do
                ' Starts at index 0 because lBeginPos is -1. After a Continue Do it starts just
                ' past the previous STX.
                lBeginPos = _ReceivedBuffer.IndexOf(STX, lBeginPos + 1)
                If lBeginPos = -1 Then
                    _ReceivedBuffer.Clear()
                    Exit Sub
                End If
                ''##Get the ETX index
                lEndPos = _ReceivedBuffer.IndexOf(ETX, lBeginPos)
                ' With no ETX after this STX and no later STX, the loop exits and the partial
                ' frame waits in the buffer for more bytes. If a later STX exists, everything up
                ' to and including this STX is dropped.
                If lEndPos < 0 Then
                    Dim lTemp As Integer
                    ' if lEndpos=-1 : not complete
                    lTemp = _ReceivedBuffer.IndexOf(STX, lBeginPos + 1)
                    If lTemp = -1 Then
                        Exit Do
                    Else
                        ''##Remove the first part if not complete
                        _ReceivedBuffer.RemoveRange(0, lBeginPos + 1)

                    End If
                Else
                    Dim lTemp As Integer
                    ' Searches positions lBeginPos+1 through lEndPos for a second STX. One found
                    ' there means the earlier start was cut off, so parsing restarts from it.
                    lTemp = _ReceivedBuffer.IndexOf(STX, lBeginPos + 1, lEndPos - lBeginPos)
                    If lTemp = -1 Then
                        ' The frame takes one byte after the ETX. It is included in the checksum
                        ' in handleReceivedMessage.
                        lEndPos = lEndPos + 1 ''##for RemoveRange function parameter
                        ' A frame is taken only once the byte after its ETX has arrived. For
                        ' example, with buffer 02 a b 03 06, ETX is at 3 and lEndPos becomes 4,
                        ' which is less than Count 5, so the frame is all five bytes.
                        If lEndPos >= _ReceivedBuffer.Count Then Exit Sub
                        If lEndPos - lBeginPos + 1 > _ReceivedBuffer.Count Then Exit Sub
                        newFrame = _ReceivedBuffer.GetRange(lBeginPos, lEndPos - lBeginPos + 1)
                        ' Removes any junk before the STX together with the frame itself.
                        _ReceivedBuffer.RemoveRange(0, lEndPos + 1)

                        ' handle frame
                        Try
                            ' Exceptions from one frame are ignored so that the remaining buffered
                            ' frames are still parsed.
                            handleReceivedMessage(newFrame)
                        Catch e As System.Exception
                        End Try
                    Else
                        ' second STX  before  first ETX   ->
                        ' not completed
                        Continue Do
                    End If
                End If
                lBeginPos = -1
            Loop While _ReceivedBuffer.Contains(STX)

            ' Leftover bytes with no STX cannot form a frame, so the buffer is emptied.
            If Not (_ReceivedBuffer.Contains(STX)) Then
                _ReceivedBuffer.Clear()
            End If
        End SyncLock
    End Sub

    ''' <summary>
    ''' handle enraf schema
    ''' <example>
    ''' 10.23.42.11.55.3A.30.30.30.30.30.30.31.31.31.32.31.2D.20.20.20.20.33.38.37.34.39.30.34.2D.20.20.20.20.20.20.20.30.30.30.30.30.33.12.10.03.06     
    ''' </example>
    ''' </summary>
    ''' <param name="pFrame"></param>
    ''' <remarks></remarks>
    Private Sub handleReceivedMessage(ByVal pFrame As List(Of Byte))
        Dim lGaugeAddress As Integer
        Dim gauge As GaugeEnraf
        Dim lCIUAddress As Integer
        Dim lResponseExpected As String
        Dim BCC As Byte = 0

        ' Index 0, the STX, is skipped. The XOR of every later byte, masked to 7 bits and
        ' including the ETX and the trailing check byte, must come out zero.
        For i = 1 To pFrame.Count - 1
            BCC = BCC Xor (Convert.ToByte(pFrame(i) And &H7F))
        Next

        If BCC <> 0 Then
            _BCCCheckErrorCount += 1
            If _BCCCheckErrorCount > 5 Then
                _BCCCheckErrorCount = 0
                Exit Sub
            End If
        Else
            ' Only a frame whose checksum passes reaches parsing and matching.
            _BCCCheckErrorCount = 0
            Dim receivedMessage As PacketEnrafResponse
            Dim sentMessage As PacketEnrafRequest = Nothing

            receivedMessage = New PacketEnrafResponse(mCIUAddress)

            ' If the mutex is not free within 500 ms, sentMessage stays Nothing and the frame is
            ' dropped below.
            If _lockSentCommandData.WaitOne(500, False) Then
                Try
                    If _SentCommandData Is Nothing Then Exit Sub ' no behavior defined yet


                    sentMessage = _SentCommandData

                    If Not (receivedMessage.parse(pFrame)) Then Exit Sub    ' not a valid message


                    ' Replies that do not answer the pending request are ignored, and the request
                    ' stays pending.
                    If Not (sentMessage.compareAnswer(receivedMessage)) Then Exit Sub    ' same field no 1 to 4 within request and reply

                    sentMessage.mResponse = receivedMessage
                    receivedMessage.mRequest = sentMessage
                    ' Clearing the pending request means a duplicate reply will not match again.
                    _SentCommandData = Nothing
                Finally
                    _lockSentCommandData.ReleaseMutex()
                End Try
            End If

            If sentMessage Is Nothing Then
                Exit Sub
            End If

            lResponseExpected = receivedMessage.mResponseString
            ' Listeners get every matched reply before the CIU or gauge routing runs.
            RaiseEvent eMessageReceived(Me, New ProtocolDataEventArgs(receivedMessage))

            lCIUAddress = receivedMessage.mCIUAddress
            If receivedMessage.mIsCIUCommand Then
                'set CIUAddress
                Select Case receivedMessage.mCIUValue
                    ' An "@" reply clears the waiting gauge, but only if its mutex can be taken
                    ' within 1 s.
                    Case "@" ' adjust CIU address
                        If _lockWaitGauge.WaitOne(1000, False) Then
                            Try
                                If mWaitGauge IsNot Nothing Then
                                    ' received correct response for last gauge =>
                                    clearWaitGauge()
                                End If
                            Finally
                                _lockWaitGauge.ReleaseMutex()
                            End Try
                        End If
                        Exit Sub
                    ' A "P" or "R" reply ends handling here. Any other CIU value falls through and
                    ' does nothing more.
                    Case "P"
                        'no answer (ERROR)
                        Exit Sub
                    Case "R"
                        Exit Sub
                End Select
            Else
                lGaugeAddress = receivedMessage.mGaugeAddress
                clearWaitGauge()
                ' Replies from addresses that are not in mGaugeList are dropped after the waiting
                ' gauge is cleared.
                If Not mGaugeList.ContainsKey(lGaugeAddress) Then Exit Sub
                gauge = mGaugeList(lGaugeAddress)

                If gauge Is Nothing Then Exit Sub
                Try
                    ' Only type Z records are processed further, and any exception they raise is
                    ' ignored here.
                    Select Case receivedMessage.mTypeOfRecord
                        Case "Z"c

                            ' self defined command
                            answerZ(gauge, receivedMessage)
                    End Select

                Catch e As Exception
                End Try
            End If
        End If
    End Sub

#End Region

    Private Sub answerZ(ByVal pGauge As GaugeEnraf, ByVal pResult As PacketEnrafResponse)
        If pGauge Is Nothing Then Exit Sub
        ' The result value is forwarded only when the command starts with "3A". Its first two
        ' characters are stripped before it goes to the gauge's handler.
        If String.IsNullOrEmpty(pResult.mZCommand) Then Exit Sub
        If pResult.mZCommand(0) = "3"c AndAlso
           pResult.mZCommand(1) = "A"c Then
            pGauge.raiseEventValueReceivedHandler(EnumGaugeValueType._3A, pResult.mResultValue.Substring(2))
        End If
    End Sub

End Class
