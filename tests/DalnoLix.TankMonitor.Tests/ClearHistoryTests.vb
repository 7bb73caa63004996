''' <summary>
''' The history clears that the program runs on its own (the database clear of the tank monitor's
''' tables, the application log kept for its months): they delete what is older than the cutoff and
''' keep what is newer.
''' </summary>
<Collection("TankMonitor")>
Public Class ClearHistoryTests
    Private ReadOnly _Fixture As TankMonitorFixture

    Public Sub New(pFixture As TankMonitorFixture)
        _Fixture = pFixture
    End Sub

    ''' <summary>
    ''' A task reminder that began before the cutoff is cleared, one that began after it stays; a log
    ''' added with the clear of the logs older than 3 months leaves the newer logs, the older one goes.
    ''' </summary>
    <Fact>
    Public Sub ClearsDeleteTheRowsOlderThanTheCutoffOnly()
        Dim lOld As Guid = Guid.NewGuid, lNew As Guid = Guid.NewGuid
        For Each lRow In {Tuple.Create(lOld, Date.Now.AddDays(-10)), Tuple.Create(lNew, Date.Now)}
            _Fixture.scalar("INSERT INTO TM_Data_TankTask_Remind2 (fGID, fBeginTime) VALUES (@p0, @p1)", lRow.Item1, lRow.Item2)
        Next
        Using lDA As New DalnoLix.TankMonitor.TM_Data_TankTask_RemindDBAccess
            lDA.clearHistory(Date.Now.AddDays(-1))
        End Using
        Assert.Equal(0, CInt(_Fixture.scalar("SELECT COUNT(*) FROM TM_Data_TankTask_Remind2 WHERE fGID=@p0", lOld)))
        Assert.Equal(1, CInt(_Fixture.scalar("SELECT COUNT(*) FROM TM_Data_TankTask_Remind2 WHERE fGID=@p0", lNew)))

        Dim lKey As String = Guid.NewGuid.ToString("N").Substring(0, 8)
        For Each lRow In {Tuple.Create("old-" & lKey, Date.Now.AddMonths(-4)), Tuple.Create("new-" & lKey, Date.Now.AddMonths(-1))}
            _Fixture.scalar("INSERT INTO MAX_Logs (fLogType, fLogModule, fLogTitle, fLogUser, fLogTime) VALUES (0, 0, @p0, 'test', @p1)", lRow.Item1, lRow.Item2)
        Next
        Using lLog As New DASysLogs
            lLog.createDefaultData()
            lLog.mDefaultData.fLogTitle = "added-" & lKey
            lLog.mDefaultData.fLogUser = "test"
            lLog.addLog(lLog.mDefaultData, True, 3)
        End Using
        Assert.Equal(0, CInt(_Fixture.scalar("SELECT COUNT(*) FROM MAX_Logs WHERE fLogTitle=@p0", "old-" & lKey)))
        Assert.Equal(1, CInt(_Fixture.scalar("SELECT COUNT(*) FROM MAX_Logs WHERE fLogTitle=@p0", "new-" & lKey)))
        Assert.Equal(1, CInt(_Fixture.scalar("SELECT COUNT(*) FROM MAX_Logs WHERE fLogTitle=@p0", "added-" & lKey)))
    End Sub

    ''' <summary>
    ''' The main window's history clear, one month kept: a tank snapshot saved two months ago goes, one
    ''' saved a week ago stays.
    ''' </summary>
    <Fact>
    Public Sub SnapshotClearTakesTheGivenCutoff()
        Dim lOld As Guid = Guid.NewGuid, lNew As Guid = Guid.NewGuid
        For Each lRow In {Tuple.Create(lOld, Date.Now.AddMonths(-2)), Tuple.Create(lNew, Date.Now.AddDays(-7))}
            _Fixture.scalar("INSERT INTO TM_Tank_Data_Snape2 (fSnapeGID, fTankGID, fSaveTime) VALUES (@p0, @p1, @p2)", lRow.Item1, _Fixture.mTankGID, lRow.Item2)
        Next
        _Fixture.loginAs("clruser", "pwclr", "CLR")
        DalnoLix.MyHub.mBase.isDBServer = True
        Dim lMessages As New List(Of String)
        Using lBoxes = answerMessages(lMessages), lPassword = TankMonitorFixture.answerPassword("pwclr")
            drive(Of DalnoLix.FrmDatabaseSpace)(Sub() click(item(Of DevComponents.DotNetBar.BaseItem)(_Fixture.mMainForm, "xSysClearHistory")),
                Sub(pForm)
                    ctl(Of CheckBox)(pForm, "xAutoClearHistory").Checked = False
                    ctl(Of NumericUpDown)(pForm, "xClearHistoryBeforeMonth").Value = 1
                    click(ctl(Of Button)(pForm, "xApply"))
                    click(ctl(Of Button)(pForm, "xClear"))
                    waitFor(Function() lMessages.Any(Function(p) p.StartsWith("清除了")), 60)
                End Sub)
        End Using
        Assert.True(lMessages.Any(Function(p) p.StartsWith("清除了")), String.Join(" | ", lMessages))
        Assert.Equal(0, CInt(_Fixture.scalar("SELECT COUNT(*) FROM TM_Tank_Data_Snape2 WHERE fSnapeGID=@p0", lOld)))
        Assert.Equal(1, CInt(_Fixture.scalar("SELECT COUNT(*) FROM TM_Tank_Data_Snape2 WHERE fSnapeGID=@p0", lNew)))
    End Sub
End Class
