Imports Lorvinix.ProtocolParse
Imports Lorvinix.ShareModule
Imports Xunit

' How DalnoLix.TankMonitorFacade's ClientAgent gets whole Modbus TCP request frames out of the bytes its connection reads.
Public Class ProtocolParseTests

    ' Read holding registers 100..109 of unit 1, transaction 0x1234.
    Private Shared ReadOnly sRequest As Byte() = {&H12, &H34, 0, 0, 0, 6, 1, 3, 0, 100, 0, 10}
    Private Shared ReadOnly sRequest2 As Byte() = {&H12, &H35, 0, 0, 0, 6, 1, 4, 0, 0, 0, 2}

    Private Shared Function frames(pResults As List(Of SuccessFailResult(Of Byte()))) As List(Of Byte())
        Return pResults.Where(Function(r) r.isTrue()).Select(Function(r) r.mValue).ToList()
    End Function

    <Fact>
    Public Sub AWholeFrameComesBackAsOneSuccess()
        Using parser As New ProtocolParse(EMParseType.ModbusTCPLocal)
            Dim results = parser.handleMessage(sRequest)
            Assert.Single(results)
            Assert.True(results(0).isTrue())
            Assert.Equal(sRequest, results(0).mValue)
        End Using
    End Sub

    <Fact>
    Public Sub AFrameInTwoPiecesWaitsForTheRest()
        Using parser As New ProtocolParse(EMParseType.ModbusTCPLocal)
            ' the first piece ends inside the header, the second holds the rest
            Assert.Empty(parser.handleMessage(sRequest.Take(4).ToArray()))
            Dim results = parser.handleMessage(sRequest.Skip(4).ToArray())
            Assert.Equal({sRequest}, frames(results))
            Assert.Single(results)
        End Using
    End Sub

    <Fact>
    Public Sub TwoFramesInOneReadComeBackInOrderAndAThirdPartOneWaits()
        Using parser As New ProtocolParse(EMParseType.ModbusTCPLocal)
            Dim read = sRequest.Concat(sRequest2).Concat(sRequest.Take(7)).ToArray()
            Assert.Equal({sRequest, sRequest2}, frames(parser.handleMessage(read)))
            Assert.Equal({sRequest}, frames(parser.handleMessage(sRequest.Skip(7).ToArray())))
        End Using
    End Sub

    <Fact>
    Public Sub JunkAndABadHeaderFailAndTheNextFrameIsFound()
        Using parser As New ProtocolParse(EMParseType.ModbusTCPLocal)
            ' protocol id 1 and a length of 0x0106 can start no frame
            Dim junk As Byte() = {&H12, &H34, 0, 1, 1, 6, 1, 3}
            Dim results = parser.handleMessage(junk.Concat(sRequest).ToArray())
            Assert.True(results.First().isFalse())
            Assert.Equal({sRequest}, frames(results))
            ' nothing of the junk stays behind to spoil the next frame
            Assert.Equal({sRequest2}, frames(parser.handleMessage(sRequest2)))
        End Using
    End Sub
End Class
