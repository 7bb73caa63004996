Imports DalnoLix.Entity
Imports Lorvinix.ShareModule
Imports DalnoLix.ShareModule
Imports Xunit

' The request/response packets of the gauge protocols and the Enraf poll commands.
Public Class PacketAndCommandTests

    ' A request with fixed bytes (the protocol classes that build real frames live in the monitor).
    Private Class FrameRequest
        Inherits PacketRequestBase
        Public Sub New(pAddress As Integer, ParamArray pBytes() As Byte)
            mCommAddress = pAddress
            mRequestBuffer.AddRange(pBytes)
        End Sub
        Public Overrides Function compareAnswer(pData As PacketResponseBase) As Boolean
            Return True
        End Function
        Public Overrides Function createRequestBytes() As Byte()
            Return mRequestBuffer.ToArray
        End Function
    End Class

    <Fact>
    Public Sub ARequestShowsItsBytesAsHexAndKeepsItsFirstSendTime()
        Dim lRequest As New FrameRequest(1, &H1, &H3, &H0, &HA, &H0, &H2)
        Assert.Equal("0103000A0002", lRequest.toRequestHexString())

        ' The same frame to the same gauge is the same request; another gauge's is not.
        Assert.True(lRequest.Equals(lRequest, New FrameRequest(1, &H1, &H3, &H0, &HA, &H0, &H2)))
        Assert.False(lRequest.Equals(lRequest, New FrameRequest(2, &H1, &H3, &H0, &HA, &H0, &H2)))

        Dim lFirst As New Date(2024, 5, 1, 8, 0, 0)
        lRequest.mRequestTime = lFirst
        lRequest.mTryCounter = 1
        lRequest.mRequestTime = lFirst.AddSeconds(3)
        Assert.Equal(CType(lFirst, Date?), lRequest.mFirstRequestTime)
        Assert.Equal(CType(lFirst.AddSeconds(3), Date?), lRequest.mRequestTime)
    End Sub

    <Fact>
    Public Sub AnEnrafCommandFiresOnEveryIntervalthPollAndKnowsItsValue()
        ' A new command fires on its first poll, then on every third.
        Dim lCommand As New EnrafCommand("BB", 3)
        Dim lFired = Enumerable.Range(0, 7).Select(Function(i) lCommand.arriveTime()).ToArray()
        Assert.Equal({True, False, False, True, False, False, True}, lFired)

        Assert.Equal(EnumGaugeValueType.Temperature, New EnrafCommand("bb", 1).mGaugeValueType)
        Assert.Equal(EnumGaugeValueType.Density, New EnrafCommand("BC", 5).mGaugeValueType)
        Assert.Equal(EnumGaugeValueType.level, New EnrafCommand("BB", 1, EnumGaugeValueType.level).mGaugeValueType)
    End Sub
End Class
