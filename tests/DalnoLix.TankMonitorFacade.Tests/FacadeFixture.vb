Imports System.IO
Imports DalnoLix.TankMonitorFacade

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program started as GlobalManager.Main starts it (splash aside), behind the licence check, on
''' the server with the tank monitor and the output module ordered and chosen on this computer (the
''' output module's licence value holds its Modbus, database and OPC exports), on a site with a
''' gauge: a test database on the SQL Server stand-in, upgraded to the current version, the setup
''' guide done, the configuration complete, one tank (mTankGID, "F-1") whose Modbus gauge is polled
''' over Modbus TCP from the Modbus gauge simulator (stubs/ModbusGaugeSimulator, slave 1), and the
''' licence controller handed the test's own decoded licence data. The start joins both modules
''' (GlobalManager.beginInnerExtends) and shows the main window.
''' </summary>
Public Class FacadeFixture
    Inherits DatabaseFixture
    Implements IDisposable

    Public Const mTankName As String = "F-1"
    Public ReadOnly mTankGID As Guid = Guid.NewGuid
    Public ReadOnly mStartResult As SuccessFailResult
    Public ReadOnly mUIErrors As New List(Of String)
    ''' <summary>A main program's files in a folder of the fixture, whose .config names the OPC server.</summary>
    Public ReadOnly mFolder As String = Path.Combine(Path.GetTempPath(), "dalnolix-facade-" & Guid.NewGuid.ToString("N"))
    Public ReadOnly mMainExe As String = Path.Combine(mFolder, "EntisMain.exe")
    Private ReadOnly _Simulator As Process

    Public Sub New()
        MyBase.New()
        useTheUpgradedDatabase()
        chooseModule(ExtendModuleEnum.tankMonitor, True)
        chooseModule(ExtendModuleEnum.tankMonitorFacade, True)
        addTank(mTankGID, mTankName, 20000D, 18000D)
        addStrappingTable(mTankGID, 20000D, 0.9D)
        MyHub.mBase.mSNControler.mSNData = createLicence()
        _Simulator = startSimulator()
        Directory.CreateDirectory(mFolder)
        File.WriteAllBytes(mMainExe, New Byte() {})
        ' The sections are named as the program names them: by the module's enum name.
        Const cSection As String = "<section name=""{0}"" type=""System.Configuration.ClientSettingsSection, System, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089"" />"
        File.WriteAllText(mMainExe & ".config",
            "<?xml version=""1.0"" encoding=""utf-8""?><configuration><configSections><sectionGroup name=""ModuleSettings"">" &
            String.Format(cSection, ExtendModuleEnum.tankMonitor.ToString) & "</sectionGroup></configSections><ModuleSettings><" & ExtendModuleEnum.tankMonitor.ToString & ">" &
            "<setting name=""opcServerName_LNG"" serializeAs=""String""><value>Test.TankMonitor</value></setting>" &
            "</" & ExtendModuleEnum.tankMonitor.ToString & "></ModuleSettings></configuration>")

        mStartResult = startProgram(AddressOf addGauge,
            Sub(pResult)
                AddHandler Application.ThreadException, Sub(pSender, pArgs) mUIErrors.Add(pArgs.Exception.ToString)
                mMainForm.Show()
                Application.DoEvents()
            End Sub)
    End Sub

    Public ReadOnly Property mMainForm As FMMain
        Get
            Return CType(mProgramForm, FMMain)
        End Get
    End Property

    ''' <summary>The Modbus gauge simulator on a free TCP port of 127.0.0.1, slave 1.</summary>
    Private mSimulatorPort As Integer
    Private Function startSimulator() As Process
        mSimulatorPort = freePort()
        Dim lProcess As Process = Process.Start(New ProcessStartInfo("dotnet", String.Format("""{0}"" --tcp {1} 1", Path.Combine(mRoot, "out-stubs", "ModbusGaugeSimulator", "ModbusGaugeSimulator.dll"), mSimulatorPort)) With {.UseShellExecute = False})
        connectTo(mSimulatorPort, 10).Dispose()
        Return lProcess
    End Function

    ''' <summary>
    ''' The tank's history tables as adding it through the tank configuration creates them, its
    ''' Modbus TCP link to the simulator (slave 1) as the communication form stores it, and its Modbus
    ''' gauge as the gauge dialogs store it, with the simulator's level (registers 0-1, Int32 in
    ''' 0.1 mm) and temperature (register 2, Int16 in 0.01 C).
    ''' </summary>
    Private Sub addGauge()
        Dim lConfig As DalnoLix.Entity.Config_Tank
        Using lDA As New DalnoLix.TankMonitor.Config_TankDBAccess
            lConfig = lDA.loadByOrder().First(Function(p) p.fGID = mTankGID)
        End Using
        Using lHistory As New DalnoLix.TankMonitor.TankHistoryDataDBAccess
            lHistory.linkInsert(Nothing, lConfig, Nothing)
        End Using
        Dim lComm As New DalnoLix.Entity.Config_Communication(ExtendModuleEnum.tankMonitor)
        With lComm
            .mGID = Guid.NewGuid
            .fModule = ExtendModuleEnum.tankMonitor
            .fMediaType = DalnoLix.Entity.EMMediaType.ethernetPort
            .fProtocolType = DalnoLix.Entity.EnumProtocolType.ModbusTcp
            .fName = "TCP-" & mTankName
            .mRemark = String.Empty
            .mLastTime = Date.Now
            .autoChangeRowState()
            DalnoLix.TankMonitor.TankProtocolFactory.newProtocolExtend(lComm).throwIfFalse()
            .getInnerExtendObject(Of DalnoLix.Entity.ModbusTcpClientExtend).fRemoteIP = "127.0.0.1"
            .getInnerExtendObject(Of DalnoLix.Entity.ModbusTcpClientExtend).fRemotePort = mSimulatorPort
            .mExtend.mAddress = 1
            .submitExtend()
        End With
        Using lDA As New DalnoLix.TankMonitor.Config_CommunicationDA
            lDA.loadAllCommData(ExtendModuleEnum.tankMonitor)
            lDA.mCommunicationList.Add(lComm)
            lDA.saveData()
        End Using
        Dim lGauge As New DalnoLix.Entity.TM_Gauge_Config With {.mRowState = DataRowState.Detached, .fGID = Guid.NewGuid, .fTankGID = mTankGID, .fCommGID = lComm.mGID, .fMeterAddress = 1,
            .fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.Modbus液位计, .fGaugeDuty = DalnoLix.Entity.EMGaugeDuty.dtMaster, .fState = DalnoLix.Contracts.Base.StatusEnum.PC_Actived,
            .fGaugeName = "G-" & mTankName, .fLastTime = Date.Now}
        lGauge.mRowState = DataRowState.Added
        Using lDA As New DalnoLix.TankMonitor.TM_Gauge_ConfigDA(False)
            lDA.submit(lGauge, "")
        End Using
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
    End Sub

    ''' <summary>
    ''' Licence data as a decoded code would give it: 3 operators, professional, the tank monitor for
    ''' 50 tanks and the output module with its three exports (FunctionEnum bits).
    ''' </summary>
    Public Shared Function createLicence() As SNData
        Dim lData As New SNData With {.sn = "TEST", .userID = "test", .userNumber = 3, .mOfficial = True, .mEndTime = Date.Today.AddYears(1), .mFunction = EnumSNFunction.professional}
        lData.mOrderModuleData.Add(ExtendModuleEnum.tankMonitor, 50)
        lData.mOrderModuleData.Add(ExtendModuleEnum.tankMonitorFacade, CByte(FunctionEnum.modbusFunction Or FunctionEnum.databaseFunction Or FunctionEnum.opcFunction))
        Return lData
    End Function

    ''' <summary>The tank monitor the start created (the module's own hub).</summary>
    Public ReadOnly Property mTankMonitor As DalnoLix.TankMonitor.TankMonitorMain
        Get
            Return DalnoLix.TankMonitor.MyHub.mModuleMain
        End Get
    End Property

    ''' <summary>The output module the start created (the module's own hub).</summary>
    Public ReadOnly Property mOutput As TankMonitorFacadeMain
        Get
            Return DalnoLix.TankMonitorFacade.MyHub.mMain
        End Get
    End Property

    ''' <summary>The fixture's tank in the tank monitor's current tank farm, once it has a live level.</summary>
    Public Function liveTank() As DalnoLix.TankMonitor.TankBase
        Dim lTank As DalnoLix.TankMonitor.TankBase = Nothing
        Assert.True(waitFor(Function()
                                lTank = mTankMonitor.mTankFarm.getTank(mTankGID)
                                Return lTank IsNot Nothing AndAlso lTank.mData.fLevel.HasValue
                            End Function, 40), "no live level")
        Return lTank
    End Function

    ''' <summary>
    ''' The settings form of an output ribbon item, opened by the logged-in operator (after his
    ''' password) and driven by pAction, with no error in a window's event; the texts of the message
    ''' boxes (answered Yes or OK) are returned.
    ''' </summary>
    Public Function fromOutputRibbon(Of T As Form)(pItem As String, pPassword As String, pAction As Action(Of T)) As List(Of String)
        Dim lMessages As New List(Of String)
        Using lPassword = answerPassword(pPassword), lBoxes = answerMessages(lMessages)
            drive(Of T)(Sub() click(item(Of DevComponents.DotNetBar.BaseItem)(DalnoLix.TankMonitorFacade.MyHub.mMyForm, pItem)), pAction)
        End Using
        Assert.True(mUIErrors.Count = 0, String.Join(vbLf, mUIErrors))
        Return lMessages
    End Function

    ''' <summary>
    ''' The tank monitor module restarted from its ribbon's restart item by the logged-in operator
    ''' (his password, then the question, answered); its new tank farm is returned once the tank has a
    ''' live level again.
    ''' </summary>
    Public Function restartTheTankMonitor(pPassword As String) As DalnoLix.TankMonitor.TankFarm
        Dim lOld = mTankMonitor.mTankFarm
        Dim lMessages As New List(Of String)
        Using lAnswer = answerPassword(pPassword), lBoxes = answerMessagesNo(lMessages)
            click(item(Of DevComponents.DotNetBar.BaseItem)(DalnoLix.TankMonitor.MyHub.mModuleMainForm, "xTMMenuRestart"))
        End Using
        Assert.Equal({"确定要重启罐监控模块吗？请注意，重启会影响数据计算。"}, lMessages)
        Assert.NotSame(lOld, mTankMonitor.mTankFarm)
        liveTank()
        Return mTankMonitor.mTankFarm
    End Function

    ''' <summary>The gauge simulator ends, the main program's folder goes.</summary>
    Public Shadows Sub Dispose() Implements IDisposable.Dispose
        If _Simulator IsNot Nothing AndAlso Not _Simulator.HasExited Then _Simulator.Kill()
        Try
            Directory.Delete(mFolder, True)
        Catch ex As IOException
        End Try
        MyBase.Dispose()
    End Sub
End Class

<CollectionDefinition("Facade")>
Public Class FacadeCollection
    Implements ICollectionFixture(Of FacadeFixture)
End Class
