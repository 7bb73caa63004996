Imports DevComponents.DotNetBar

''' <summary>
''' The tank monitor's device jobs: communication ports, gauge config, live monitoring
''' from the simulated gauges and gauge access with its log, then the rules they rest on.
''' </summary>
<Collection("TankMonitor")>
Public Class DeviceJobTests
    Private ReadOnly _Fixture As TankMonitorFixture
    Private Const mUser As String = "devuser"
    Private Const mPassword As String = "devpw"

    Public Sub New(pFixture As TankMonitorFixture)
        _Fixture = pFixture
    End Sub

    Private Function mainForm() As DalnoLix.TankMonitor.FMTMMain
        Return DalnoLix.TankMonitor.MyHub.mModuleMainForm
    End Function

    ''' <summary>
    ''' The form of a ribbon item of the tank monitor (after the operator's password), driven by pAction;
    ''' the message boxes answered Yes (or OK), their texts returned.
    ''' </summary>
    Private Function fromRibbon(Of T As Form)(pItem As String, pAction As Action(Of T)) As List(Of String)
        Dim lMessages As New List(Of String)
        Using lPassword = TankMonitorFixture.answerPassword(mPassword), lBoxes = answerMessages(lMessages)
            drive(Of T)(Sub() click(item(Of BaseItem)(mainForm, pItem)), pAction)
        End Using
        Return lMessages
    End Function

    ''' <summary>
    ''' A channel added in the communication form: its add dialog (the tab of the serial or the
    ''' network protocols, the protocol's box pProtocol, the name), then its panels filled by pFill
    ''' with the channel selected, paused or not, and applied.
    ''' </summary>
    Private Shared Sub addChannelInForm(pForm As DalnoLix.TankMonitor.FMCommunicationConfig, pName As String, pProtocol As String, pPause As Boolean,
                                        pFill As Action(Of DalnoLix.TankMonitor.FMCommunicationConfig))
        drive(Of DalnoLix.TankMonitor.FMAddCommunication)(Sub() click(item(Of BaseItem)(pForm, "xAdd")),
            Sub(pDlg)
                Dim lSerial As Boolean = pProtocol = "xEnrafGPU" OrElse pProtocol = "xModbusRTU"
                item(Of SuperTabControl)(pDlg, "xTabControl").SelectedTab = item(Of SuperTabItem)(pDlg, If(lSerial, "xTabItemSerialport", "xTabItemEnternet"))
                item(Of Controls.CheckBoxX)(pDlg, pProtocol).Checked = True
                item(Of Control)(pDlg, "xName").Text = pName
                click(item(Of Button)(pDlg, "xOK"))
            End Sub)
        selectChannel(pForm, pName)
        pFill(pForm)
        item(Of CheckBoxItem)(item(Of Control)(pForm, "xMasterComm"), "xPause").Checked = pPause
        click(item(Of BaseItem)(pForm, "xApply"))
    End Sub

    ''' <summary>The channel pName clicked in the communication form's list (its panels show).</summary>
    Private Shared Sub selectChannel(pForm As DalnoLix.TankMonitor.FMCommunicationConfig, pName As String)
        click(item(Of ItemPanel)(pForm, "xItemPanel").Items.Cast(Of BaseItem).Single(Function(p) p.Text = pName))
    End Sub

    ''' <summary>The serial panel: the port pPort picked from the machine's ports, the CIU (or slave) address.</summary>
    Private Shared Sub fillSerialPanel(pForm As DalnoLix.TankMonitor.FMCommunicationConfig, pPort As String, pAddress As Integer)
        Dim lPanel = item(Of Control)(pForm, "xSerialPortConfig")
        Dim lCom = item(Of ComboBox)(item(Of Control)(lPanel, "xCommPortConfig1"), "boxCom")
        lCom.SelectedIndex = lCom.FindStringExact(pPort)
        Assert.True(lCom.SelectedIndex >= 0, pPort & " is not among the ports")
        item(Of NumericUpDown)(lPanel, "xAddress").Value = pAddress
    End Sub

    ''' <summary>The Modbus TCP panel: the server 127.0.0.1 at pPort (not the default port), the slave address.</summary>
    Private Shared Sub fillTcpPanel(pForm As DalnoLix.TankMonitor.FMCommunicationConfig, pPort As Integer, pUnit As Integer)
        Dim lPanel = item(Of Control)(pForm, "xTcpipPort")
        item(Of DevComponents.Editors.IpAddressInput)(lPanel, "xRemoteIp").Value = "127.0.0.1"
        item(Of Controls.CheckBoxX)(lPanel, "xDefault").Checked = False
        item(Of DevComponents.Editors.IntegerInput)(lPanel, "xRemotePort").Value = pPort
        item(Of DevComponents.Editors.IntegerInput)(lPanel, "xCIUAddress").Value = pUnit
    End Sub

    ''' <summary>The OPC panel: the OPC simulator's ProgID on this computer.</summary>
    Private Shared Sub fillOpcPanel(pForm As DalnoLix.TankMonitor.FMCommunicationConfig)
        Dim lPanel = item(Of Control)(pForm, "xOpcConfig")
        item(Of TextBox)(lPanel, "xProgID").Text = "Lorvinix.OPCSimulator.1"
        item(Of TextBox)(lPanel, "xHostName").Text = "localhost"
    End Sub

    ''' <summary>
    ''' In the communication form of the ribbon, an Enraf, a Modbus RTU (both on the simulator's
    ''' port) and a Modbus TCP channel are added and stored when it closes; the RTU channel renamed
    ''' in its dialog keeps its protocol, the TCP channel is deleted.
    ''' </summary>
    <Fact>
    Public Sub ChannelsAreAddedModifiedAndDeletedInTheCommunicationForm()
        _Fixture.loginAs(mUser, mPassword, "Admin")
        Dim lKey As String = Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim lEnraf As String = "COM-T1-" & lKey, lRtu As String = "RTU-T1-" & lKey, lTcp As String = "TCP-T1-" & lKey
        Dim lMessages As List(Of String)
        Using lSimulator As New Simulator(1, 1)
            lMessages = fromRibbon(Of DalnoLix.TankMonitor.FMCommunicationConfig)("xMenuTankMonitorCom",
                Sub(pForm)
                    addChannelInForm(pForm, lEnraf, "xEnrafGPU", True, Sub(p) fillSerialPanel(p, lSimulator.mLink, 1))
                    addChannelInForm(pForm, lRtu, "xModbusRTU", True, Sub(p) fillSerialPanel(p, lSimulator.mLink, 2))
                    addChannelInForm(pForm, lTcp, "xModbusTcp", True, Sub(p) fillTcpPanel(p, 5020, 3))
                    selectChannel(pForm, lRtu)
                    drive(Of DalnoLix.TankMonitor.FMAddCommunication)(Sub() click(item(Of BaseItem)(pForm, "xModify")),
                        Sub(pDlg)
                            item(Of Control)(pDlg, "xName").Text = lRtu & "-2"
                            click(item(Of Button)(pDlg, "xOK"))
                        End Sub)
                    selectChannel(pForm, lTcp)
                    click(item(Of BaseItem)(pForm, "xDelete"))
                    click(item(Of BaseItem)(pForm, "xClose"))
                End Sub)
        End Using
        ' The deletion is asked, the module's restart is told.
        Assert.Equal(2, lMessages.Count)
        Assert.Contains(lTcp, lMessages(0))
        Assert.Equal(CInt(DalnoLix.Entity.EnumProtocolType.enraf_GPU_SerialPort), CInt(_Fixture.scalar("SELECT fProtocolType FROM Config_Communication WHERE fName=@p0", lEnraf)))
        Assert.Equal(CInt(DalnoLix.Entity.EnumProtocolType.modbus_RTU_SerialPort), CInt(_Fixture.scalar("SELECT fProtocolType FROM Config_Communication WHERE fName=@p0", lRtu & "-2")))
        Assert.Equal(0, CInt(_Fixture.scalar("SELECT COUNT(*) FROM Config_Communication WHERE fName IN (@p0, @p1)", lRtu, lTcp)))
        Assert.True(CBool(_Fixture.scalar("SELECT fPause FROM Config_Communication WHERE fName=@p0", lEnraf)))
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
    ''' A gauge added in the gauge form: its dialog with the tank, the channel pComm picked from the
    ''' list, the address, the master duty (its text 主仪表), the gauge class and the name.
    ''' </summary>
    Private Shared Sub addGaugeInForm(pForm As DalnoLix.TankMonitor.FMMeterConfig2, pTankGID As Guid, pComm As String, pAddress As Integer,
                                      pClass As DalnoLix.ShareModule.EnumGaugeClass, pName As String)
        drive(Of DalnoLix.TankMonitor.DlgMeterConfigModify)(Sub() click(item(Of BaseItem)(pForm, "xButtonAdd")),
            Sub(pDlg)
                ctl(Of ComboBox)(pDlg, "xComboBoxTank").SelectedValue = pTankGID
                Dim lComms = ctl(Of ComboBox)(pDlg, "xCOMM")
                lComms.SelectedItem = lComms.Items.Cast(Of DalnoLix.Entity.Config_Communication).Single(Function(p) p.fName = pComm)
                ctl(Of NumericUpDown)(pDlg, "xNumericUpDownAddress").Value = pAddress
                pick(ctl(Of ComboBox)(pDlg, "xGaugeDuty"), DalnoLix.Entity.EMGaugeDuty.dtMaster)
                Assert.Equal("主仪表", ctl(Of ComboBox)(pDlg, "xGaugeDuty").Text)
                pick(ctl(Of ComboBox)(pDlg, "xGaugeClass"), pClass)
                ctl(Of TextBox)(pDlg, "xGaugeName").Text = pName
                click(ctl(Of Button)(pDlg, "xOK_Button"))
            End Sub)
    End Sub

    ''' <summary>The gauge pName clicked in the gauge form's tree (it becomes the current gauge).</summary>
    Private Shared Sub selectGauge(pForm As DalnoLix.TankMonitor.FMMeterConfig2, pName As String)
        Dim lTree = item(Of TreeView)(pForm, "xTreeView1")
        Dim lAll = Function(pNodes As TreeNodeCollection) pNodes.Cast(Of TreeNode).SelectMany(Function(p) {p}.Concat(p.Nodes.Cast(Of TreeNode).SelectMany(Function(q) {q}.Concat(q.Nodes.Cast(Of TreeNode)))))
        lTree.SelectedNode = lAll(lTree.Nodes).Single(Function(p) TypeOf p.Tag Is DalnoLix.Entity.TM_Gauge_Config AndAlso CType(p.Tag, DalnoLix.Entity.TM_Gauge_Config).fGaugeName = pName)
    End Sub

    ''' <summary>
    ''' The Modbus rows of the simulator's level (holding registers 0-1, Int32 in 0.1 mm, up to 20 m) and
    ''' temperature (register 2, Int16 in 0.01 C), entered in the Modbus gauge dialog of the gauge
    ''' pName ("More" in the gauge form) and saved.
    ''' </summary>
    Private Shared Sub enterModbusRows(pForm As DalnoLix.TankMonitor.FMMeterConfig2, pName As String)
        selectGauge(pForm, pName)
        drive(Of DalnoLix.TankMonitor.DlgModbusGauge)(Sub() click(item(Of BaseItem)(pForm, "xButtonMore")),
            Sub(pDlg)
                enterRows(item(Of DataGridView)(pDlg, "xDataGridView"), {
                    New Dictionary(Of String, Object) From {{"xColumnModbusField", "fLevel"}, {"xColumnFunction", 3}, {"xColumnValueAddress", 1}, {"xColumnDataType", 4}, {"xColumnPrecision", 10}, {"xColumnMax", 200000}},
                    New Dictionary(Of String, Object) From {{"xColumnModbusField", "fTemperature"}, {"xColumnFunction", 3}, {"xColumnValueAddress", 3}, {"xColumnDataType", 1}, {"xColumnPrecision", 100}}})
                click(item(Of BaseItem)(pDlg, "xSave"))
                click(item(Of BaseItem)(pDlg, "xClose"))
            End Sub)
    End Sub

    ''' <summary>
    ''' The OPC items of the level and the product temperature of the OPC simulator's tank pItemTank,
    ''' entered in the OPC gauge dialog of the gauge pName ("More" in the gauge form) and saved.
    ''' </summary>
    Private Shared Sub enterOpcItems(pForm As DalnoLix.TankMonitor.FMMeterConfig2, pName As String, pItemTank As String)
        selectGauge(pForm, pName)
        drive(Of DalnoLix.TankMonitor.DlgOPCGauge)(Sub() click(item(Of BaseItem)(pForm, "xButtonMore")),
            Sub(pDlg)
                enterRows(item(Of DataGridView)(pDlg, "xDataGridView"), {
                    New Dictionary(Of String, Object) From {{"xColumnDataField", "fLevel"}, {"xColumnOpcItem", pItemTank & ".Level"}},
                    New Dictionary(Of String, Object) From {{"xColumnDataField", "fTemperature"}, {"xColumnOpcItem", pItemTank & ".ProductTemperature"}}})
                click(item(Of BaseItem)(pDlg, "xSave"))
                click(item(Of BaseItem)(pDlg, "xClose"))
            End Sub)
    End Sub

    ''' <summary>
    ''' In the gauge form of the ribbon, a Modbus gauge is added to a tank, modified (address 2,
    ''' its name kept), given its Modbus rows; an OPC gauge is added to another tank, given its OPC
    ''' items, and deleted; an Enraf gauge added to a third tank is given single-point temperature in
    ''' its parameter dialog. (The tanks and the paused channels are set up as the tank and
    ''' communication forms store them.)
    ''' </summary>
    <Fact>
    Public Sub GaugesAreAddedModifiedAndDeletedInTheGaugeForm()
        _Fixture.loginAs(mUser, mPassword, "Admin")
        Dim lKey As String = Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim lModbusTank As Guid = addStrappedTank("T2M" & lKey), lOpcTank As Guid = addStrappedTank("T2O" & lKey), lEnrafTank As Guid = addStrappedTank("T2E" & lKey)
        Dim lEnrafComm = addEnrafChannel("ENRAF-T2-" & lKey, "/tmp/ttyT2None", True)
        Dim lTcp = addModbusChannel("TCP-T2-" & lKey, False, "127.0.0.1", 5020, 1, True)
        _Fixture.addChannel("OPC-T2-" & lKey, DalnoLix.Entity.EMMediaType.Enternet, DalnoLix.Entity.EnumProtocolType.OPC, True,
                            Sub(p) p.getInnerExtendObject(Of DalnoLix.Entity.Config_OPCClientConnectInfo).fProgID = "Lorvinix.OPCSimulator.1")
        Dim lModbus As String = "LT-M-" & lKey, lOpc As String = "LT-O-" & lKey, lEnraf As String = "LT-E-" & lKey
        Dim lOpcItems As String = Nothing
        Dim lMessages = fromRibbon(Of DalnoLix.TankMonitor.FMMeterConfig2)("xMenuItemTMMeterConfig",
            Sub(pForm)
                addGaugeInForm(pForm, lModbusTank, lTcp.fName, 1, DalnoLix.ShareModule.EnumGaugeClass.Modbus液位计, lModbus)
                selectGauge(pForm, lModbus)
                drive(Of DalnoLix.TankMonitor.DlgMeterConfigModify)(Sub() click(item(Of BaseItem)(pForm, "xButtonModify")),
                    Sub(pDlg)
                        ctl(Of NumericUpDown)(pDlg, "xNumericUpDownAddress").Value = 2
                        click(ctl(Of Button)(pDlg, "xOK_Button"))
                    End Sub)
                enterModbusRows(pForm, lModbus)
                addGaugeInForm(pForm, lOpcTank, "OPC-T2-" & lKey, 1, DalnoLix.ShareModule.EnumGaugeClass.OPC液位计, lOpc)
                enterOpcItems(pForm, lOpc, "T01")
                lOpcItems = CStr(_Fixture.scalar("SELECT fOPCItems FROM TM_Gauge_Config WHERE fGaugeName=@p0", lOpc))
                selectGauge(pForm, lOpc)
                click(item(Of BaseItem)(pForm, "xButtonDelete"))
                addGaugeInForm(pForm, lEnrafTank, lEnrafComm.fName, 1, DalnoLix.ShareModule.EnumGaugeClass.Enraf伺服液位计, lEnraf)
                selectGauge(pForm, lEnraf)
                drive(Of DalnoLix.TankMonitor.DlgGaugeParameter)(Sub() click(item(Of BaseItem)(pForm, "xButtonMore")),
                    Sub(pDlg)
                        ctl(Of RadioButton)(pDlg, "xSingleTem").Checked = True
                        click(ctl(Of Button)(pDlg, "xButtonOk"))
                    End Sub)
                pForm.Close()
            End Sub)
        ' The deletion is asked, the module's restart is told; nothing else.
        Assert.Equal(2, lMessages.Count)
        Assert.Equal(2, CInt(_Fixture.scalar("SELECT fMeterAddress FROM TM_Gauge_Config WHERE fGaugeName=@p0", lModbus)))
        Assert.Equal(lModbusTank, CType(_Fixture.scalar("SELECT fTankGID FROM TM_Gauge_Config WHERE fGaugeName=@p0", lModbus), Guid))
        Dim lGauge As Guid = CType(_Fixture.scalar("SELECT fGID FROM TM_Gauge_Config WHERE fGaugeName=@p0", lModbus), Guid)
        Assert.Equal(2, CInt(_Fixture.scalar("SELECT COUNT(*) FROM TM_ModbusRequest_Config WHERE fObjectGID=@p0", lGauge)))
        Dim lStored = Function(pField As String) String.Join(" ", From lColumn In {"fFunctionCode", "fValueAddress", "fDataType", "fPrecision"}
                                                                    Select CDbl(_Fixture.scalar("SELECT " & lColumn & " FROM TM_ModbusRequest_Config WHERE fObjectGID=@p0 AND fDataField=@p1", lGauge, pField)))
        Assert.Equal("3 1 4 10", lStored("fLevel"))
        Assert.Equal("3 3 1 100", lStored("fTemperature"))
        Assert.Contains("T01.Level", lOpcItems)
        Assert.Contains("T01.ProductTemperature", lOpcItems)
        Assert.Equal(0, CInt(_Fixture.scalar("SELECT COUNT(*) FROM TM_Gauge_Config WHERE fGaugeName=@p0", lOpc)))
        Assert.Equal(CInt(DalnoLix.Entity.EnumTankMonitor.EnumTemMeasureType.singleTem), CInt(_Fixture.scalar("SELECT fTemMeasureType FROM TM_Gauge_Config WHERE fGaugeName=@p0", lEnraf)))
    End Sub

    ''' <summary>
    ''' A simulator of stubs/ started for the test: the Enraf CIU on a pty of the test's own (socat),
    ''' or the Modbus gauges on a free TCP port (and on a pty). Ended (by its process id) when disposed.
    ''' </summary>
    Friend Class Simulator
        Implements IDisposable
        Public ReadOnly mProcess As Process
        Public ReadOnly mLink As String
        Public ReadOnly mPort As Integer

        Private Shared Function stubPath(pName As String) As String
            Return IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "out-stubs", pName, pName & ".dll"))
        End Function

        ''' <summary>
        ''' A new link to the simulator's pty among the machine's serial ports (Mono lists /dev/ttyS*,
        ''' /dev/ttyUSB* and /dev/ttyACM* as ports), as a USB serial adapter would appear.
        ''' </summary>
        Private Shared Function newLink() As String
            Return "/dev/ttyUSBsim" & Guid.NewGuid.ToString("N").Substring(0, 8)
        End Function

        ''' <summary>The Enraf CIU pCIU with the gauges pGauges on a new pty link.</summary>
        Public Sub New(pCIU As Integer, ParamArray pGauges() As Integer)
            mLink = newLink()
            mProcess = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=" & mLink & " EXEC:""dotnet " & stubPath("EnrafSimulator") & " " & pCIU & " " & String.Join(" ", pGauges) & """") With {.UseShellExecute = False})
            Dim lWait = Stopwatch.StartNew
            Do Until IO.File.Exists(mLink) OrElse lWait.ElapsedMilliseconds > 10000
                Threading.Thread.Sleep(100)
            Loop
            Assert.True(IO.File.Exists(mLink), "no pty " & mLink)
        End Sub

        ''' <summary>The Modbus gauge slaves pSlaves on a free TCP port of 127.0.0.1 (with pRtu on a new pty link as well).</summary>
        Public Sub New(pSlaves() As Integer, Optional pRtu As Boolean = False)
            mPort = DatabaseFixture.freePort()
            Dim lArguments As String = stubPath("ModbusGaugeSimulator") & If(pRtu, " --rtu", "") & " --tcp " & mPort & " " & String.Join(" ", pSlaves)
            If pRtu Then
                mLink = newLink()
                mProcess = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=" & mLink & " EXEC:""dotnet " & lArguments & """") With {.UseShellExecute = False})
            Else
                mProcess = Process.Start(New ProcessStartInfo("dotnet", lArguments) With {.UseShellExecute = False})
            End If
            DatabaseFixture.connectTo(mPort, 10).Dispose()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If Not mProcess.HasExited Then mProcess.Kill()
            mProcess.WaitForExit(5000)
            ' socat, killed, leaves its link behind.
            If mLink IsNot Nothing AndAlso IO.File.Exists(mLink) Then IO.File.Delete(mLink)
        End Sub
    End Class

    ''' <summary>
    ''' A gauge of the tank on a channel, stored as the gauge dialog fills it (master duty, in use).
    ''' </summary>
    Private Function addGauge(pTankGID As Guid, pComm As DalnoLix.Entity.Config_Communication, pAddress As Integer, pClass As DalnoLix.ShareModule.EnumGaugeClass) As DalnoLix.Entity.TM_Gauge_Config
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
        lGauge.fLastTime = Date.Now
        lGauge.mRowState = DataRowState.Added
        Using lDA As New DalnoLix.TankMonitor.TM_Gauge_ConfigDA(False)
            lDA.submit(lGauge, "")
        End Using
        Return lGauge
    End Function

    ''' <summary>A tank of its own with a strapping table of 0.9 m3 a mm, as the tank configuration stores them.</summary>
    Private Function addStrappedTank(pName As String) As Guid
        Dim lTankGID As Guid = Guid.NewGuid
        _Fixture.addTank(lTankGID, pName, 20000D, 18000D)
        _Fixture.addStrappingTable(lTankGID, 20000D, 0.9D)
        Return lTankGID
    End Function

    ''' <summary>
    ''' The channels pNames paused as the communication form stores them, and their protocols halted
    ''' (nothing polls a simulator that is gone).
    ''' </summary>
    Private Sub pauseChannels(ParamArray pNames() As String)
        Using lDA As New DalnoLix.TankMonitor.Config_CommunicationDA
            lDA.loadAllCommData(ExtendModuleEnum.tankMonitor)
            For Each lComm In lDA.mCommunicationList.Where(Function(p) pNames.Contains(p.fName))
                lComm.fPause = True
                lComm.autoChangeRowState()
                If _Fixture.mTankMonitor.mProtocolManager.mProtocolList.ContainsKey(lComm.mGID) Then _Fixture.mTankMonitor.mProtocolManager.mProtocolList(lComm.mGID).mHalt = True
            Next
            lDA.saveData()
        End Using
    End Sub

    ''' <summary>
    ''' A tank of its own (strapping table 0.9 per mm) with an Enraf gauge of address pAddress on the
    ''' simulator's channel, in use once the module has restarted; pTest runs while the channel polls,
    ''' which is paused afterwards.
    ''' </summary>
    Friend Sub withLiveTank(pSimulator As Simulator, pAddress As Integer, pTest As Action(Of Func(Of DalnoLix.TankMonitor.TankBase)))
        Dim lTankGID As Guid = addStrappedTank("T-" & Guid.NewGuid.ToString("N").Substring(0, 5))
        Dim lComm = addEnrafChannel("ENRAF-" & lTankGID.ToString("N").Substring(0, 5), pSimulator.mLink, False)
        addGauge(lTankGID, lComm, pAddress, DalnoLix.ShareModule.EnumGaugeClass.Enraf伺服液位计)
        Try
            _Fixture.restartForTank(lTankGID)
            pTest(Function() _Fixture.mTankMonitor.mTankFarm.getTank(lTankGID))
        Finally
            pauseChannels(lComm.fName)
        End Try
    End Sub

    ''' <summary>
    ''' An Enraf and a Modbus RTU channel on the simulators' ports, a Modbus TCP channel to the
    ''' Modbus simulator and an OPC channel to the OPC simulator, added in the communication form of
    ''' the ribbon; a gauge on each, of a tank of its own, added in the gauge form with its Modbus rows
    ''' or OPC items. After the module's restart the table view of the ribbon shows each tank's live
    ''' level, temperature and volume (from its strapping table), and the levels move. The Enraf
    ''' gauge's remark changed in the gauge form keeps it in use, and after that restart (the serial
    ''' ports, of the form's 7 data bits for Enraf, opened again) each tank's level moves again.
    ''' </summary>
    <Fact>
    Public Sub GaugesConfiguredInTheDialogsGiveLiveValuesInTheViews()
        _Fixture.loginAs(mUser, mPassword, "Admin")
        Dim lKey As String = Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim lKinds As String() = {"ENRAF", "RTU", "TCP", "OPC"}
        Dim lTanks As Dictionary(Of String, Guid) = lKinds.ToDictionary(Function(p) p, Function(p) addStrappedTank(p & "-" & lKey))
        Dim lChannel = Function(pKind As String) pKind & "-T6-" & lKey
        Dim lGauge = Function(pKind As String) "G-" & pKind & "-" & lKey
        Using lEnraf As New Simulator(1, 3), lModbus As New Simulator({1, 2}, True)
            Try
                fromRibbon(Of DalnoLix.TankMonitor.FMCommunicationConfig)("xMenuTankMonitorCom",
                    Sub(pForm)
                        addChannelInForm(pForm, lChannel("ENRAF"), "xEnrafGPU", False, Sub(p) fillSerialPanel(p, lEnraf.mLink, 1))
                        addChannelInForm(pForm, lChannel("RTU"), "xModbusRTU", False, Sub(p) fillSerialPanel(p, lModbus.mLink, 2))
                        addChannelInForm(pForm, lChannel("TCP"), "xModbusTcp", False, Sub(p) fillTcpPanel(p, lModbus.mPort, 1))
                        addChannelInForm(pForm, lChannel("OPC"), "xOpc", False, AddressOf fillOpcPanel)
                        click(item(Of BaseItem)(pForm, "xClose"))
                    End Sub)
                Dim lMessages = fromRibbon(Of DalnoLix.TankMonitor.FMMeterConfig2)("xMenuItemTMMeterConfig",
                    Sub(pForm)
                        addGaugeInForm(pForm, lTanks("ENRAF"), lChannel("ENRAF"), 3, DalnoLix.ShareModule.EnumGaugeClass.Enraf伺服液位计, lGauge("ENRAF"))
                        For Each lKind In {"RTU", "TCP"}
                            addGaugeInForm(pForm, lTanks(lKind), lChannel(lKind), 1, DalnoLix.ShareModule.EnumGaugeClass.Modbus液位计, lGauge(lKind))
                            enterModbusRows(pForm, lGauge(lKind))
                        Next
                        addGaugeInForm(pForm, lTanks("OPC"), lChannel("OPC"), 1, DalnoLix.ShareModule.EnumGaugeClass.OPC液位计, lGauge("OPC"))
                        enterOpcItems(pForm, lGauge("OPC"), "T02")
                        pForm.Close()
                    End Sub)
                ' Closing the gauge form restarts the module with the gauges.
                Dim lTank = Function(pKind As String) _Fixture.mTankMonitor.mTankFarm.getTank(lTanks(pKind))
                Dim lLive = Function(pKind As String) lTank(pKind) IsNot Nothing AndAlso lTank(pKind).mData.fLevel.HasValue AndAlso lTank(pKind).mData.fTemperature.HasValue AndAlso lTank(pKind).mData.fTOV.GetValueOrDefault > 0
                Assert.True(waitFor(Function() lKinds.All(lLive), 60), "no live values from " & String.Join(", ", lKinds.Where(Function(p) Not lLive(p))) & "; " & String.Join("; ", lMessages))

                click(item(Of BaseItem)(mainForm, "xMenuTableView"))
                Application.DoEvents()
                Dim lGrid = item(Of DataGridView)(_Fixture.mTankMonitor.mTankView.mTableView, "xDataGridView1")
                Dim lCell = Function(pKind As String, pColumn As String) CDec(lGrid.Rows.Cast(Of DataGridViewRow).Single(Function(p) CType(p.DataBoundItem, DalnoLix.TankMonitor.TankData).fTankGID = lTanks(pKind)).Cells(pColumn & "DataGridViewTextBoxColumn").FormattedValue)
                Dim lShown As Dictionary(Of String, Decimal) = lKinds.ToDictionary(Function(p) p, Function(p) lCell(p, "FLevel"))
                For Each lKind In lKinds
                    Assert.InRange(lShown(lKind), 6000D, 14000D)
                    Assert.InRange(lCell(lKind, "FTemperature"), 22D, 28D)
                    Assert.InRange(lCell(lKind, "FTOV"), lShown(lKind) * 0.9D - 20D, lShown(lKind) * 0.9D + 20D)
                Next
                Assert.True(waitFor(Function() lKinds.All(Function(p) lCell(p, "FLevel") <> lShown(p)), 30), "the table stays at " & String.Join(", ", lShown))
                _Fixture.mTankMonitor.mTankView.mTableView.Close()

                Dim lBefore As DalnoLix.TankMonitor.TankBase = lTank("ENRAF")
                fromRibbon(Of DalnoLix.TankMonitor.FMMeterConfig2)("xMenuItemTMMeterConfig",
                    Sub(pForm)
                        selectGauge(pForm, lGauge("ENRAF"))
                        drive(Of DalnoLix.TankMonitor.DlgMeterConfigModify)(Sub() click(item(Of BaseItem)(pForm, "xButtonModify")),
                            Sub(pDlg)
                                ctl(Of TextBox)(pDlg, "xTextBoxRemark").Text = "CIU 1 " & lKey
                                click(ctl(Of Button)(pDlg, "xOK_Button"))
                            End Sub)
                        pForm.Close()
                    End Sub)
                Assert.Equal(CInt(DalnoLix.Contracts.Base.StatusEnum.PC_Actived), CInt(_Fixture.scalar("SELECT fState FROM TM_Gauge_Config WHERE fGaugeName=@p0 AND fRemark=@p1", lGauge("ENRAF"), "CIU 1 " & lKey)))
                Assert.True(waitFor(Function() _Fixture.mTankMonitor.mTankFarm IsNot Nothing AndAlso lKinds.All(Function(p) lTank(p) IsNot Nothing) AndAlso lTank("ENRAF") IsNot lBefore, 40), "the module did not restart")
                Dim lRestarted As Dictionary(Of String, Decimal?) = lKinds.ToDictionary(Function(p) p, Function(p) lTank(p).mData.fLevel)
                Dim lMoved = Function(pKind As String) lTank(pKind).mData.fLevel.HasValue AndAlso Not lTank(pKind).mData.fLevel.Equals(lRestarted(pKind))
                Assert.True(waitFor(Function() lKinds.All(lMoved), 60), "no live level after the restart from " & String.Join(", ", lKinds.Where(Function(p) Not lMoved(p))))
            Finally
                pauseChannels(lKinds.Select(lChannel).ToArray)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' An OPC channel updated every 100 ms, its gauge's level on an item of OpcStepServer, whose
    ''' last change comes 50 ms after the one before was handed on: the tank takes that last level.
    ''' </summary>
    <Fact>
    Public Sub AnOpcChangeSoonAfterAnotherReachesTheTank()
        Dim lTankGID As Guid = addStrappedTank("T-" & Guid.NewGuid.ToString("N").Substring(0, 5))
        Dim lComm = _Fixture.addChannel("OPC-" & lTankGID.ToString("N").Substring(0, 5), DalnoLix.Entity.EMMediaType.Enternet, DalnoLix.Entity.EnumProtocolType.OPC, False,
            Sub(p)
                p.getInnerExtendObject(Of DalnoLix.Entity.Config_OPCClientConnectInfo).fProgID = GetType(OpcStepServer).FullName
                p.getInnerExtendObject(Of DalnoLix.Entity.Config_OPCClientConnectInfo).fPatrolInterval = 100
            End Sub)
        Dim lGauge = addGauge(lTankGID, lComm, 1, DalnoLix.ShareModule.EnumGaugeClass.OPC液位计)
        lGauge.mOPCItems = New List(Of Lorvinix.OpcClient.OPCItemConfig) From {New Lorvinix.OpcClient.OPCItemConfig(lGauge.fGID) With {.mOpcItemFullName = "Step.Level", .mDataField = "fLevel"}}
        lGauge.autoChangeRowState()
        Using lDA As New DalnoLix.TankMonitor.TM_Gauge_ConfigDA(False)
            lDA.submit(lGauge, "")
        End Using
        Try
            _Fixture.restartForTank(lTankGID)
            Dim lLevel = Function() _Fixture.mTankMonitor.mTankFarm.getTank(lTankGID).mData.fLevel
            Assert.True(waitFor(Function() lLevel().GetValueOrDefault = 3000D, 20), "the tank's level stays at " & Convert.ToString(lLevel()))
        Finally
            pauseChannels(lComm.fName)
        End Try
    End Sub

    ''' <summary>
    ''' The gauge access dialog of the ribbon sends a typed Enraf command to the tank's gauge and
    ''' shows the gauge's reply; the access log (its own ribbon entry) lists the command with the reply.
    ''' </summary>
    <Fact>
    Public Sub GaugeAccessSendsACommandAndTheLogShowsIt()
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
                            ctl(Of System.Windows.Forms.TabControl)(pForm, "TabControl1").SelectedTab = ctl(Of TabPage)(pForm, "xTabCommand")
                            Dim lManual = ctl(Of DalnoLix.TankMonitor.UCEnrafManualCommand)(pForm, "xManual")
                            ctl(Of TextBox)(lManual, "xCommand").Text = "BB"
                            click(ctl(Of Button)(lManual, "xButtonManualCommand"))
                            Dim lList = ctl(Of ListView)(lManual, "xListMessage")
                            waitFor(Function() lList.Items.Count > 0 AndAlso lList.Items(0).SubItems(1).Text <> "已发送", 20)
                            lReply = lList.Items(0).SubItems(1).Text
                            pForm.Close()
                        End Sub)
                    Dim lMessages As New List(Of String)
                    Using lPassword = TankMonitorFixture.answerPassword(mPassword), lDriver = lAccess, lBoxes = answerMessages(lMessages)
                        click(item(Of DevComponents.DotNetBar.BaseItem)(mainForm, "xMenuGaugeAccess"))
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
                        Dim lTanks = item(Of DevComponents.DotNetBar.ComboBoxItem)(lLog, "xCmbTank")
                        lTanks.SelectedItem = lTanks.Items.Cast(Of Object).Single(Function(p) CType(p, DalnoLix.TankMonitor.TankData).fTankGID = pTank().mGID)
                        click(item(Of DevComponents.DotNetBar.BaseItem)(lLog, "xSearch"))
                        Dim lRows = CType(item(Of DataGridView)(lLog, "xDataGridView1").DataSource, IList)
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
            Assert.Equal(Lorvinix.ShareModule.EMHandleResult.handleOK, lAdapter.useBackupComm.mResult)
            Assert.Equal("/tmp/ttyBackupNone", lAdapter.portName)
            Assert.True(lAdapter.mIsBackup)
        End Using
    End Sub

    ''' <summary>
    ''' Switched back to the main channel (as the partner machine asks) while no adapter is open, an
    ''' Enraf and a Modbus RTU protocol open their real serial adapter on the simulators' ports.
    ''' </summary>
    <Fact>
    Public Sub SwitchToTheMainChannelWithNoAdapterOpensTheRealPort()
        Using lEnraf As New Simulator(1, 3), lModbus As New Simulator({1}, True)
            Dim lKey As String = Guid.NewGuid.ToString("N").Substring(0, 6)
            Dim lEnrafComm = addEnrafChannel("ENRAF-MAIN-" & lKey, lEnraf.mLink, True)
            Dim lRtuComm = addModbusChannel("RTU-MAIN-" & lKey, True, lModbus.mLink, 0, 1, True)
            For Each lProtocol As DalnoLix.TankMonitor.TankProtocolBase In {
                    New DalnoLix.TankMonitor.ProtocolEnraf(lEnrafComm.mGID, Nothing) With {.mCommConfig = lEnrafComm},
                    New DalnoLix.TankMonitor.ProtocolModbusRTU(lRtuComm.mGID, Nothing) With {.mCommConfig = lRtuComm}}
                Try
                    Assert.Null(lProtocol.mIOAdapter)
                    Try
                        lProtocol.runMainCommFromVirtual()
                    Catch ex As NullReferenceException When _Fixture.mTankMonitor.mRemoting Is Nothing
                        ' No redundancy runs here, so the partner cannot be told at the end (the
                        ' Enraf protocol lets that through).
                    End Try
                    Assert.NotNull(lProtocol.mIOAdapter)
                    Assert.False(lProtocol.mIOAdapter.mIsVirtual)
                Finally
                    If lProtocol.mIOAdapter IsNot Nothing Then lProtocol.mIOAdapter.Dispose()
                End Try
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Enraf replies as the CIU frames them: a gauge record gives the gauge address, the record and
    ''' its data without the frame end; a CIU reply such as P (gauge not answering) is marked as such.
    ''' </summary>
    <Fact>
    Public Sub EnrafRepliesSplitGaugeRecordsFromCiuReplies()
        Dim lFrame = Function(pText As String) New List(Of Byte)(Text.Encoding.ASCII.GetBytes(ChrW(DalnoLix.TankMonitor.ProtocolEnraf.STX) & pText & ChrW(DalnoLix.TankMonitor.ProtocolEnraf.ETX) & "x"))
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
    ''' A master's single-register write (function 6, register 4 = 42) to the program as a Modbus
    ''' slave gives the register (one-based) and the written value.
    ''' </summary>
    <Fact>
    Public Sub ModbusSlaveTakesASingleRegisterWrite()
        Dim lWrite As New DalnoLix.TankMonitor.PacketModbusRTUSlaveModeReceive
        Assert.True(lWrite.parse(New List(Of Byte) From {1, 6, 0, 4, 0, 42, 0, 0}))
        Assert.Equal({5US, 5US}, {lWrite.mBeginAddress, lWrite.mEndAddress})
        Assert.Equal(New Byte() {0, 42}, lWrite.mValueByte)
    End Sub

    ''' <summary>
    ''' A Modbus TCP holding-register read answered with an exception reply (function 3 | 0x80, code 2)
    ''' parses as an exception and answers that read.
    ''' </summary>
    <Fact>
    Public Sub ModbusTcpExceptionReplyAnswersItsRead()
        Dim lRead As New DalnoLix.TankMonitor.PacketModbusTcpRequest(Nothing) With {.mUnitIndex = 1, .mFunction = DalnoLix.Contracts.Base.EMModbusFunction.ReadHoldingRegister}
        Dim lReply As New DalnoLix.TankMonitor.PacketModbusTcpResponse
        Assert.True(lReply.parse(New List(Of Byte) From {0, 0, 0, 0, 0, 3, 1, &H83, 2}))
        Assert.True(lReply.isExceptionFunction)
        Assert.Equal(2, CInt(lReply.mExceptionCode))
        Assert.True(lRead.compareAnswer(lReply))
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

''' <summary>
''' An OPC server of the tests (found by its class name, as Lorvinix.OpcClient finds a server) with
''' one item, Step.Level: 1000 at the first read, 2000 at the second, which takes 50 ms, and 3000
''' from then on.
''' </summary>
Public Class OpcStepServer
    Implements Lorvinix.OpcClient.DA.IOpcDaServer
    Private _reads As Integer

    Public Function Browse() As String() Implements Lorvinix.OpcClient.DA.IOpcDaServer.Browse
        Return {"Step.Level"}
    End Function

    Public Function Read(pItemId As String) As Lorvinix.OpcClient.ItemValue Implements Lorvinix.OpcClient.DA.IOpcDaServer.Read
        _reads += 1
        If _reads = 2 Then Threading.Thread.Sleep(50)
        Return New Lorvinix.OpcClient.ItemValue With {.ItemName = pItemId, .Value = Math.Min(_reads, 3) * 1000.0, .Quality = Lorvinix.OpcClient.OPCConst.OPC_QUALITY_GOOD, .Timestamp = Date.Now}
    End Function
End Class
