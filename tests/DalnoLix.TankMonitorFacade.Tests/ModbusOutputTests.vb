Imports System.Data.SqlClient
Imports System.Diagnostics
Imports System.IO
Imports System.IO.Ports
Imports System.Net.Sockets
Imports DalnoLix.TankMonitorFacade
Imports DalnoLix.Contracts.Base
Imports Lorvinix.DBProxy.DBArmor

''' <summary>
''' Modbus output and the restart of all exports, from the output ribbon of the running program:
''' the registers mapped in the output's register map answer the live values of the fixture's tank,
''' as an RTU slave on a serial port (a socat pty pair) and as a TCP server on 127.0.0.1, to the
''' test's own Modbus master, also after the tank monitor module restarted.
''' </summary>
<Collection("Facade")>
Public Class ModbusOutputTests
    Private ReadOnly _Fixture As FacadeFixture
    Private Const _User As String = "f1user"
    Private Const _Password As String = "pwf1"

    Public Sub New(pFixture As FacadeFixture)
        _Fixture = pFixture
    End Sub

    Private Class SerialPortDA
        Inherits DbArmorBase(Of DalnoLix.Entity.Config_SerialPort)
        Public Sub New()
            MyBase.New(Lorvinix.DBProxy.SupportDb.sqlServer, DalnoLix.MyHub.mBase.connectionString)
        End Sub
        Public Overrides Function getEmptyData(Optional pCreaterType As Object = Nothing) As DalnoLix.Entity.Config_SerialPort
            Return New DalnoLix.Entity.Config_SerialPort
        End Function
    End Class

    ''' <summary>
    ''' The Modbus output's channels as the communication form (DalnoLix.TankMonitor's) saves them, and no
    ''' register map.
    ''' </summary>
    Private Sub configure(pDevice As String, pTcpPort As Integer)
        _Fixture.scalar("DELETE FROM TMF_ModbusExport_Config")
        _Fixture.scalar("DELETE FROM Config_SerialPort WHERE fCommGID IN (SELECT fGID FROM Config_Communication WHERE fModule = @m)", New SqlParameter("@m", CInt(ExtendModuleEnum.tankMonitorFacade)))
        _Fixture.scalar("DELETE FROM Config_Communication WHERE fModule = @m", New SqlParameter("@m", CInt(ExtendModuleEnum.tankMonitorFacade)))
        Dim lRtu As New DalnoLix.Entity.Config_Communication With {.mGID = Guid.NewGuid, .fName = "RTU-OUT", .fModule = ExtendModuleEnum.tankMonitorFacade, .fMediaType = DalnoLix.Entity.EMMediaType.serialPort, .mLastTime = Date.Now}
        lRtu.setInnerExtendObject(New DalnoLix.Entity.ModbusRTUServerExtend)
        Dim lTcp As New DalnoLix.Entity.Config_Communication With {.mGID = Guid.NewGuid, .fName = "TCP-OUT", .fModule = ExtendModuleEnum.tankMonitorFacade, .fMediaType = DalnoLix.Entity.EMMediaType.ethernetPort, .mLastTime = Date.Now}
        lTcp.setInnerExtendObject(New DalnoLix.Entity.ModbusTcpServerExtend With {.mModbusTcpServerIP = "127.0.0.1", .mModbusTcpServerPort = pTcpPort})
        Using lDA As New DalnoLix.TankMonitor.Config_CommunicationDA
            lDA.insertAllAndSubmit(New List(Of DalnoLix.Entity.Config_Communication) From {lRtu, lTcp}).throwIfFalse()
        End Using
        Using lDA As New SerialPortDA
            Dim lPort As New DalnoLix.Entity.Config_SerialPort With {.mGID = Guid.NewGuid, .fCommGID = lRtu.mGID, .fSerialPort = pDevice, .baudRate = 9600, .dataBits = 8, .mParity = Parity.None, .mStopBits = StopBits.One, .mLastTime = Date.Now}
            lDA.insertAllAndSubmit(New List(Of DalnoLix.Entity.Config_SerialPort) From {lPort}).throwIfFalse()
        End Using
    End Sub

    ''' <summary>
    ''' The register map as the operator enters it in the register form: the tank's level as a float at
    ''' displayed address 1000 (register 999) and its temperature as a float at 1002.
    ''' </summary>
    Private Sub storeMap()
        Dim lItems As New List(Of ETConfigModbusExport)
        For Each lField In {Tuple.Create("fLevel", 1000), Tuple.Create("fTemperature", 1002)}
            lItems.Add(New ETConfigModbusExport With {.fGID = Guid.NewGuid, .fModuleType = ExtendModuleEnum.tankMonitorFacade, .fObjectType = EMObjectType.tank, .fObjectGID = _Fixture.mTankGID,
                .fFieldName = lField.Item1, .fDataType = EMModbusDataType.Float, .fValueAddress = lField.Item2, .fPrecision = 1, .fUnitAdjust = 1, .fMin = -1000, .fMax = 30000, .fModifyTime = Date.Now,
                .fModbusFunction = EMModbusFunction.cReadInputRegister, .fNullValueHandle = DalnoLix.Entity.EMNullValueHandle.Zero})
        Next
        Using lDA As New DAConfigModbusExport
            lDA.insertAllAndSubmit(lItems).throwIfFalse()
        End Using
    End Sub

    ''' <summary>The level a register answers (a float at register 999), as the master reads it over TCP and over RTU.</summary>
    Private Shared Function levels(pTcpPort As Integer, pDevice As String) As Single()
        Dim lClient As New ModbusClient
        Dim lTcp As Single, lRtu As Single
        Using lTcpClient As TcpClient = DatabaseFixture.connectTo(pTcpPort, 10)
            lTcp = BitConverter.ToSingle(lClient.readTcp(lTcpClient.GetStream, 7, 1, 4, 999, 2).Take(4).Reverse.ToArray, 0)
        End Using
        Using lPort As New SerialPort(pDevice, 9600, Parity.None, 8, StopBits.One)
            lPort.Open()
            lRtu = BitConverter.ToSingle(lClient.readRtu(lPort, 1, 4, 999, 2).Take(4).Reverse.ToArray, 0)
        End Using
        Return {lTcp, lRtu}
    End Function

    ''' <summary>
    ''' The operator opens the Modbus output settings from the output ribbon (after his
    ''' password), switches the output on as slave 1 and saves, picks the tank in the tree and types
    ''' its register map into the grid's new row (level and temperature as floats at displayed
    ''' addresses 1000 and 1002) and saves; on closing, the module opens the output, whose TCP
    ''' server and RTU slave answer the tank's live level (polled from the gauge simulator); after
    ''' the tank monitor module restarts, they answer the new tank farm's level.
    ''' </summary>
    <Fact>
    Public Sub TheSwitchedOnOutputAnswersTheLiveLevelAlsoAfterAModuleRestart()
        Assert.Contains("libptymodem", If(Environment.GetEnvironmentVariable("LD_PRELOAD"), ""))
        _Fixture.loginAs(_User, _Password, "F1")
        Dim lTcpPort As Integer = DatabaseFixture.freePort()
        ' The port name column holds 10 characters.
        Dim lFolder As String = "/tmp/m" & Guid.NewGuid.ToString("N").Substring(0, 3)
        configure(lFolder & "a", lTcpPort)
        Dim lSocat As Process = Process.Start(New ProcessStartInfo("socat", String.Format("pty,raw,echo=0,link={0}a pty,raw,echo=0,link={0}b", lFolder)) With {.UseShellExecute = False})
        Dim lOutput = _Fixture.mOutput
        Try
            Assert.True(waitFor(Function() File.Exists(lFolder & "a") AndAlso File.Exists(lFolder & "b"), 10), "socat")
            Dim lMessages = _Fixture.fromOutputRibbon(Of FrmModbusValueIndex)("xTMModbusExportConfig", _Password,
                Sub(pForm)
                    item(Of DevComponents.DotNetBar.SwitchButtonItem)(pForm, "xCheckBoxModbusExport").SetValue(True, DevComponents.DotNetBar.eEventSource.Mouse)
                    item(Of NumericUpDown)(pForm, "xNumericUpDownAddress").Value = 1
                    click(item(Of DevComponents.DotNetBar.BaseItem)(pForm, "xSave"))
                    Dim lTree = item(Of DevComponents.AdvTree.AdvTree)(pForm, "xAdvTree")
                    lTree.SelectedNode = lTree.Nodes(0).Nodes.Cast(Of DevComponents.AdvTree.Node).Single(Function(p) _Fixture.mTankGID.Equals(p.DataKey))
                    enterRows(item(Of DataGridView)(pForm, "xDataGridView"), {
                        New Dictionary(Of String, Object) From {{"xColumnModbusField", "fLevel"}, {"xColumnDataType", EMModbusDataType.Float}, {"xColumnValueAddress", 1000}},
                        New Dictionary(Of String, Object) From {{"xColumnModbusField", "fTemperature"}, {"xColumnDataType", EMModbusDataType.Float}, {"xColumnValueAddress", 1002}}})
                    click(item(Of DevComponents.DotNetBar.BaseItem)(pForm, "xSave"))
                    click(item(Of DevComponents.DotNetBar.BaseItem)(pForm, "xClose"))
                End Sub)
            Assert.True(lMessages.Count = 0, String.Join("|", lMessages))
            Dim lStored As New MyProperty
            lStored.ready().throwIfFalse()
            Assert.True(lStored.mModbusExportEnable)
            Assert.Equal(1, lStored.mModbusAddress)
            Using lDA As New DAConfigModbusExport
                Assert.Equal({"fLevel 1000", "fTemperature 1002"}, lDA.getTMList().Where(Function(p) p.fObjectGID = _Fixture.mTankGID AndAlso p.fDataType = EMModbusDataType.Float AndAlso p.fObjectType = EMObjectType.tank).
                             Select(Function(p) p.fFieldName & " " & p.fValueAddress).OrderBy(Function(p) p))
            End Using
            Assert.NotNull(lOutput.mModbusExport)

            Dim lTank = _Fixture.liveTank()
            For Each lLevel In levels(lTcpPort, lFolder & "b")
                Assert.InRange(CDec(lLevel), lTank.mData.fLevel.Value - 50D, lTank.mData.fLevel.Value + 50D)
            Next

            Dim lNewFarm = _Fixture.restartTheTankMonitor(_Password)
            Assert.Same(lNewFarm, lOutput.mTankFarm)
            lTank = _Fixture.liveTank()
            For Each lLevel In levels(lTcpPort, lFolder & "b")
                Assert.InRange(CDec(lLevel), lTank.mData.fLevel.Value - 50D, lTank.mData.fLevel.Value + 50D)
            Next
        Finally
            lOutput.closeModbusExport()
            lOutput.mProperty.mModbusExportEnable = False
            lOutput.mProperty.save().throwIfFalse()
            If Not lSocat.HasExited Then lSocat.Kill()
        End Try
    End Sub

    ''' <summary>
    ''' The operator opens the Modbus output settings from the output ribbon, then its communication
    ''' settings, picks the TCP output's channel, an address of this computer and port 50200 and
    ''' applies: the port is stored as entered.
    ''' </summary>
    <Fact>
    Public Sub TheTcpOutputTakesAPortAbove21474()
        _Fixture.loginAs(_User, _Password, "F1")
        configure("/tmp/nodev", 502)
        Dim lMessages = _Fixture.fromOutputRibbon(Of FrmModbusValueIndex)("xTMModbusExportConfig", _Password,
            Sub(pForm) drive(Of DalnoLix.TankMonitor.FMCommunicationConfig)(Sub() click(item(Of DevComponents.DotNetBar.BaseItem)(pForm, "xCommConfig")),
                Sub(pComm)
                    click(item(Of DevComponents.DotNetBar.ItemPanel)(pComm, "xItemPanel").Items.Cast(Of DevComponents.DotNetBar.BaseItem).Single(Function(p) p.Text = "TCP-OUT"))
                    Dim lPanel = item(Of Control)(pComm, "xModbusTcpConfig")
                    item(Of ComboBox)(lPanel, "xIP").SelectedIndex = 0
                    item(Of DevComponents.Editors.IntegerInput)(lPanel, "xPort").Value = 50200
                    click(item(Of DevComponents.DotNetBar.BaseItem)(pComm, "xApply"))
                    click(item(Of DevComponents.DotNetBar.BaseItem)(pComm, "xClose"))
                End Sub))
        Assert.True(lMessages.Count = 0, String.Join("|", lMessages))
        Using lDA As New DalnoLix.TankMonitor.Config_CommunicationDA
            lDA.loadAllCommData(ExtendModuleEnum.tankMonitorFacade)
            Assert.Equal(50200, lDA.mCommunicationList.Single(Function(p) p.fName = "TCP-OUT").getInnerExtendObject(Of DalnoLix.Entity.ModbusTcpServerExtend).mModbusTcpServerPort)
        End Using
    End Sub

    ''' <summary>
    ''' Restart all exports from the output ribbon (after the password and the question): the
    ''' Modbus output is closed and opened again on the tank monitor's tank farm, and answers as before.
    ''' </summary>
    <Fact>
    Public Sub RestartingAllExportsReopensTheModbusOutput()
        _Fixture.loginAs(_User, _Password, "F1")
        Dim lTcpPort As Integer = DatabaseFixture.freePort()
        configure("/tmp/nodev", lTcpPort)
        storeMap()
        Dim lOutput = _Fixture.mOutput
        Try
            lOutput.mProperty.mModbusExportEnable = True
            lOutput.mProperty.save().throwIfFalse()
            lOutput.checkAndOpenModbusExport().throwIfFalse()
            Dim lFirst As ModbusExport = lOutput.mModbusExport
            Dim lMessages As New List(Of String)
            Using lPassword = FacadeFixture.answerPassword(_Password), lBoxes = answerMessages(lMessages)
                click(item(Of DevComponents.DotNetBar.BaseItem)(MyHub.mMyForm, "xToolStripMenuItemRestart"))
            End Using
            Assert.Single(lMessages)
            Assert.True(waitFor(Function() lOutput.mModbusExport IsNot Nothing AndAlso lOutput.mModbusExport IsNot lFirst, 10), "not reopened")
            Assert.Same(_Fixture.mTankMonitor.mTankFarm, lOutput.mTankFarm)
            Dim lTank = _Fixture.liveTank()
            Using lTcpClient As TcpClient = DatabaseFixture.connectTo(lTcpPort, 10)
                Dim lLevel = BitConverter.ToSingle(New ModbusClient().readTcp(lTcpClient.GetStream, 1, 1, 4, 999, 2).Take(4).Reverse.ToArray, 0)
                Assert.InRange(CDec(lLevel), lTank.mData.fLevel.Value - 50D, lTank.mData.fLevel.Value + 50D)
            End Using
        Finally
            lOutput.closeModbusExport()
            lOutput.mProperty.mModbusExportEnable = False
            lOutput.mProperty.save().throwIfFalse()
        End Try
    End Sub
End Class
