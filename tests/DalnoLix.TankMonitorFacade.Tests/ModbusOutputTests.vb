Imports System.Data.SqlClient
Imports System.Diagnostics
Imports System.IO
Imports System.IO.Ports
Imports System.Net
Imports System.Net.Sockets
Imports DalnoLix.TankMonitorFacade
Imports DalnoLix.Contracts.Base
Imports Lorvinix.DBProxy.DBArmor

''' <summary>
''' F1 Modbus output: the registers mapped in the output's register map answer the tank values, as
''' an RTU slave on a serial port (a socat pty pair) and as a TCP server on 127.0.0.1, to the test's
''' own Modbus master.
''' </summary>
<Collection("Facade")>
Public Class ModbusOutputTests
    Private ReadOnly _Fixture As FacadeFixture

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

    Private Shared Function freePort() As Integer
        Dim lListener As New TcpListener(IPAddress.Loopback, 0)
        lListener.Start()
        Dim lPort As Integer = CType(lListener.LocalEndpoint, IPEndPoint).Port
        lListener.Stop()
        Return lPort
    End Function

    ''' <summary>A connection to the output's TCP server, which starts listening on its own thread.</summary>
    Private Shared Function connect(pPort As Integer) As TcpClient
        Dim lDeadline As Date = Date.Now.AddSeconds(10)
        Do
            Try
                Return New TcpClient("127.0.0.1", pPort)
            Catch ex As SocketException
                If Date.Now > lDeadline Then Throw
                Threading.Thread.Sleep(100)
            End Try
        Loop
    End Function

    ''' <summary>The Modbus output's channels and register map, as the config forms save them.</summary>
    Private Sub configure(pTankGID As Guid, pDevice As String, pTcpPort As Integer)
        ' Only this test's channels and register map.
        _Fixture.scalar("DELETE FROM TMF_ModbusExport_Config")
        _Fixture.scalar("DELETE FROM Config_SerialPort WHERE fCommGID IN (SELECT fGID FROM Config_Communication WHERE fModule = @m)", New SqlParameter("@m", CInt(ExtendModuleEnum.tankMonitorFacade)))
        _Fixture.scalar("DELETE FROM Config_Communication WHERE fModule = @m", New SqlParameter("@m", CInt(ExtendModuleEnum.tankMonitorFacade)))
        _Fixture.scalar("INSERT INTO Base_Tank (fGID, fTankName, fStatus) VALUES (@g, @n, 1)",
                        New SqlParameter("@g", pTankGID), New SqlParameter("@n", "T-" & pTcpPort))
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
        ' Level as a float at displayed address 1000 (register 999) and as a 16-bit integer in
        ' millimetres at 1002 (register 1001).
        Dim lItems As New List(Of ETConfigModbusExport) From {
            New ETConfigModbusExport With {.fGID = Guid.NewGuid, .fModuleType = ExtendModuleEnum.tankMonitorFacade, .fObjectType = EMObjectType.tank, .fObjectGID = pTankGID,
                .fFieldName = "fLevel", .fDataType = EMModbusDataType.Float, .fValueAddress = 1000, .fPrecision = 1, .fUnitAdjust = 1, .fMin = 0, .fMax = 30000, .fModifyTime = Date.Now, .fModbusFunction = EMModbusFunction.cReadInputRegister, .fNullValueHandle = DalnoLix.Entity.EMNullValueHandle.Zero},
            New ETConfigModbusExport With {.fGID = Guid.NewGuid, .fModuleType = ExtendModuleEnum.tankMonitorFacade, .fObjectType = EMObjectType.tank, .fObjectGID = pTankGID,
                .fFieldName = "fLevel", .fDataType = EMModbusDataType.ShortInt, .fValueAddress = 1002, .fPrecision = 0.001, .fUnitAdjust = 1, .fMin = 0, .fMax = 30, .fModifyTime = Date.Now, .fModbusFunction = EMModbusFunction.cReadInputRegister, .fNullValueHandle = DalnoLix.Entity.EMNullValueHandle.Zero}}
        Using lDA As New DAConfigModbusExport
            lDA.insertAllAndSubmit(lItems).throwIfFalse()
        End Using
    End Sub

    <Fact>
    Public Sub MappedRegistersAnswerTheTankValuesOverRtuAndTcp()
        Assert.Contains("libptymodem", If(Environment.GetEnvironmentVariable("LD_PRELOAD"), ""))
        _Fixture.licenseExports(FunctionEnum.modbusFunction)
        Dim lTankGID As Guid = Guid.NewGuid
        Dim lTcpPort As Integer = freePort()
        ' The port name column holds 10 characters.
        Dim lFolder As String = "/tmp/m" & Guid.NewGuid.ToString("N").Substring(0, 3)
        configure(lTankGID, lFolder & "a", lTcpPort)
        Dim lSocat As Process = Process.Start(New ProcessStartInfo("socat", String.Format("pty,raw,echo=0,link={0}a pty,raw,echo=0,link={0}b", lFolder)) With {.UseShellExecute = False})
        Try
            Dim lDeadline As Date = Date.Now.AddSeconds(10)
            Do Until File.Exists(lFolder & "a") AndAlso File.Exists(lFolder & "b")
                If Date.Now > lDeadline Then Throw New TimeoutException("socat")
                Threading.Thread.Sleep(100)
            Loop
            Using lMain As New TankMonitorFacadeMain
                DalnoLix.TankMonitorFacade.MyHub.mMain = lMain
                lMain.init().throwIfFalse()
                lMain.mProperty.mModbusExportEnable = True
                lMain.mProperty.mModbusAddress = 1
                lMain.mTankFarm = TestTankFarm.create(lTankGID, 12.345D)
                lMain.checkAndOpenModbusExport().throwIfFalse()
                Assert.NotNull(lMain.mModbusExport)

                Dim lClient As New ModbusClient
                Using lPort As New SerialPort(lFolder & "b", 9600, Parity.None, 8, StopBits.One)
                    lPort.Open()
                    Dim lData As Byte() = lClient.readRtu(lPort, 1, 4, 999, 4)
                    Assert.Equal(8, lData.Length)
                    Assert.Equal(12.345F, BitConverter.ToSingle(lData.Take(4).Reverse.ToArray, 0))
                    Assert.Equal(12345, ModbusClient.register(lData, 2))
                    ' An unmapped register answers 0.
                    Assert.Equal(0, ModbusClient.register(lData, 3))
                    ' A reply longer than a frame holds is an exception reply (code 3).
                    Assert.Null(lClient.readRtu(lPort, 1, 4, 0, 130))
                    Assert.Equal(3, lClient.mException)
                    ' A request for another slave gets no reply.
                    Assert.Throws(Of TimeoutException)(Function() lClient.readRtu(lPort, 7, 4, 999, 1))
                End Using

                Using lTcpClient As TcpClient = connect(lTcpPort)
                    Dim lData As Byte() = lClient.readTcp(lTcpClient.GetStream, 17, 1, 4, 999, 3)
                    Assert.Equal(12.345F, BitConverter.ToSingle(lData.Take(4).Reverse.ToArray, 0))
                    Assert.Equal(12345, ModbusClient.register(lData, 2))
                    ' Over TCP a reply longer than 250 data bytes is cut to 250.
                    Assert.Equal(250, lClient.readTcp(lTcpClient.GetStream, 18, 1, 4, 0, 130).Length)
                End Using
            End Using
        Finally
            If Not lSocat.HasExited Then lSocat.Kill()
        End Try
    End Sub

    ''' <summary>
    ''' F4 restart all exports: every export is closed and the licensed, switched-on ones open again
    ''' on the tank farm, and answer as before.
    ''' </summary>
    <Fact>
    Public Sub RestartingAllExportsReopensTheModbusOutput()
        _Fixture.licenseExports(FunctionEnum.modbusFunction Or FunctionEnum.databaseFunction)
        Dim lTankGID As Guid = Guid.NewGuid
        Dim lTcpPort As Integer = freePort()
        configure(lTankGID, "/tmp/nodev", lTcpPort)
        Using lMain As New TankMonitorFacadeMain
            DalnoLix.TankMonitorFacade.MyHub.mMain = lMain
            lMain.init().throwIfFalse()
            lMain.mProperty.mModbusExportEnable = True
            lMain.mProperty.mDBExportEnable = False
            lMain.mTankFarm = TestTankFarm.create(lTankGID, 7.5D)
            lMain.checkAndOpenModbusExport().throwIfFalse()
            Dim lFirst As ModbusExport = lMain.mModbusExport
            Dim lRebound As Boolean = False
            AddHandler lMain.eRebindTankFarmCompleted, Sub() lRebound = True

            Dim lResult As SuccessFailResult = lMain.restartAllExportAsync().Result
            Assert.False(lResult.isFalse, lResult.mInfo)
            Assert.True(lRebound)
            Assert.NotNull(lMain.mModbusExport)
            Assert.NotSame(lFirst, lMain.mModbusExport)
            Assert.Null(lMain.mDBExport)
            Dim lClient As New ModbusClient
            Using lTcpClient As TcpClient = connect(lTcpPort)
                Dim lData As Byte() = lClient.readTcp(lTcpClient.GetStream, 1, 1, 4, 999, 2)
                Assert.Equal(7.5F, BitConverter.ToSingle(lData.Take(4).Reverse.ToArray, 0))
            End Using
        End Using
    End Sub
End Class
