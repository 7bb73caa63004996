' Stores one tank with a live level of 12.5, a Modbus TCP server channel on a loopback port,
' Modbus and database export mappings, and settings with both exports off, then drives the
' executor's window as an operator would. The steps run in order on that one window: login and
' logout, switching the Modbus output on through its config form, reading the level over TCP, the
' window's switch turning it off, then the database switch exporting a row and stopping. State is
' shared through the fixture's database and DalnoLix.MyHub.mBase. The Finally block exits the
' program and deletes the test's rows, so later tests in the "Executor" collection find neither
' this tank nor its export config.
Imports System.Net.Sockets
Imports DalnoLix.TankMonitorFacade
Imports DevComponents.DotNetBar
Imports DalnoLix.Contracts.Base
Imports Lorvinix.DBProxy.DBArmor

''' <summary>
''' The running executor: an operator logs in and out from the status bar; the Modbus output
''' is switched on in its config form (FrmModbusValueIndex, saved) and answers on 127.0.0.1, the
''' window's switch turns it off again; the database switch starts and stops the database export.
''' </summary>
<Collection("Executor")>
Public Class ExecutorSwitchTests
    ''' <summary>
    ''' The collection's one fixture, which gives the test database, the connection strings of extra
    ''' databases and the SQL helpers.
    ''' </summary>
    Private ReadOnly _Fixture As ExecutorFixture

    Public Sub New(pFixture As ExecutorFixture)
        _Fixture = pFixture
    End Sub

    <Fact>
    Public Sub LoginLogoutAndTheSwitchesStartAndStopTheExports()
        ' One tank in use with its live level, a Modbus TCP server channel on this machine with the
        ' tank's level at register 1000, and a database export to a table of another database.
        Dim lTank As Guid = Guid.NewGuid, lPort As Integer = DatabaseFixture.freePort()
        _Fixture.execute("INSERT INTO Base_Tank (fGID, fTankName, fTankIndex, fTankType, fStatus, fTankShowName, fHeight, fVolume, fMaxSafeHeight, fMinSafeHeight, fMaxSafeVolume, fMinSafeVolume, fRefTemperature, fCreateTime) " &
                         "VALUES (@p0, @p1, 1, 0, 1, @p1, 10000, 1000, 10000, 0, 1000, 0, 20, @p2)", lTank, "E1", Date.Now)
        Dim lTcp As New DalnoLix.Entity.Config_Communication With {.mGID = Guid.NewGuid, .fName = "TCP-OUT", .fModule = DalnoLix.Contracts.Base.ExtendModuleEnum.tankMonitorFacade, .fMediaType = DalnoLix.Entity.EMMediaType.ethernetPort, .mLastTime = Date.Now}
        ' The server's IP and port live in the channel's extend object, and the channel belongs to
        ' the tankMonitorFacade module.
        lTcp.setInnerExtendObject(New DalnoLix.Entity.ModbusTcpServerExtend With {.mModbusTcpServerIP = "127.0.0.1", .mModbusTcpServerPort = lPort})
        Const cTarget As String = "ExecutorTarget"
        _Fixture.createDatabase(cTarget)
        ' The target table's two columns are the fObjectFieldName values of the database export
        ' mappings below.
        _Fixture.runScript(_Fixture.connectionStringOf(cTarget), "CREATE TABLE RealTankData (TankName nvarchar(50) NULL, TankLevel float NULL)")
        ' Stores a run lock time of Date.MinValue with mStandAlone False before any window starts,
        ' and sets up the hub base that the data-access classes below use.
        _Fixture.prepareStart(Date.MinValue, False)
        ' The tank's live row as the tank configuration creates it, with the level the tank monitor
        ' last wrote.
        Using lDA As New DalnoLix.TankMonitor.TankDataDBAccess
            lDA.createTankEmptyData(New DalnoLix.Entity.Config_Tank With {.fGID = lTank, .fTankName = "E1", .fTankIndex = 1})
        End Using
        ' 12.5 is the value expected later both from the Modbus register and in the exported row.
        _Fixture.execute("UPDATE TM_Tank_Data SET fLevel = @p1, fLevelTime = @p2 WHERE fTankGID = @p0", lTank, 12.5, Date.Now)
        Using lDA As New DalnoLix.TankMonitor.Config_CommunicationDA
            lDA.insertAllAndSubmit(New List(Of DalnoLix.Entity.Config_Communication) From {lTcp}).throwIfFalse()
        End Using
        Using lDA As New DAConfigModbusExport
            ' The tank's fLevel is mapped to address 1000 as a Float, read with the input-register
            ' function, with unit adjust 1 so 12.5 is not rescaled.
            lDA.insertAllAndSubmit(New List(Of ETConfigModbusExport) From {
                New ETConfigModbusExport With {.fGID = Guid.NewGuid, .fModuleType = DalnoLix.Contracts.Base.ExtendModuleEnum.tankMonitorFacade, .fObjectType = EMObjectType.tank, .fObjectGID = lTank,
                    .fFieldName = "fLevel", .fDataType = EMModbusDataType.Float, .fValueAddress = 1000, .fPrecision = 1, .fUnitAdjust = 1, .fMin = 0, .fMax = 30000, .fModifyTime = Date.Now,
                    .fModbusFunction = EMModbusFunction.cReadInputRegister, .fNullValueHandle = DalnoLix.Entity.EMNullValueHandle.Zero}}).throwIfFalse()
        End Using
        Using lDA As New DAConfigDBExport
            ' fTankName goes to TankName and fLevel to TankLevel, both with unit adjust 1, so the
            ' polling query below can find the row by "E1".
            lDA.insertAllAndSubmit(New List(Of ETConfigDBExport) From {
                New ETConfigDBExport With {.mGID = Guid.NewGuid, .fCreateTime = Date.Now, .fModifyTime = Date.Now, .fModuleType = DalnoLix.ExtendModuleEnum.tankMonitor, .fMyFieldName = "fTankName", .fObjectFieldName = "TankName", .fUnitAdjust = 1},
                New ETConfigDBExport With {.mGID = Guid.NewGuid, .fCreateTime = Date.Now, .fModifyTime = Date.Now, .fModuleType = DalnoLix.ExtendModuleEnum.tankMonitor, .fMyFieldName = "fLevel", .fObjectFieldName = "TankLevel", .fUnitAdjust = 1}}).throwIfFalse()
        End Using
        Dim lStored As New MyProperty
        lStored.ready().throwIfFalse()
        With lStored
            .mModbusExportEnable = False
            ' Both exports start off, so mModbusExport and mDBExport stay Nothing until the
            ' switches are used.
            .mDBExportEnable = False
            .mDBExportDBType = Lorvinix.DBProxy.SupportDb.sqlServer.ToString
            .mDBExportConnnectionString = _Fixture.connectionStringOf(cTarget)
            .mDBExportTableName = "RealTankData"
            ' An export interval of 1 lets the row appear well within the polling deadline below.
            .mDBExportInterval = 1
            .save().throwIfFalse()
        End With
        addOperator("e1user", "secret1")

        Dim lMessages As New List(Of String)
        ' Any message box at start is recorded in lMessages, and the assert below shows its texts
        ' if one came up.
        Dim lForm As FMEEMain = ExecutorTests.showMainForm(lMessages)
        Assert.True(lMessages.Count = 0, String.Join("|", lMessages))
        Dim lManager As TMEEStankaloneMain = lForm.mExportManager
        Try
            ' Login and logout from the status bar's user button.
            Dim lUser As ButtonItem = item(Of ButtonItem)(lForm, "xUser")
            ' The driver fills in the login dialog when it opens and counts it, so mCount 1 shows
            ' that one click opened exactly one dialog.
            Using lDriver As New FormDriver(Of DalnoLix.FrmLogin)(
                Sub(pLogin, pCount)
                    ctl(Of ComboBox)(pLogin, "xUser").Text = "e1user"
                    ctl(Of TextBox)(pLogin, "txtPassword").Text = "secret1"
                    ctl(Of Button)(pLogin, "btnOK").PerformClick()
                End Sub)
                click(lUser)
                Assert.Equal(1, lDriver.mCount)
            End Using
            Application.DoEvents()
            Assert.True(DalnoLix.MyHub.mBase.mUserManager.isLogin)
            Assert.Equal("e1user", lUser.Text)
            ' A second click while logged in logs out, and the button text returns to rNotLogin.
            click(lUser)
            Application.DoEvents()
            Assert.False(DalnoLix.MyHub.mBase.mUserManager.isLogin)
            Assert.Equal(TankMonitorExportExecutor.My.Resources.rNotLogin, lUser.Text)

            ' The Modbus config form switches the output on and saves; the executor restarts the
            ' output, whose TCP server answers the tank's level.
            Assert.Null(lManager.mModbusExport)
            Dim lSwitchModbus As SwitchButtonItem = lForm.xSwitchModbus
            ' While lBoxes is open, message boxes are recorded in lMessages; the Empty assert
            ' afterwards requires that the config form raised none.
            Using lBoxes = answerMessages(lMessages), lDriver As New FormDriver(Of FrmModbusValueIndex)(
                Sub(pConfig, pCount)
                    item(Of SwitchButtonItem)(pConfig, "xCheckBoxModbusExport").SetValue(True, eEventSource.Mouse)
                    click(item(Of ButtonItem)(pConfig, "xSave"))
                    click(item(Of ButtonItem)(pConfig, "xClose"))
                End Sub)
                click(item(Of ButtonItem)(lForm, "xConfigModbus"))
                Assert.Equal(1, lDriver.mCount)
            End Using
            Assert.Empty(lMessages)
            ' A new MyProperty reads the stored settings, so a True here proves the form saved,
            ' not only changed the window.
            Dim lCheck As New MyProperty
            lCheck.ready().throwIfFalse()
            Assert.True(lCheck.mModbusExportEnable)
            Assert.NotNull(lManager.mModbusExport)
            Assert.True(lSwitchModbus.Value)
            Using lClient As TcpClient = DatabaseFixture.connectTo(lPort, 10)
                Dim lData As Byte() = New ModbusClient().readTcp(lClient.GetStream, 1, 1, 4, 999, 2)
                ' Four bytes are taken and reversed before BitConverter.ToSingle, so the float
                ' comes in the byte order opposite to the machine's little-endian order.
                Assert.Equal(12.5F, BitConverter.ToSingle(lData.Take(4).Reverse.ToArray, 0))
            End Using

            ' The window's switch turns it off (after a Yes): the server stops listening.
            Using lBoxes = answerMessages(lMessages)
                ' A mouse-sourced change behaves as the operator's toggle and raises one confirm
                ' box, which Assert.Single counts.
                lSwitchModbus.SetValue(False, eEventSource.Mouse)
            End Using
            Assert.Single(lMessages)
            Assert.Null(lManager.mModbusExport)
            ' With the server stopped, nothing listens on lPort, so the connect attempt throws
            ' SocketException.
            Assert.Throws(Of SocketException)(Function() New TcpClient("127.0.0.1", lPort))

            ' The database switch starts the export, which writes the tank's row on its timer.
            lMessages.Clear()
            Dim lSwitchDB As SwitchButtonItem = lForm.xSwitchDatabase
            Using lBoxes = answerMessages(lMessages)
                lSwitchDB.SetValue(True, eEventSource.Mouse)
            End Using
            Assert.Single(lMessages)
            Assert.NotNull(lManager.mDBExport)
            ' DoEvents lets the window's message loop run while waiting; after 15 s without the
            ' row the test fails with a TimeoutException.
            Dim lDeadline As Date = Date.Now.AddSeconds(15)
            Do Until CInt(_Fixture.scalarIn(_Fixture.connectionStringOf(cTarget), "SELECT COUNT(*) FROM RealTankData WHERE TankName = @p0", "E1")) = 1
                If Date.Now > lDeadline Then Throw New TimeoutException("no rows exported")
                Application.DoEvents()
                Threading.Thread.Sleep(100)
            Loop
            ' The level is compared with a precision of 3 decimal places.
            Assert.Equal(12.5, CDbl(_Fixture.scalarIn(_Fixture.connectionStringOf(cTarget), "SELECT TankLevel FROM RealTankData WHERE TankName = @p0", "E1")), 3)
            Using lBoxes = answerMessages(lMessages)
                lSwitchDB.SetValue(False, eEventSource.Mouse)
            End Using
            Assert.Null(lManager.mDBExport)
            ' Re-reading the stored settings shows that switching off also saved mDBExportEnable
            ' as False.
            lCheck.ready().throwIfFalse()
            Assert.False(lCheck.mDBExportEnable)
        Finally
            ' Answering Yes to the exit box ends the program even when an assert above has failed,
            ' before the rows are deleted.
            Using lDriver As New FormDriver(Of Form)(Sub(pBox, pCount) pBox.DialogResult = DialogResult.Yes)
                lForm.xMenuEnd.PerformClick()
            End Using
            _Fixture.execute("DELETE FROM TMF_ModbusExport_Config")
            _Fixture.execute("DELETE FROM TMF_DBExport_Config")
            _Fixture.execute("DELETE FROM Config_Communication WHERE fGID = @p0", lTcp.mGID)
            _Fixture.execute("DELETE FROM TM_Tank_Data WHERE fTankGID = @p0", lTank)
            _Fixture.execute("DELETE FROM Base_Tank WHERE fGID = @p0", lTank)
        End Try
    End Sub
End Class
