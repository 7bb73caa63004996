Imports System.IO

''' <summary>
''' The database backup on its schedule (the common timer), as the started program runs it.
''' </summary>
<Collection("Base")>
Public Class ScheduledBackupTests

    Private ReadOnly _Base As BaseFixture

    Public Sub New(pBase As BaseFixture)
        _Base = pBase
    End Sub

    ''' <summary>
    ''' A daily backup at a set second, saved on an earlier day: the first check in its minute
    ''' runs it (it has not run for a day), and it does not run again at its second.
    ''' </summary>
    <Fact>
    Public Sub DailyBackupRunsOnceInItsMinute()
        Dim lFolder As String = Path.Combine(Path.GetTempPath(), "dalnolix-backup-" & Guid.NewGuid.ToString("N"))
        MyHub.mBase.mGlobalProperty.mDatabaseBackupFolder = lFolder
        Dim lTimer As CommTimer = MyHub.mBase.mConfigTimer
        ' The set second falls in the minute of the first check.
        waitFor(Function() Date.Now.Second <= 45, 20)
        Dim lAt As Date = Date.Now.AddSeconds(8)
        Try
            lTimer.setDatabaseBackupTimer("定时备份数据库", UserTimerBase.createDTimeString("XXXX", "XX", "XX", lAt.ToString("HH"), lAt.ToString("mm"), lAt.ToString("ss")))
            _Base.execute("UPDATE Config_Timer SET fLastTime = @p0 WHERE fGID = @p1", Date.Now.AddDays(-1), lTimer.getDatabaseBackupTimer().fGID)
            ' Loaded as the program loads it at its start, then run.
            lTimer.init()
            MyHub.mBase.run()
            waitFor(Function() Date.Now > lAt.AddSeconds(3), 30)
            Assert.Single(Directory.GetFiles(lFolder, "ElbeniaMAX*.bak"))
        Finally
            lTimer.clearDatabaseBackupTimer()
            If Directory.Exists(lFolder) Then Directory.Delete(lFolder, True)
        End Try
    End Sub
End Class
