Imports System.Data.SqlClient

''' <summary>
''' The tank monitor's device jobs: communication ports (T1), gauge config (T2), live monitoring
''' from the simulated gauges (T6) and gauge access with its log (T10), then the rules they rest on.
''' </summary>
<Collection("TankMonitor")>
Public Class DeviceJobTests
    Private ReadOnly _Fixture As TankMonitorFixture
    Private Const mUser As String = "devuser"
    Private Const mPassword As String = "devpw"

    Public Sub New(pFixture As TankMonitorFixture)
        _Fixture = pFixture
    End Sub

    ''' <summary>The "authorise this action" dialog answered with the operator's password.</summary>
    Private Shared Function answerPassword() As FormDriver(Of DlgPassword2)
        Return New FormDriver(Of DlgPassword2)(Sub(pDlg, pCount)
                                                   ctl(Of TextBox)(pDlg, "txtPassword").Text = mPassword
                                                   click(ctl(Of Button)(pDlg, "OK_Button"))
                                               End Sub)
    End Function

    ''' <summary>A designer field of a form or control (they are Friend to the program).</summary>
    Private Shared Function fld(Of T)(pOwner As Object, pName As String) As T
        Dim lType As Type = pOwner.GetType
        Do
            Dim lField = lType.GetField("_" & pName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public)
            If lField Is Nothing Then lField = lType.GetField(pName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public)
            If lField IsNot Nothing Then Return CType(lField.GetValue(pOwner), T)
            lType = lType.BaseType
        Loop While lType IsNot Nothing
        Throw New ArgumentException(pName)
    End Function

    Private Function mainForm() As DalnoLix.TankMonitor.FMTMMain
        Return DalnoLix.TankMonitor.MyHub.mModuleMainForm
    End Function

    Private Function scalar(pSql As String, ParamArray pValues() As Object) As Object
        Using lConnection As New SqlConnection(_Fixture.mConnectionString)
            lConnection.Open()
            Using lCommand As New SqlCommand(pSql, lConnection)
                For i = 0 To pValues.Length - 1
                    lCommand.Parameters.AddWithValue("@p" & i, pValues(i))
                Next
                Return lCommand.ExecuteScalar
            End Using
        End Using
    End Function

    ''' <summary>
    ''' T1: a serial Enraf port and a Modbus TCP channel added in the communication form are saved
    ''' when it closes.
    ''' </summary>
    <Fact>
    Public Sub T1_CommunicationFormSavesSerialAndModbusTcpChannels()
        _Fixture.loginAs(mUser, mPassword, "Admin")
        Dim lSerial As String = "COM-T1-" & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim lTcp As String = "TCP-T1-" & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim lStep As Integer = 0
        Dim lAddDriver = New FormDriver(Of DalnoLix.TankMonitor.FMAddCommunication)(
            Sub(pDlg, pCount)
                If pCount = 1 Then
                    fld(Of DevComponents.DotNetBar.SuperTabControl)(pDlg, "xTabControl").SelectedTab = fld(Of DevComponents.DotNetBar.SuperTabItem)(pDlg, "xTabItemSerialport")
                    fld(Of DevComponents.DotNetBar.Controls.CheckBoxX)(pDlg, "xEnrafGPU").Checked = True
                    fld(Of Control)(pDlg, "xName").Text = lSerial
                Else
                    fld(Of DevComponents.DotNetBar.SuperTabControl)(pDlg, "xTabControl").SelectedTab = fld(Of DevComponents.DotNetBar.SuperTabItem)(pDlg, "xTabItemEnternet")
                    fld(Of DevComponents.DotNetBar.Controls.CheckBoxX)(pDlg, "xModbusTcp").Checked = True
                    fld(Of Control)(pDlg, "xName").Text = lTcp
                End If
                click(fld(Of Button)(pDlg, "xOK"))
            End Sub)
        Dim lFormDriver = New FormDriver(Of DalnoLix.TankMonitor.FMCommunicationConfig)(
            Sub(pForm, pCount)
                Dim lItems = fld(Of DevComponents.DotNetBar.ItemPanel)(pForm, "xItemPanel").Items
                For i = 0 To 1
                    click(fld(Of DevComponents.DotNetBar.BaseItem)(pForm, "xAdd"))
                    ' The new channel selected shows its panels; it is paused (no polling while the test runs) and applied.
                    click(lItems(lItems.Count - 1))
                    Dim lSerialPanel = fld(Of Control)(pForm, "xSerialPortConfig")
                    If lSerialPanel IsNot Nothing Then
                        Dim lCom = fld(Of ComboBox)(fld(Of Control)(lSerialPanel, "xCommPortConfig1"), "boxCom")
                        If lCom.Items.Count > 0 Then lCom.SelectedIndex = 0
                    End If
                    fld(Of DevComponents.DotNetBar.CheckBoxItem)(fld(Of Control)(pForm, "xMasterComm"), "xPause").Checked = True
                    click(fld(Of DevComponents.DotNetBar.BaseItem)(pForm, "xApply"))
                Next
                click(fld(Of DevComponents.DotNetBar.BaseItem)(pForm, "xClose"))
            End Sub)
        Dim lMessages As New List(Of String)
        Using lPassword = answerPassword(), lAdd = lAddDriver, lForm = lFormDriver, lBoxes = answerMessages(lMessages)
            click(fld(Of DevComponents.DotNetBar.BaseItem)(mainForm, "xMenuTankMonitorCom"))
            ' The new channels ask for the module's restart.
            Assert.Equal(1, lMessages.Count)
            Assert.Equal(1, lForm.mCount)
            Assert.Equal(2, lAdd.mCount)
        End Using
        Assert.Equal(CInt(DalnoLix.Entity.EnumProtocolType.enraf_GPU_SerialPort), CInt(scalar("SELECT fProtocolType FROM Config_Communication WHERE fName=@p0", lSerial)))
        Assert.Equal(CInt(DalnoLix.Entity.EnumProtocolType.modbus_TCP), CInt(scalar("SELECT fProtocolType FROM Config_Communication WHERE fName=@p0", lTcp)))
        Assert.True(CBool(scalar("SELECT fPause FROM Config_Communication WHERE fName=@p0", lSerial)))
        Assert.True(CBool(scalar("SELECT fPause FROM Config_Communication WHERE fName=@p0", lTcp)))
    End Sub

    ''' <summary>
    ''' A serial Enraf channel stored as the communication form stores it (paused: nothing polls it).
    ''' </summary>
    Private Function addEnrafChannel(pName As String, pPort As String, pPause As Boolean) As DalnoLix.Entity.Config_Communication
        Return _Fixture.addChannel(pName, DalnoLix.Entity.EMMediaType.Serialport, DalnoLix.Entity.EnumProtocolType.Enraf_GPU, pPause,
            Sub(p)
                Dim lExtend = p.getInnerExtendObject(Of DalnoLix.Entity.EnrafGPUSerialPortExtend)
                lExtend.fSerialPort = pPort
                ' CIU address 1 (the serial panel's address box), as the simulators of these tests answer.
                lExtend.fCIUAddress = 1
            End Sub)
    End Function

    ''' <summary>
    ''' T2: an Enraf gauge added to the tank in the gauge configuration form and its dialog is stored
    ''' on the tank with its channel and address.
    ''' </summary>
    <Fact>
    Public Sub T2_GaugeFormAddsAnEnrafGaugeToTheTank()
        _Fixture.loginAs(mUser, mPassword, "Admin")
        Dim lComm = addEnrafChannel("ENRAF-T2", "/tmp/ttyT2none", True)
        Dim lName As String = "LT-T2-" & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim lModify = New FormDriver(Of DalnoLix.TankMonitor.DlgMeterConfigModify)(
            Sub(pDlg, pCount)
                ctl(Of ComboBox)(pDlg, "xComboBoxTank").SelectedValue = _Fixture.mTankGID
                Dim lComms = ctl(Of ComboBox)(pDlg, "xCOMM")
                For i = 0 To lComms.Items.Count - 1
                    If CType(lComms.Items(i), DalnoLix.Entity.Config_Communication).mGID = lComm.mGID Then lComms.SelectedIndex = i
                Next
                ctl(Of NumericUpDown)(pDlg, "xNumericUpDownAddress").Value = 7
                Dim lDuty = ctl(Of ComboBox)(pDlg, "xGaugeDuty")
                If lDuty.SelectedIndex < 0 Then lDuty.SelectedIndex = 0
                Dim lClass = ctl(Of ComboBox)(pDlg, "xGaugeClass")
                If lClass.SelectedIndex < 0 Then lClass.SelectedIndex = 0
                ctl(Of TextBox)(pDlg, "xGaugeName").Text = lName
                Dim lTank = ctl(Of ComboBox)(pDlg, "xComboBoxTank")
                click(ctl(Of Button)(pDlg, "xOK_Button"))
            End Sub)
        Dim lFormDriver = New FormDriver(Of DalnoLix.TankMonitor.FMMeterConfig2)(
            Sub(pForm, pCount)
                click(fld(Of DevComponents.DotNetBar.BaseItem)(pForm, "xButtonAdd"))
                pForm.Close()
            End Sub)
        Dim lMessages As New List(Of String)
        Using lPassword = answerPassword(), lDlg = lModify, lForm = lFormDriver, lBoxes = answerMessages(lMessages)
            click(fld(Of DevComponents.DotNetBar.BaseItem)(mainForm, "xMenuItemTMMeterConfig"))
            Assert.Equal(1, lForm.mCount)
            Assert.Equal(1, lDlg.mCount)
        End Using
        Assert.Equal(_Fixture.mTankGID, CType(scalar("SELECT fTankGID FROM TM_Gauge_Config WHERE fGaugeName=@p0", lName), Guid))
        Assert.Equal(lComm.mGID, CType(scalar("SELECT fCommGID FROM TM_Gauge_Config WHERE fGaugeName=@p0", lName), Guid))
        Assert.Equal(7, CInt(scalar("SELECT fMeterAddress FROM TM_Gauge_Config WHERE fGaugeName=@p0", lName)))
    End Sub

    ''' <summary>
    ''' A simulator of stubs/ started for the test: the Enraf CIU on a pty of the test's own (socat),
    ''' or the Modbus gauges on a free TCP port. Ended (by its process id) when disposed.
    ''' </summary>
    Friend Class Simulator
        Implements IDisposable
        Public ReadOnly mProcess As Process
        Public ReadOnly mLink As String
        Public ReadOnly mPort As Integer

        Private Shared Function stubPath(pName As String) As String
            Return IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "out-stubs", pName, pName & ".dll"))
        End Function

        ''' <summary>The Enraf CIU pCIU with the gauges pGauges on a new pty link.</summary>
        Public Sub New(pCIU As Integer, ParamArray pGauges() As Integer)
            mLink = "/tmp/ttyDEV" & Guid.NewGuid.ToString("N").Substring(0, 8)
            mProcess = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=" & mLink & " EXEC:""dotnet " & stubPath("EnrafSimulator") & " " & pCIU & " " & String.Join(" ", pGauges) & """") With {.UseShellExecute = False})
            Dim lWait = Stopwatch.StartNew
            Do Until IO.File.Exists(mLink) OrElse lWait.ElapsedMilliseconds > 10000
                Threading.Thread.Sleep(100)
            Loop
            Assert.True(IO.File.Exists(mLink), "no pty " & mLink)
        End Sub

        ''' <summary>The Modbus gauge slaves pSlaves on a free TCP port of 127.0.0.1 (with pRtu on a new pty link as well).</summary>
        Public Sub New(pSlaves() As Integer, Optional pRtu As Boolean = False)
            Dim lListener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
            lListener.Start()
            mPort = CType(lListener.LocalEndpoint, Net.IPEndPoint).Port
            lListener.Stop()
            Dim lArguments As String = stubPath("ModbusGaugeSimulator") & If(pRtu, " --rtu", "") & " --tcp " & mPort & " " & String.Join(" ", pSlaves)
            If pRtu Then
                mLink = "/tmp/ttyDEV" & Guid.NewGuid.ToString("N").Substring(0, 8)
                mProcess = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=" & mLink & " EXEC:""dotnet " & lArguments & """") With {.UseShellExecute = False})
            Else
                mProcess = Process.Start(New ProcessStartInfo("dotnet", lArguments) With {.UseShellExecute = False})
            End If
            Dim lWait = Stopwatch.StartNew
            Do
                Try
                    Using lClient As New Net.Sockets.TcpClient("127.0.0.1", mPort)
                    End Using
                    Exit Do
                Catch ex As Net.Sockets.SocketException
                    Assert.True(lWait.ElapsedMilliseconds < 10000, "no Modbus simulator on " & mPort)
                    Threading.Thread.Sleep(100)
                End Try
            Loop
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If Not mProcess.HasExited Then mProcess.Kill()
            mProcess.WaitForExit(5000)
        End Sub
    End Class

    ''' <summary>
    ''' A gauge of the tank on a channel, stored as the gauge dialog fills it (master duty, in use).
    ''' </summary>
    Private Function addGauge(pTankGID As Guid, pComm As DalnoLix.Entity.Config_Communication, pAddress As Integer, pClass As DalnoLix.ShareModule.EnumGaugeClass, Optional pAsDeviceAddress As Boolean = False) As DalnoLix.Entity.TM_Gauge_Config
        Dim lGauge As New DalnoLix.Entity.TM_Gauge_Config
        lGauge.mRowState = DataRowState.Detached
        lGauge.fGID = Guid.NewGuid
        lGauge.fTankGID = pTankGID
        lGauge.fCommGID = pComm.mGID
        lGauge.fMeterAddress = pAddress
        lGauge.fGaugeType = pClass
        lGauge.fGaugeDuty = DalnoLix.Entity.EMGaugeDuty.dtMaster
        lGauge.fState = DalnoLix.Contracts.Base.StatusEnum.PC_Actived
        lGauge.fGaugeName = "G-" & Guid.NewGuid.ToString("N").Substring(0, 8)
        lGauge.mInnerExtend.createDefaultEnrafCommand()
        If pAsDeviceAddress Then lGauge.mInnerExtend.gaugeAddressAsDeviceAddress = True
        lGauge.fLastTime = Date.Now
        lGauge.mRowState = DataRowState.Added
        Using lDA As New DalnoLix.TankMonitor.TM_Gauge_ConfigDA(False)
            lDA.submit(lGauge, "")
        End Using
        Return lGauge
    End Function

    ''' <summary>
    ''' A tank of its own (strapping table 0.9 per mm) with an Enraf gauge of address pAddress on the
    ''' simulator's channel, in use once the module has restarted; pTest runs while the channel polls,
    ''' which is paused afterwards (nothing polls the pty once the simulator is gone). pGauge, when
    ''' given, stores the tank's channel and gauge instead (tank GID, address) and returns the channel.
    ''' </summary>
    Friend Sub withLiveTank(pSimulator As Simulator, pAddress As Integer, pTest As Action(Of Func(Of DalnoLix.TankMonitor.TankBase)), Optional pGauge As Func(Of Guid, Integer, DalnoLix.Entity.Config_Communication) = Nothing)
        Dim lTankGID As Guid = Guid.NewGuid
        _Fixture.addTank(lTankGID, "T-" & lTankGID.ToString("N").Substring(0, 5), 20000D, 18000D)
        For Each lPoint In {0D, 20000D}
            scalar("INSERT INTO Base_Tank_H (fTankGID, fHeight, fVolume) VALUES (@p0, @p1, @p2)", lTankGID, lPoint, lPoint * 0.9D)
        Next
        Dim lComm As DalnoLix.Entity.Config_Communication
        If pGauge Is Nothing Then
            lComm = addEnrafChannel("ENRAF-" & lTankGID.ToString("N").Substring(0, 5), pSimulator.mLink, False)
            addGauge(lTankGID, lComm, pAddress, DalnoLix.ShareModule.EnumGaugeClass.Enraf伺服液位计)
        Else
            lComm = pGauge(lTankGID, pAddress)
        End If
        Dim lMessages As New List(Of String)
        Try
            Using lBoxes = answerMessagesNo(lMessages)
                DalnoLix.MyHub.mBase.mGlobalEvent.raiseModuleRestartEvent(ExtendModuleEnum.tankMonitor, "restart")
                Assert.True(waitFor(Function() _Fixture.mTankMonitor.mTankFarm IsNot Nothing AndAlso _Fixture.mTankMonitor.mTankFarm.getTank(lTankGID) IsNot Nothing, 40), String.Join("; ", lMessages))
            End Using
            pTest(Function() _Fixture.mTankMonitor.mTankFarm.getTank(lTankGID))
        Finally
            lComm.fPause = True
            lComm.autoChangeRowState()
            Using lDA As New DalnoLix.TankMonitor.Config_CommunicationDA
                lDA.mCommunicationList = New Lorvinix.DBProxy.DBArmor.DBList(Of DalnoLix.Entity.Config_Communication) From {lComm}
                lDA.saveData()
            End Using
            If _Fixture.mTankMonitor.mProtocolManager.mProtocolList.ContainsKey(lComm.mGID) Then _Fixture.mTankMonitor.mProtocolManager.mProtocolList(lComm.mGID).mHalt = True
        End Try
    End Sub

    ''' <summary>
    ''' T6: after the module restarts, the protocol polls the tank's Enraf gauge on the simulator, the
    ''' level and temperature reach the tank farm's tank, its volume is computed from the strapping
    ''' table, and they follow the simulated level.
    ''' </summary>
    <Fact>
    Public Sub T6_LiveValuesFromTheSimulatorsReachTheTank()
        Using lEnraf As New Simulator(1, 3)
            withLiveTank(lEnraf, 3, AddressOf liveValuesReachTheTank)
        End Using
    End Sub

    ''' <summary>
    ''' The simulated level and temperature reach the tank, its volume comes from the strapping table
    ''' (0.9 per mm), and the level moves (a few mm a second).
    ''' </summary>
    Private Shared Sub liveValuesReachTheTank(pTank As Func(Of DalnoLix.TankMonitor.TankBase))
        Assert.True(waitFor(Function() pTank().mData.fLevel.HasValue AndAlso pTank().mData.fTemperature.HasValue AndAlso pTank().mData.fTOV.GetValueOrDefault > 0, 40), "no live values")
        Dim lLevel As Decimal = pTank().mData.fLevel.Value
        Assert.InRange(lLevel, 6000D, 14000D)
        Assert.InRange(pTank().mData.fTemperature.Value, 22.0, 28.0)
        Assert.InRange(pTank().mData.fTOV.Value, lLevel * 0.9D - 20D, lLevel * 0.9D + 20D)
        Assert.True(waitFor(Function() pTank().mData.fLevel.Value <> lLevel, 20), "the level stays " & lLevel)
    End Sub

    ''' <summary>
    ''' A Modbus channel stored as the communication form stores it: Modbus TCP to pTarget:pPort with the
    ''' slave address pUnit (its panel's CIU address), or with pRtu Modbus RTU on the serial port pTarget.
    ''' </summary>
    Private Function addModbusChannel(pName As String, pRtu As Boolean, pTarget As String, pPort As Integer, pUnit As Integer, pPause As Boolean) As DalnoLix.Entity.Config_Communication
        Return _Fixture.addChannel(pName, If(pRtu, DalnoLix.Entity.EMMediaType.serialPort, DalnoLix.Entity.EMMediaType.ethernetPort),
                                   If(pRtu, DalnoLix.Entity.EnumProtocolType.ModbusRTU, DalnoLix.Entity.EnumProtocolType.ModbusTcp), pPause,
            Sub(p)
                If pRtu Then
                    p.getInnerExtendObject(Of DalnoLix.Entity.ModbusRTUClientExtend).fSerialPort = pTarget
                Else
                    p.getInnerExtendObject(Of DalnoLix.Entity.ModbusTcpClientExtend).fRemoteIP = pTarget
                    p.getInnerExtendObject(Of DalnoLix.Entity.ModbusTcpClientExtend).fRemotePort = pPort
                    p.mExtend.mAddress = pUnit
                End If
            End Sub)
    End Function

    ''' <summary>
    ''' On a Modbus channel to the simulator (TCP, or with pRtu RTU on its pty), a Modbus gauge of the
    ''' tank with the rows that the Modbus gauge dialog stores for the simulator's level (holding
    ''' registers 0-1, Int32 in 0.1 mm) and temperature (register 2, Int16 in 0.01 C). Over TCP the
    ''' protocol polls the rows with the channel's slave address, over RTU the gauge with its own
    ''' address (the gauge dialog's "address as device address").
    ''' </summary>
    Private Function addModbusGauge(pTankGID As Guid, pAddress As Integer, pSimulator As Simulator, pRtu As Boolean) As DalnoLix.Entity.Config_Communication
        Dim lComm = addModbusChannel("MODBUS-" & pTankGID.ToString("N").Substring(0, 5), pRtu, If(pRtu, pSimulator.mLink, "127.0.0.1"), pSimulator.mPort, pAddress, False)
        Dim lGauge = addGauge(pTankGID, lComm, pAddress, DalnoLix.ShareModule.EnumGaugeClass.Modbus液位计, pRtu)
        Using lDA As New DalnoLix.TankMonitor.TM_ModbusRequestDA
            Dim lRows = lDA.getDBListByObject(lGauge.fGID)
            For Each lRow In {Tuple.Create("fLevel", 1, DalnoLix.Contracts.Base.EMModbusDataType.emInt32, 10D), Tuple.Create("fTemperature", 3, DalnoLix.Contracts.Base.EMModbusDataType.emInt16, 100D)}
                Dim lItem As New DalnoLix.Entity.ModbusItem With {.fGID = Guid.NewGuid, .mObjGID = lGauge.fGID, .mModbusFunction = DalnoLix.Contracts.Base.EMModbusFunction.cReadHoldingRegister,
                    .mModbusField = lRow.Item1, .mValueAddress = lRow.Item2, .mDataType = lRow.Item3, .mPrecision = lRow.Item4, .mUnitAdjust = 1, .mPriority = 1, .mRemark = "", .mLastTime = Date.Now}
                lItem.mRowState = DataRowState.Detached
                lRows.Add(lItem)
            Next
            lDA.submit(lRows, "")
        End Using
        Return lComm
    End Function

    ''' <summary>
    ''' T6 over Modbus: after the module restarts, a tank's Modbus gauge is polled over Modbus TCP and
    ''' another tank's over Modbus RTU (the simulator's pty), and their live values reach the tanks.
    ''' </summary>
    <Fact>
    Public Sub T6_LiveValuesOverModbusTcpAndRtuReachTheTanks()
        Using lModbus As New Simulator({1, 2}, True)
            For Each lRtu In {False, True}
                withLiveTank(lModbus, If(lRtu, 2, 1), AddressOf liveValuesReachTheTank, Function(pTankGID, pAddress) addModbusGauge(pTankGID, pAddress, lModbus, lRtu))
            Next
        End Using
    End Sub

    ''' <summary>
    ''' An OPC client channel stored as the communication form stores it (the server's ProgID, host
    ''' localhost) and on it an OPC gauge of the tank with the items that the OPC gauge dialog stores
    ''' for the level and the product temperature of the OPC simulator's tank pItemTank.
    ''' </summary>
    Private Function addOpcGauge(pTankGID As Guid, pAddress As Integer, pItemTank As String) As DalnoLix.Entity.Config_Communication
        Dim lComm = _Fixture.addChannel("OPC-" & pTankGID.ToString("N").Substring(0, 5), DalnoLix.Entity.EMMediaType.Enternet, DalnoLix.Entity.EnumProtocolType.OPC, False,
            Sub(p)
                p.getInnerExtendObject(Of DalnoLix.Entity.Config_OPCClientConnectInfo).fProgID = "Lorvinix.OPCSimulator.1"
                p.getInnerExtendObject(Of DalnoLix.Entity.Config_OPCClientConnectInfo).fHostName = "localhost"
            End Sub)
        Dim lGauge = addGauge(pTankGID, lComm, pAddress, DalnoLix.ShareModule.EnumGaugeClass.OPC液位计)
        lGauge.mOPCItems = New List(Of Lorvinix.OpcClient.OPCItemConfig)
        For Each lItem In {Tuple.Create("fLevel", ".Level"), Tuple.Create("fTemperature", ".ProductTemperature")}
            lGauge.mOPCItems.Add(New Lorvinix.OpcClient.OPCItemConfig(lGauge.mGID) With {.mDataField = lItem.Item1, .mOpcItemFullName = pItemTank & lItem.Item2,
                .fMin = Int16.MinValue, .fMax = Int16.MaxValue, .mRemark = "", .mUnitAdjust = 1})
        Next
        Using lDA As New DalnoLix.TankMonitor.TM_Gauge_ConfigDA(False)
            lDA.updateAndSubmit(lGauge)
        End Using
        Return lComm
    End Function

    ''' <summary>
    ''' T6 over OPC: after the module restarts, the tank's OPC gauge takes the items of the OPC server
    ''' (the simulator, created in-process by its ProgID) and their live values reach the tank.
    ''' </summary>
    <Fact>
    Public Sub T6_LiveValuesFromTheOpcServerReachTheTank()
        withLiveTank(Nothing, 1, AddressOf liveValuesReachTheTank, Function(pTankGID, pAddress) addOpcGauge(pTankGID, pAddress, "T02"))
    End Sub

    ''' <summary>
    ''' T10: the gauge access dialog of the ribbon sends a typed Enraf command to the tank's gauge and
    ''' shows the gauge's reply; the access log (its own ribbon entry) lists the command with the reply.
    ''' </summary>
    <Fact>
    Public Sub T10_GaugeAccessSendsACommandAndTheLogShowsIt()
        _Fixture.loginAs(mUser, mPassword, "Admin")
        Using lEnraf As New Simulator(1, 4)
            withLiveTank(lEnraf, 4,
                Sub(pTank)
                    Assert.True(waitFor(Function() pTank().mData.fLevel.HasValue, 40), "no live values")
                    ' The multi-tank view (the start's view), activated, points the ribbon's gauge access entry
                    ' at its command; the tank is selected there. (The main window stays hidden in the tests:
                    ' the view is activated as the window manager would.)
                    _Fixture.mTankMonitor.mTankView.showMultiView()
                    Dim lView = _Fixture.mTankMonitor.mTankView.mMultiTankView
                    lView.GetType.GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(lView, {EventArgs.Empty})
                    _Fixture.mTankMonitor.mTankView.changCurrentTank(pTank())
                    Dim lReply As String = Nothing
                    Dim lAccess = New FormDriver(Of DalnoLix.TankMonitor.FMGaugeAccess)(
                        Sub(pForm, pCount)
                            ctl(Of TabControl)(pForm, "TabControl1").SelectedTab = ctl(Of TabPage)(pForm, "xTabCommand")
                            Dim lManual = ctl(Of DalnoLix.TankMonitor.UCEnrafManualCommand)(pForm, "xManual")
                            ctl(Of TextBox)(lManual, "xCommand").Text = "BB"
                            click(ctl(Of Button)(lManual, "xButtonManualCommand"))
                            Dim lList = ctl(Of ListView)(lManual, "xListMessage")
                            waitFor(Function() lList.Items.Count > 0 AndAlso lList.Items(0).SubItems(1).Text <> "已发送", 20)
                            lReply = lList.Items(0).SubItems(1).Text
                            pForm.Close()
                        End Sub)
                    Dim lMessages As New List(Of String)
                    Using lPassword = answerPassword(), lDriver = lAccess, lBoxes = answerMessages(lMessages)
                        click(fld(Of DevComponents.DotNetBar.BaseItem)(mainForm, "xMenuGaugeAccess"))
                        Assert.True(lDriver.mCount = 1, String.Join("; ", lMessages))
                    End Using
                    ' The gauge's record B: address 04, record B, status and the level in mm.
                    Assert.True(lReply IsNot Nothing, String.Join("; ", lMessages))
                    Assert.Matches("^104BB--0\d{5}$", lReply)
                    ' The access log as its ribbon entry opens it (FMTMMain.xGuageAccessView_Click; the entry is
                    ' enabled once the main window shows, which stays hidden in the tests).
                    Dim lLog As New DalnoLix.TankMonitor.FMGaugeAccessRecordset
                    lLog.Show()
                    Try
                        Dim lTanks = fld(Of DevComponents.DotNetBar.ComboBoxItem)(lLog, "xCmbTank")
                        lTanks.SelectedItem = lTanks.Items.Cast(Of Object).Single(Function(p) CType(p, DalnoLix.TankMonitor.TankData).fTankGID = pTank().mGID)
                        click(fld(Of DevComponents.DotNetBar.BaseItem)(lLog, "xSearch"))
                        Dim lRows = CType(fld(Of DataGridView)(lLog, "xDataGridView1").DataSource, IList)
                        Dim lRecord = lRows.Cast(Of DalnoLix.TankMonitor.TM_GaugeAccessRecordset).Single
                        Assert.Equal("BB", lRecord.fCommand)
                        Assert.Contains(lReply, lRecord.fResult)
                    Finally
                        lLog.Close()
                    End Try
                End Sub)
        End Using
    End Sub

    ''' <summary>
    ''' A serial channel's backup is another channel (bindBackupComm): switched to it, the adapter takes
    ''' the backup's port and counts as the backup.
    ''' </summary>
    <Fact>
    Public Sub BackupChannelGivesTheAdapterItsPort()
        Dim lMain = addEnrafChannel("ENRAF-MAIN", "/tmp/ttyMainNone", True)
        lMain.mBackupPort = addEnrafChannel("ENRAF-BACKUP", "/tmp/ttyBackupNone", True)
        Using lAdapter As New DalnoLix.TankMonitor.TankCommunicationAdapter(lMain, Sub(pData) Return, False)
            Assert.Equal("/tmp/ttyMainNone", lAdapter.portName)
            Assert.False(lAdapter.mIsBackup)
            Assert.Equal(Lorvinix.ShareModule.EMHandleResult.OK, lAdapter.useBackupComm.mResult)
            Assert.Equal("/tmp/ttyBackupNone", lAdapter.portName)
            Assert.True(lAdapter.mIsBackup)
        End Using
    End Sub

    ''' <summary>
    ''' Enraf replies as the CIU frames them: a gauge record gives the gauge address, the record and
    ''' its data without the frame end; a CIU reply such as P (gauge not answering) is marked as such.
    ''' </summary>
    <Fact>
    Public Sub EnrafRepliesSplitGaugeRecordsFromCiuReplies()
        Dim lFrame = Function(pText As String) New List(Of Byte)(Text.Encoding.ASCII.GetBytes(ChrW(2) & pText & ChrW(3) & "x"))
        Dim lGauge As New DalnoLix.TankMonitor.PacketEnrafResponse(1)
        Assert.True(lGauge.parse(lFrame("103BB--006090")))
        Assert.False(lGauge.mIsCIUCommand)
        Assert.Equal(3, lGauge.mGaugeAddress)
        Assert.Equal("B"c, lGauge.mTypeOfRecord)
        Assert.Equal("--006090", lGauge.mResultValue)
        Dim lCiu As New DalnoLix.TankMonitor.PacketEnrafResponse(1)
        Assert.True(lCiu.parse(lFrame("1P")))
        Assert.True(lCiu.mIsCIUCommand)
        Assert.Equal("P", lCiu.mCIUValue)
    End Sub

    ''' <summary>
    ''' Modbus RTU replies: a read gives its register bytes, a frame shorter than its byte count and
    ''' an exception reply (function | 0x80) are refused.
    ''' </summary>
    <Fact>
    Public Sub ModbusRtuRepliesGiveRegisterBytesAndRefuseExceptions()
        Dim lRead As New DalnoLix.TankMonitor.PacketModbusRTUResponse
        Assert.True(lRead.parse(New List(Of Byte) From {1, 3, 4, &H17, &H70, 0, &HFA, 0, 0}))
        Assert.Equal(New Byte() {&H17, &H70, 0, &HFA}, lRead.mValueByte)
        Assert.False(New DalnoLix.TankMonitor.PacketModbusRTUResponse().parse(New List(Of Byte) From {1, 3, 4, &H17, &H70, 0}))
        Assert.False(New DalnoLix.TankMonitor.PacketModbusRTUResponse().parse(New List(Of Byte) From {1, &H83, 2, 0, 0}))
    End Sub

    ''' <summary>
    ''' A Modbus TCP channel read back from the database keeps the server address and port it was
    ''' stored with (its settings are stored field by field).
    ''' </summary>
    <Fact>
    Public Sub ModbusTcpChannelKeepsItsServerAddress()
        Dim lComm = addModbusChannel("MODBUS-" & Guid.NewGuid.ToString("N").Substring(0, 6), False, "10.20.30.40", 5020, 1, True)
        Using lDA As New DalnoLix.TankMonitor.Config_CommunicationDA
            lDA.loadAllCommData(ExtendModuleEnum.tankMonitor)
            Dim lExtend = lDA.mCommunicationList.Single(Function(p) p.mGID = lComm.mGID).getInnerExtendObject(Of DalnoLix.Entity.ModbusTcpClientExtend)
            Assert.Equal("10.20.30.40", lExtend.mRemoteIP.ToString)
            Assert.Equal(5020, lExtend.fRemotePort)
        End Using
    End Sub
End Class
