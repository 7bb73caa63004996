''' <summary>
''' The Enraf GPU rules the gauge debug tool rests on, through its own protocol classes without a
''' port: the request frames the request adapter builds, and how ProtocolEnraf takes replies apart
''' (buffering, check byte, matching the one outstanding request, CIU replies, the 3A status).
''' </summary>
Public Class EnrafRuleTests

    Private Shared Function frame(ByVal pText As String) As Byte()
        Dim lBytes As New List(Of Byte) From {2}
        lBytes.AddRange(Text.Encoding.ASCII.GetBytes(pText))
        lBytes.Add(3)
        Dim lBCC As Byte = 0
        For i As Integer = 1 To lBytes.Count - 1
            lBCC = lBCC Xor CByte(lBytes(i) And &H7F)
        Next
        lBytes.Add(lBCC)
        Return lBytes.ToArray
    End Function

    ''' <summary>A protocol on CIU pCIU with gauge 5, whose adapter is never opened (sends go nowhere).</summary>
    Private Shared Function newProtocol(ByVal pCIU As Integer, ByRef pGauge As GaugeEnraf) As ProtocolEnraf
        Dim lConfig As New Config_CIU(True) With {.commPort = "unused", .fCIUAddress = pCIU, .fDelayMSecond = 500}
        Dim lProtocol As New ProtocolEnraf(Guid.NewGuid)
        lProtocol.init(lConfig)
        lProtocol.mIOAdapter = New TankCommunicationAdapter(lConfig, AddressOf lProtocol.getInputMessage)
        pGauge = New GaugeEnraf(5)
        pGauge.mContextProtocol = lProtocol
        lProtocol.mGaugeList.Add(5, pGauge)
        Return lProtocol
    End Function

    <Fact>
    Public Sub RequestsAreFramedWithCIUGaugeRecordAndCheckByte()
        Dim lGauge As GaugeEnraf = Nothing
        Dim lProtocol As ProtocolEnraf = newProtocol(1, lGauge)
        Dim lAdapter As New EnrafProtocolRequesAdapter(lProtocol, lProtocol)
        ' Standard records go as record letters, anything else as an upper-cased Z command.
        Assert.Equal(New Byte() {2, &H31, &H30, &H35, &H42, &H41, 3, &H34}, lAdapter.request(lGauge, "BA", False).mRequestBufferBytes)
        Assert.Equal(New Byte() {2, &H31, &H30, &H35, &H42, &H42, 3, &H37}, lAdapter.request(lGauge, "bb", False).mRequestBufferBytes)
        Assert.Equal(New Byte() {2, &H31, &H30, &H35, &H42, &H5A, &H33, &H41, 3, &H5D}, lAdapter.request(lGauge, "3a", False).mRequestBufferBytes)
        Assert.Equal(frame("105BZW2=ENRAF2"), lAdapter.request(lGauge, "W2=ENRAF2", False).mRequestBufferBytes)
        ' A two-digit CIU address takes two characters; a CIU command has no gauge address.
        Dim lGauge12 As GaugeEnraf = Nothing
        Dim lProtocol12 As ProtocolEnraf = newProtocol(12, lGauge12)
        Assert.Equal(frame("1205BA"), New EnrafProtocolRequesAdapter(lProtocol12, lProtocol12).request(lGauge12, "BA", False).mRequestBufferBytes)
        Assert.Equal(frame("1BX"), New PacketEnrafRequest(1, "X"c, False).createRequestBytes)
    End Sub

    <Fact>
    Public Sub RepliesAreBufferedCheckedAndMatchedToTheOutstandingRequest()
        Dim lGauge As GaugeEnraf = Nothing
        Dim lProtocol As ProtocolEnraf = newProtocol(1, lGauge)
        Dim lAdapter As New EnrafProtocolRequesAdapter(lProtocol, lProtocol)
        Dim lReplies As New List(Of PacketEnrafResponse)
        AddHandler lProtocol.eMessageReceived, Sub(s, e) lReplies.Add(e.mCommandData)

        Dim lRequest As PacketEnrafRequest = lAdapter.request(lGauge, "BB", False)
        ' A reply with a wrong check byte is dropped, and so is a reply to another record.
        Dim lBad As Byte() = frame("105BB--006090")
        lBad(lBad.Length - 1) = lBad(lBad.Length - 1) Xor CByte(1)
        lProtocol.getInputMessage(lBad)
        lProtocol.getInputMessage(frame("105BC--+022.1"))
        Assert.Empty(lReplies)
        ' Leading junk, and a start that a second STX restarts, are dropped; a frame split over
        ' two reads is joined.
        Dim lGood As Byte() = frame("105BB--006090")
        lProtocol.getInputMessage(New Byte() {&H55, 2, &H31, &H30})
        lProtocol.getInputMessage(lGood.Take(6).ToArray)
        Assert.Empty(lReplies)
        lProtocol.getInputMessage(lGood.Skip(6).ToArray)
        Assert.Single(lReplies)
        Assert.Same(lRequest, lReplies(0).mRequest)
        Assert.Equal(5, lReplies(0).mGaugeAddress)
        Assert.Equal("B"c, lReplies(0).mTypeOfRecord)
        Assert.Equal("--006090", lReplies(0).mResultValue)
        ' Each request matches one reply only.
        lProtocol.getInputMessage(lGood)
        Assert.Single(lReplies)
    End Sub

    <Fact>
    Public Sub StatusAndCIURepliesReachTheirReceivers()
        Dim lGauge As GaugeEnraf = Nothing
        Dim lProtocol As ProtocolEnraf = newProtocol(12, lGauge)
        Dim lAdapter As New EnrafProtocolRequesAdapter(lGauge, lProtocol)
        Dim lStatus As New List(Of Object)
        AddHandler lGauge.eValueReceived, Sub(s, e) If e.mGaugeValueType = EnumGaugeValueType._3A Then lStatus.Add(e.mValue)
        Dim lReplies As New List(Of PacketEnrafResponse)
        AddHandler lProtocol.eMessageReceived, Sub(s, e) lReplies.Add(e.mCommandData)

        ' The 3A status (the gauge and level status characters) goes to the gauge; with a
        ' two-digit CIU address every field moves one place.
        lAdapter.requestZ3A(lGauge, False)
        lProtocol.getInputMessage(frame("1205BZ3A-W"))
        Assert.Equal(New Object() {"-W"}, lStatus.ToArray)
        ' A reply to another Z command does not match a 3A request.
        lAdapter.requestZ3A(lGauge, False)
        lProtocol.getInputMessage(frame("1205BZP1@@@@@+055.102"))
        Assert.Single(lReplies)
        ' The CIU's own reply (here "no answer" from the gauge) matches any request on that CIU.
        lProtocol.getInputMessage(frame("12P"))
        Assert.Equal(2, lReplies.Count)
        Assert.True(lReplies(1).mIsCIUCommand)
        Assert.Equal("P", lReplies(1).mCIUValue)
        Assert.Single(lStatus)
    End Sub
End Class
