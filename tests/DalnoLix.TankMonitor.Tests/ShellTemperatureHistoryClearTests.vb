''' <summary>
''' The timed clear of the shell temperature history, one of the history clears the program runs on
''' its own: it deletes what was saved before the cutoff and keeps what is newer.
''' </summary>
<Collection("TankMonitor")>
Public Class ShellTemperatureHistoryClearTests
    Private ReadOnly _Fixture As TankMonitorFixture

    Public Sub New(pFixture As TankMonitorFixture)
        _Fixture = pFixture
    End Sub

    ''' <summary>
    ''' A reading saved ten days ago goes with the clear of what is older than a day; one saved now stays.
    ''' </summary>
    <Fact>
    Public Sub ClearDeletesTheReadingsSavedBeforeTheCutoff()
        Dim lPoint As Guid = Guid.NewGuid
        Dim lOld As Date = Date.Now.AddDays(-10), lNew As Date = Date.Now
        For Each lTime In {lOld, lNew}
            _Fixture.scalar("INSERT INTO TM_Tank_ShellTemperature_History (fSaveTime, fShellTemGID, fObjGID, fTag, fTemperature) VALUES (@p0, @p1, @p2, 'T-101', 21.5)",
                            lTime, lPoint, _Fixture.mTankGID)
        Next
        Using lDA As New DalnoLix.TankMonitor.DAShellTemperatureHistory
            lDA.clearHistory(Date.Now.AddDays(-1))
        End Using
        Assert.Equal(0, CInt(_Fixture.scalar("SELECT COUNT(*) FROM TM_Tank_ShellTemperature_History WHERE fShellTemGID=@p0 AND fSaveTime<@p1", lPoint, Date.Now.AddDays(-1))))
        Assert.Equal(1, CInt(_Fixture.scalar("SELECT COUNT(*) FROM TM_Tank_ShellTemperature_History WHERE fShellTemGID=@p0", lPoint)))
    End Sub
End Class
