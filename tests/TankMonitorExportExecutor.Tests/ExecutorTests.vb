Imports System.ComponentModel
Imports System.IO
Imports DalnoLix.TankMonitorFacade
Imports Lorvinix.ShareModule

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The export executor's surroundings as an installation gives them: the main program's files
''' beside the program (its .config holds the connection to the test database on the SQL Server
''' stand-in) and the database upgraded to the current version.
''' </summary>
Public Class ExecutorFixture
    Inherits DatabaseFixture
    Implements IDisposable

    Private ReadOnly _Created As New List(Of String)

    Public Sub New()
        MyBase.New()
        DalnoLix.MyHub.mBase.connectionString = mConnectionString
        Dim lUpdate As New DBUpdate
        If lUpdate.needUpdate(mConnectionString) Then lUpdate.updateDB(New BackgroundWorker With {.WorkerReportsProgress = True})
        ' The main program (its exe and .config) stands beside the executor, which runs from here.
        Dim lMainExe As String = Path.Combine(Application.StartupPath, "DalnoLixMain.exe")
        createFile(lMainExe, String.Empty)
        createFile(lMainExe & ".config", "<?xml version=""1.0"" encoding=""utf-8""?><configuration><connectionStrings>" &
                   "<add name=""baseConnectionString"" connectionString=""" & mConnectionString & """ providerName=""System.Data.SqlClient"" />" &
                   "</connectionStrings></configuration>")
    End Sub

    Private Sub createFile(pPath As String, pText As String)
        File.WriteAllText(pPath, pText)
        _Created.Add(pPath)
    End Sub

    ''' <summary>
    ''' The test's own decoded licence data: the tank monitor and the output module's Modbus and
    ''' database exports.
    ''' </summary>
    Private Shared Function licence() As SNData
        Dim lData As New SNData With {.sn = "TEST", .userID = "test", .userNumber = 3, .mOfficial = True, .mEndTime = Date.Today.AddYears(1), .mFunction = EnumSNFunction.professional}
        lData.mOrderModuleData.Add(ExtendModuleEnum.tankMonitor, 1)
        lData.mOrderModuleData.Add(CInt(FunctionEnum.Function), CByte(FunctionEnum.modbusFunction Or FunctionEnum.databaseFunction))
        Return lData
    End Function

    ''' <summary>The base as the program finds it when it starts, and the run lock as given.</summary>
    Public Sub prepareStart(pRunLockTime As Date, pStandAlone As Boolean)
        prepareStart()
        Dim lProperty As New MyProperty
        lProperty.ready()
        lProperty.mRunLockTime = pRunLockTime
        lProperty.mStandAlone = pStandAlone
        lProperty.save("mRunLock")
    End Sub

    ''' <summary>
    ''' The base as the program finds it when it starts (an exit disposes it): the licence
    ''' controller holds the test's own licence data.
    ''' </summary>
    Public Sub prepareStart()
        DalnoLix.MyHub.init().throwIfFalse()
        DalnoLix.MyHub.mBase.connectionString = mConnectionString
        DalnoLix.MyHub.mBase.mSNControler.mSNData = licence()
        ' The lock is kept per computer (its machine GID in the local register).
        DalnoLix.MyHub.mBase.mLocalRegister = New LocalRegisterAccess
        DalnoLix.MyHub.mBase.mLocalRegister.init()
        DalnoLix.MyHub.mBase.mDBReg.init()
        ' The configuration is marked complete, as the setup guide leaves it (mSystemConfigOK).
        DalnoLix.MyHub.mBase.mGlobalProperty.ready()
        DalnoLix.MyHub.mBase.mGlobalProperty.mSystemConfigOK = True
        DalnoLix.MyHub.mBase.mGlobalProperty.save()
    End Sub

    ''' <summary>
    ''' The main program started beside the executor as GlobalManager.Main starts it, behind the
    ''' licence check, with the tank monitor and the output module chosen on this computer; its
    ''' output module is returned.
    ''' </summary>
    Public Function startTheMainProgram() As TankMonitorFacadeMain
        DalnoLix.MyHub.init().throwIfFalse()
        useTheUpgradedDatabase()
        chooseModule(ExtendModuleEnum.tankMonitor, True)
        chooseModule(ExtendModuleEnum.tankMonitorFacade, True)
        DalnoLix.MyHub.mBase.mSNControler.mSNData = licence()
        startProgram().throwIfFalseOrNothing()
        Return DalnoLix.TankMonitorFacade.MyHub.mMain
    End Function

    ''' <summary>
    ''' The main program closed as its window's close closes it (its modules stopped, the window and
    ''' the hubs disposed), short of ending the process.
    ''' </summary>
    Public Sub closeTheMainProgram()
        callProgram("systemClose")
        mProgramForm.Dispose()
        DalnoLix.Main.MyHub.disposeHub()
    End Sub

    ''' <summary>
    ''' A value of the run lock (mRunLockTime, mStandAlone) stored for the running program's computer
    ''' (its machine GID).
    ''' </summary>
    Public Function storedRunLock(pName As String) As String
        Return CStr(scalar("SELECT fRegValue FROM AppReg WHERE fRegName = @p0 AND fOwnerGID = @p1", pName, DalnoLix.MyHub.mBase.machineGID))
    End Function

    Public Shadows Sub Dispose() Implements IDisposable.Dispose
        For Each lPath As String In _Created
            File.Delete(lPath)
        Next
        MyBase.Dispose()
    End Sub
End Class

<CollectionDefinition("Executor")>
Public Class ExecutorCollection
    Implements ICollectionFixture(Of ExecutorFixture)
End Class

''' <summary>
''' The tray program started as its application framework starts it (FMEEMain loads: the
''' export manager's init, then start), behind the licence check.
''' </summary>
<Collection("Executor")>
Public Class ExecutorTests
    Private ReadOnly _Fixture As ExecutorFixture

    Public Sub New(pFixture As ExecutorFixture)
        _Fixture = pFixture
    End Sub

    ''' <summary>
    ''' The main window as the program creates it (the language setting is read from the working
    ''' folder), shown; the messages of any message box that comes up are read and the box closed.
    ''' </summary>
    Friend Shared Function showMainForm(pMessages As List(Of String)) As FMEEMain
        Dim lFolder As String = Directory.GetCurrentDirectory()
        Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        Dim lForm As FMEEMain
        Try
            lForm = New FMEEMain
        Finally
            Directory.SetCurrentDirectory(lFolder)
        End Try
        Using lGuard As New FormDriver(Of Form)(Sub(pForm, pCount)
                                                   If pForm Is lForm Then Return
                                                   pMessages.Add(CStr(pForm.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(pForm)))
                                                   pForm.Close()
                                               End Sub)
            lForm.Show()
            Application.DoEvents()
        End Using
        Return lForm
    End Function

    <Fact>
    Public Sub StartsTakesTheRunLockHidesOnCloseAndExitsOnConfirm()
        _Fixture.prepareStart(Date.MinValue, False)
        Dim lMessages As New List(Of String)
        Dim lForm As FMEEMain = showMainForm(lMessages)
        Assert.Empty(lMessages)
        Dim lManager As TMEEStankaloneMain = TankMonitorExportExecutor.MyHub.mMain
        Assert.Same(lForm.mExportManager, lManager)
        ' The executor holds the run lock, so the main program's built-in output does not run the
        ' exports a second time.
        Assert.True(lManager.mProperty.mStandAlone)
        Assert.True(lManager.mProperty.mRunLockTime > Date.Now)

        ' Closing the window sends the program to the tray.
        lForm.Close()
        Assert.False(lForm.IsDisposed)
        Assert.False(lForm.Visible)

        ' Exit asks first; Yes ends the program and the export manager.
        Using lDriver As New FormDriver(Of Form)(Sub(pBox, pCount) pBox.DialogResult = DialogResult.Yes)
            lForm.xMenuEnd.PerformClick()
            Assert.Equal(1, lDriver.mCount)
        End Using
        Assert.True(lForm.IsDisposed)
        Assert.Null(TankMonitorExportExecutor.MyHub.mMain)
    End Sub

    ''' <summary>
    ''' Beside the main program: while the main program's own output module holds the run lock (it
    ''' stamps it each minute, 30 s ahead), the executor says so and ends.
    ''' </summary>
    <Fact>
    Public Sub DoesNotStartWhileTheMainProgramsOutputHoldsTheRunLock()
        Assert.NotNull(_Fixture.startTheMainProgram())
        Dim lStamp As Date
        Assert.True(waitFor(Function()
                                lStamp = New Date(CLng(If(_Fixture.storedRunLock("mRunLockTime"), "0")))
                                Return _Fixture.storedRunLock("mStandAlone") = Boolean.FalseString AndAlso lStamp > Date.Now
                            End Function, 90), "the main program's output stamped no run lock")
        _Fixture.closeTheMainProgram()
        _Fixture.prepareStart()
        Dim lMessages As New List(Of String)
        Dim lForm As FMEEMain = showMainForm(lMessages)
        Assert.Single(lMessages)
        Assert.Contains(TankMonitorExportExecutor.My.Resources.rBuiltinOutputRunning, lMessages(0))
        Assert.True(lForm.IsDisposed)
    End Sub

    ''' <summary>
    ''' On a site with configured gauges: two tanks in use, the first with a gauge on a Modbus TCP link
    ''' of the tank monitor. The executor reads both tanks from the database into its tank farm, the
    ''' tank data in the tanks' order (fTankIndex), not in the order the rows were written, and the
    ''' gauge with its tank and its link.
    ''' </summary>
    <Fact>
    Public Sub StartsWithTwoTanksAndTheGaugeInTheTankOrder()
        Dim lSecond As Guid = Guid.NewGuid, lFirst As Guid = Guid.NewGuid
        _Fixture.execute("INSERT INTO Base_Tank (fGID, fTankName, fTankIndex, fTankType, fStatus, fTankShowName, fHeight, fVolume, fMaxSafeHeight, fMinSafeHeight, fMaxSafeVolume, fMinSafeVolume, fRefTemperature, fCreateTime) " &
                         "VALUES (@p0, @p1, @p2, 0, 1, @p1, 10000, 1000, 10000, 0, 1000, 0, 20, @p3)", lSecond, "T2", 2, Date.Now)
        _Fixture.execute("INSERT INTO Base_Tank (fGID, fTankName, fTankIndex, fTankType, fStatus, fTankShowName, fHeight, fVolume, fMaxSafeHeight, fMinSafeHeight, fMaxSafeVolume, fMinSafeVolume, fRefTemperature, fCreateTime) " &
                         "VALUES (@p0, @p1, @p2, 0, 1, @p1, 10000, 1000, 10000, 0, 1000, 0, 20, @p3)", lFirst, "T1", 1, Date.Now)
        ' The link and the gauge as the communication and gauge forms store them.
        Dim lLink As New DalnoLix.Entity.Config_Communication With {.mGID = Guid.NewGuid, .fName = "TCP-T1", .fModule = DalnoLix.Contracts.Base.ExtendModuleEnum.tankMonitor,
            .fMediaType = DalnoLix.Entity.EMMediaType.ethernetPort, .fProtocolType = DalnoLix.Entity.EnumProtocolType.TCP_Modbus, .mLastTime = Date.Now}
        lLink.setInnerExtendObject(New DalnoLix.Entity.ModbusTcpClientExtend With {.fRemoteIP = "127.0.0.1", .fRemotePort = 9})
        Dim lGauge As Guid = Guid.NewGuid
        Try
            _Fixture.prepareStart(Date.MinValue, False)
            Using lDA As New DalnoLix.TankMonitor.Config_CommunicationDA
                lDA.insertAllAndSubmit(New List(Of DalnoLix.Entity.Config_Communication) From {lLink}).throwIfFalse()
            End Using
            Using lDA As New DalnoLix.TankMonitor.TM_Gauge_ConfigDA(False)
                lDA.insertAndSubmit(New DalnoLix.Entity.TM_Gauge_Config With {.fGID = lGauge, .fTankGID = lFirst, .fGaugeName = "G-T1", .fMeterAddress = 1, .fCommGID = lLink.mGID,
                    .fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.modbusGauge, .fGaugeDuty = DalnoLix.Entity.EMGaugeDuty.dtMaster, .fState = DalnoLix.Contracts.Base.StatusEnum.PC_Actived,
                    .fLastTime = Date.Now, .fLastUser = "test"})
            End Using
            Dim lMessages As New List(Of String)
            Dim lForm As FMEEMain = showMainForm(lMessages)
            Assert.True(lMessages.Count = 0, String.Join("|", lMessages))
            Dim lFarm = TankMonitorExportExecutor.MyHub.mMain.mTankFarm
            Assert.IsType(Of TankFarmExportFromDB)(lFarm)
            Assert.Equal({lFirst, lSecond}, lFarm.getTankDataList().Select(Function(p) p.fTankGID).ToArray())
            Assert.Same(lFarm.getTank(lSecond), lFarm.getTankByGIDWR(lSecond).mValue)
            Dim lRead = lFarm.getGaugeByGIDWR(lGauge)
            Assert.True(lRead.isTrue, lRead.mInfo)
            Assert.Same(lFarm.getTank(lFirst), lRead.mValue.mContextTank)
            Assert.Equal(lLink.mGID, lRead.mValue.mConfig.mCommunicationConfig.mGID)

            Using lDriver As New FormDriver(Of Form)(Sub(pBox, pCount) pBox.DialogResult = DialogResult.Yes)
                lForm.xMenuEnd.PerformClick()
            End Using
            Assert.True(lForm.IsDisposed)
        Finally
            _Fixture.execute("DELETE FROM TM_Gauge_Config WHERE fGID = @p0", lGauge)
            _Fixture.execute("DELETE FROM Config_Communication WHERE fGID = @p0", lLink.mGID)
            _Fixture.execute("DELETE FROM TM_Tank_Data WHERE fTankGID IN (@p0, @p1)", lFirst, lSecond)
            _Fixture.execute("DELETE FROM Base_Tank WHERE fGID IN (@p0, @p1)", lFirst, lSecond)
        End Try
    End Sub

    ''' <summary>
    ''' The running executor reads the tanks' live rows (TM_Tank_Data, written by the tank monitor)
    ''' on the system timer's ten-second event once every mReadInterval + 1 ticks: after a read the
    ''' next tick reads nothing, and the next read comes mReadInterval + 1 ticks after the last. The
    ''' ticks are the test's own (the timer's are held back).
    ''' </summary>
    <Fact>
    Public Sub ReadsTheLiveRowsOncePerReadInterval()
        Dim lTank As Guid = Guid.NewGuid
        _Fixture.execute("INSERT INTO Base_Tank (fGID, fTankName, fTankIndex, fTankType, fStatus, fTankShowName, fHeight, fVolume, fMaxSafeHeight, fMinSafeHeight, fMaxSafeVolume, fMinSafeVolume, fRefTemperature, fCreateTime) " &
                         "VALUES (@p0, @p1, 1, 0, 1, @p1, 10000, 1000, 10000, 0, 1000, 0, 20, @p2)", lTank, "R1", Date.Now)
        Try
            _Fixture.prepareStart(Date.MinValue, False)
            Using lDA As New DalnoLix.TankMonitor.TankDataDBAccess
                lDA.createTankEmptyData(New DalnoLix.Entity.Config_Tank With {.fGID = lTank, .fTankName = "R1", .fTankIndex = 1})
            End Using
            Dim lMessages As New List(Of String)
            Dim lForm As FMEEMain = showMainForm(lMessages)
            Assert.True(lMessages.Count = 0, String.Join("|", lMessages))
            Dim lFarm = TankMonitorExportExecutor.MyHub.mMain.mTankFarm
            Dim lTimer As SystemTimer = TankMonitorExportExecutor.MyHub.mBase.mSystemTimer
            lTimer.mHalt = True
            Threading.Thread.Sleep(500)
            Dim lTick = Sub() CType(GetType(SystemTimer).GetField("eOverTenSecondEvent", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(lTimer), EventHandler).Invoke(lTimer, EventArgs.Empty)
            Dim lLevel = Function() lFarm.getTankDataList().First(Function(p) p.fTankGID = lTank).fLevel.GetValueOrDefault
            Dim lWrite = Sub(pLevel As Decimal, pDays As Integer) _Fixture.execute("UPDATE TM_Tank_Data SET fLevel = @p1, fSaveTime = @p2 WHERE fTankGID = @p0", lTank, pLevel, Date.Now.AddDays(pDays))
            ' A new row, read on some tick.
            lWrite(1000D, 1)
            For i As Integer = 1 To 10
                If lLevel() = 1000D Then Exit For
                lTick()
            Next
            Assert.Equal(1000D, lLevel())
            ' The next new row: not on the next tick, but mReadInterval + 1 ticks after that read.
            lWrite(2000D, 2)
            lTick()
            Assert.Equal(1000D, lLevel())
            For i As Integer = 1 To DalnoLix.TankMonitorFacade.MyHub.mMain.mProperty.mReadInterval
                lTick()
            Next
            Assert.Equal(2000D, lLevel())

            Using lDriver As New FormDriver(Of Form)(Sub(pBox, pCount) pBox.DialogResult = DialogResult.Yes)
                lForm.xMenuEnd.PerformClick()
            End Using
            Assert.True(lForm.IsDisposed)
        Finally
            _Fixture.execute("DELETE FROM TM_Tank_Data WHERE fTankGID = @p0", lTank)
            _Fixture.execute("DELETE FROM Base_Tank WHERE fGID = @p0", lTank)
        End Try
    End Sub
End Class
