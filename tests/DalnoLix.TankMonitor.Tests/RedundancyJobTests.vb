Imports DalnoLix.TankMonitor

''' <summary>
''' The tank monitor's redundancy job (master/standby).
''' </summary>
<Collection("TankMonitor")>
Public Class RedundancyJobTests
    Private ReadOnly _Fixture As TankMonitorFixture

    Public Sub New(pFixture As TankMonitorFixture)
        _Fixture = pFixture
    End Sub

    ''' <summary>
    ''' Two redundancy managers on this machine (the settings point both at localhost): the first
    ''' finds no partner and becomes master without blocking, the second connects as standby, data
    ''' crosses the link, and when the master stops the standby takes over as master.
    ''' </summary>
    <Fact>
    Public Sub RedundancyStandbyTakesOverWhenTheMasterStops()
        Dim lModule = _Fixture.mTankMonitor
        Dim lLicenceBefore = DalnoLix.MyHub.mBase.mSNControler.mSNData
        Dim lLicence = TankMonitorFixture.createLicence()
        lLicence.mFunction = lLicence.mFunction Or EnumSNFunction.mRemoting
        DalnoLix.MyHub.mBase.mSNControler.mSNData = lLicence
        Dim lPort As Integer = DatabaseFixture.freePort(), lPort2 As Integer = DatabaseFixture.freePort()
        With lModule.mProperty
            .mRemotingEnable = True
            ' this machine by name, as the options' default gives it
            .mRemotingServer = "localhost"
            ' the first program listens on lPort and looks for its partner on lPort2
            .mRemotingHostPort = lPort
            .mRemotingServerPort = lPort2
            .mRemotingClientPort = DatabaseFixture.freePort()
        End With
        Dim lStatuses As New List(Of String)
        Dim lHandler As TMRemotingStatusChange = Sub(s, e)
                                                     SyncLock lStatuses
                                                         lStatuses.Add(e.mStatus.ToString)
                                                     End SyncLock
                                                 End Sub
        AddHandler DalnoLix.MyHub.mBase.mGlobalEvent.eTMRemotingStatusChange, lHandler
        Dim lMaster As TMRemotingManager = Nothing, lStandby As TMRemotingManager = Nothing
        Try
            Assert.True(DalnoLix.MyHub.mBase.mSNControler.haveFunction(EnumSNFunction.mRemoting), "licence")
            lModule.mWaitRemoting = New Threading.ManualResetEvent(False)
            lMaster = New TMRemotingManager
            Assert.Equal(Lorvinix.ShareModule.EMHandleResult.handleOK, lMaster.init().mResult)
            Assert.Equal(Lorvinix.ShareModule.EMHandleResult.handleOK, lMaster.run().mResult)
            Assert.True(lModule.mWaitRemoting.WaitOne(0), "the start would wait")
            Assert.False(lMaster.mIsClient, "master")

            ' The master listens on its own thread; the standby looks for it once that has begun.
            Threading.Thread.Sleep(1000)
            ' the second program's settings: the other way round
            lModule.mProperty.mRemotingHostPort = lPort2
            lModule.mProperty.mRemotingServerPort = lPort
            lStandby = New TMRemotingManager
            lStandby.init()
            lStandby.run()
            Assert.True(lStandby.mIsClient, "standby")
            Dim lReceived As New List(Of String)
            AddHandler lMaster.mRemotingObject.eReceiveData, Sub(t, k, v)
                                                                  SyncLock lReceived
                                                                      lReceived.Add(t & "|" & k & "|" & v)
                                                                  End SyncLock
                                                              End Sub
            Dim lComm As Guid = Guid.NewGuid
            lStandby.responseCommData(lComm, "reply")
            waitFor(Function() lReceived.Count > 0, "data at the master")
            Assert.Equal("responseCommData|" & lComm.ToString & "|reply", lReceived(0))

            lMaster.Dispose()
            lMaster = Nothing
            waitFor(Function() Not lStandby.mIsClient, "takeover")
            waitFor(Function() lStatuses.Contains(Lorvinix.Remoting.EnumRemotingStatus.changeToMaster.ToString), "status")
            ' the new master listens on its own port, where the old one will look for it
            waitFor(Function() Net.NetworkInformation.IPGlobalProperties.GetIPGlobalProperties().GetActiveTcpListeners().Any(Function(e) e.Port = lPort2), "listening")
        Finally
            RemoveHandler DalnoLix.MyHub.mBase.mGlobalEvent.eTMRemotingStatusChange, lHandler
            If lMaster IsNot Nothing Then lMaster.Dispose()
            If lStandby IsNot Nothing Then lStandby.Dispose()
            lModule.mProperty.mRemotingEnable = False
            lModule.mWaitRemoting = Nothing
            DalnoLix.MyHub.mBase.mSNControler.mSNData = lLicenceBefore
        End Try
    End Sub

    Private Shared Sub waitFor(pCheck As Func(Of Boolean), pWhat As String)
        Dim lUntil As Date = Date.Now.AddSeconds(15)
        Do Until pCheck()
            If Date.Now > lUntil Then Throw New TimeoutException(pWhat)
            Threading.Thread.Sleep(100)
            Application.DoEvents()
        Loop
    End Sub
End Class
