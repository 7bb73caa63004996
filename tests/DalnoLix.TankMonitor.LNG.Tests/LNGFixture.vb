Imports Lorvinix.ShareModule
Imports DalnoLix.TankMonitor.LNG

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program started as GlobalManager.Main starts it (splash aside), behind the licence check, with
''' the LNG tank monitor ordered and chosen on this computer instead of the tank monitor, on a site
''' with LTD gauges whose configuration is complete: a test database on the SQL Server stand-in, upgraded to the current version, the
''' setup guide done, one tank configured (mTankGID, "LNG-1"), and the licence controller handed the
''' test's own decoded licence data. Where the start does not create the LNG module itself
''' (GlobalManager.createTankMonitorLNG), it is joined here the way GlobalManager.startInnerExtend
''' joins a module: initForm on the host form, run, registered under its key.
''' </summary>
Public Class LNGFixture
    Inherits DatabaseFixture
    Implements IDisposable

    Public Const mTankName As String = "LNG-1"
    Public ReadOnly mTankGID As Guid = Guid.NewGuid
    Public ReadOnly mLTDCommGID As Guid = Guid.NewGuid
    Public ReadOnly mLTDGaugeGID As Guid = Guid.NewGuid
    Public ReadOnly mMainGaugeGID As Guid = Guid.NewGuid
    Public ReadOnly mStartResult As SuccessFailResult
    Public ReadOnly mUIErrors As New List(Of String)

    Public Sub New()
        MyBase.New()
        useTheUpgradedDatabase()
        ' The LNG tank monitor is chosen on this computer, the tank monitor is not.
        chooseModule(ExtendModuleEnum.tankMonitor, False)
        chooseModule(ExtendModuleEnum.tankMonitorLNG, True)
        addTank(mTankGID, mTankName, 30000D, 160000D)
        addLTDGauge()
        DalnoLix.MyHub.mBase.mSNControler.mSNData = createLicence()
        mStartResult = startProgram(pStarted:=
            Sub(pResult)
                If pResult.isTrue AndAlso Not DalnoLix.MyHub.mBase.mySystemExtend.ContainsKey(ExtendModuleEnum.tankMonitorLNG) Then
                    Dim lCmd As New TankMonitorLNGMain
                    CType(lCmd, DalnoLix.Entity.IModuleCommander).initForm(mMainForm)
                    lCmd.run()
                    DalnoLix.MyHub.mBase.mySystemExtend.Add(lCmd.getExtendKey, lCmd)
                End If
                ' The main window is shown, as the start shows it once running (the views open in it). An
                ' error in a window's event is kept for the test (unhandled, it would end the program).
                AddHandler Application.ThreadException, Sub(pSender, pArgs) mUIErrors.Add(pArgs.Exception.ToString)
                mMainForm.Show()
                Application.DoEvents()
            End Sub)
    End Sub

    ''' <summary>
    ''' The tank's LTD gauge as the gauge config saves it: on a Modbus RTU link of the LNG module, whose
    ''' serial port is a socat pty served by the Modbus gauge simulator (stubs/ModbusGaugeSimulator,
    ''' slaves 1 and 3; the program opens it when the protocols start). The tank's main gauge (a Modbus
    ''' gauge, slave 1) is on the same link; both with their Modbus items as the Modbus gauge dialog
    ''' stores them, and the tank with its strapping table.
    ''' </summary>
    Private Sub addLTDGauge()
        Dim lDevice As String = "/tmp/l" & Guid.NewGuid.ToString("N").Substring(0, 3)
        Dim lSimulator As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "out-stubs", "ModbusGaugeSimulator", "ModbusGaugeSimulator.dll"))
        _Socat = Process.Start(New ProcessStartInfo("socat", String.Format("pty,raw,echo=0,link={0}a EXEC:""dotnet {1} --rtu 1 3""", lDevice, lSimulator)) With {.UseShellExecute = False})
        Dim lDeadline As Date = Date.Now.AddSeconds(10)
        Do Until IO.File.Exists(lDevice & "a")
            If Date.Now > lDeadline Then Throw New TimeoutException("socat")
            Threading.Thread.Sleep(100)
        Loop
        Using lDA As New Config_CommunicationDA
            lDA.insertAndSubmit(New DalnoLix.Entity.Config_Communication With {.mGID = mLTDCommGID, .fName = "LTD-RTU", .fModule = CType(CInt(ExtendModuleEnum.tankMonitorLNG), DalnoLix.Contracts.Base.ExtendModuleEnum), .fMediaType = DalnoLix.Entity.EMMediaType.Serial, .fProtocolType = DalnoLix.Entity.EnumProtocolType.ModbusRTU, .fInnerExtendString = "{}", .mLastTime = Date.Now})
        End Using
        Using lDA As New SerialPortDA
            lDA.insertAndSubmit(New DalnoLix.Entity.Config_SerialPort With {.mGID = Guid.NewGuid, .fCommGID = mLTDCommGID, .fSerialPort = lDevice & "a", .baudRate = 9600, .dataBits = 8, .mParity = IO.Ports.Parity.None, .mStopBits = IO.Ports.StopBits.One, .mLastTime = Date.Now})
        End Using
        Using lDA As New DalnoLix.TankMonitor.TM_Gauge_ConfigDA(False)
            lDA.insertAndSubmit(ownAddress(New DalnoLix.Entity.TM_Gauge_Config With {.fGID = mLTDGaugeGID, .fTankGID = mTankGID, .fGaugeName = "LTD", .fMeterAddress = 3, .fCommGID = mLTDCommGID, .fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.LTDGauge, .fGaugeDuty = DalnoLix.Entity.EMGaugeDuty.ltd, .fState = DalnoLix.Contracts.Base.StatusEnum.Normal, .fLastTime = Date.Now, .fLastUser = "test"}))
            lDA.insertAndSubmit(ownAddress(New DalnoLix.Entity.TM_Gauge_Config With {.fGID = mMainGaugeGID, .fTankGID = mTankGID, .fGaugeName = "Main", .fMeterAddress = 1, .fCommGID = mLTDCommGID, .fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.modbusGauge, .fGaugeDuty = DalnoLix.Entity.EMGaugeDuty.main, .fState = DalnoLix.Contracts.Base.StatusEnum.Normal, .fLastTime = Date.Now, .fLastUser = "test"}))
        End Using
        ' The simulator's registers (its README): level Int32 0.1 mm at 1, temperature Int16 0.01 C at 3,
        ' density UInt16 0.1 kg/m3 at 4; the LTD's current point temperature and density as Single at 13, 15.
        Using lDA As New DalnoLix.TankMonitor.TM_ModbusRequestDA
            For Each lItem In {Tuple.Create(mMainGaugeGID, "fLevel", 1, 4, 10D), Tuple.Create(mMainGaugeGID, "fTemperature", 3, 1, 100D),
                               Tuple.Create(mLTDGaugeGID, "fTemperature", 3, 1, 100D), Tuple.Create(mLTDGaugeGID, "fMeasureDensity", 4, 2, 10D),
                               Tuple.Create(mLTDGaugeGID, "mCurrentTemperature", 13, 16, 1D), Tuple.Create(mLTDGaugeGID, "mCurrentDensity", 15, 16, 1D)}
                lDA.insertAndSubmit(New DalnoLix.Entity.ModbusItem With {.fGID = Guid.NewGuid, .mObjGID = lItem.Item1, .mModbusField = lItem.Item2, .mModbusFunction = 3,
                                    .mValueAddress = lItem.Item3, .mOffset = 0, .mDataType = lItem.Item4, .mPrecision = lItem.Item5, .mUnitAdjust = 1, .mPriority = 1, .mLastTime = Date.Now})
            Next
        End Using
        addStrappingTable(mTankGID, 30000D, 5D)
    End Sub

    ''' <summary>
    ''' The gauge's address is its Modbus device's (the gauge dialog's "as device address"), as two
    ''' slaves on one link need.
    ''' </summary>
    Private Shared Function ownAddress(pGauge As DalnoLix.Entity.TM_Gauge_Config) As DalnoLix.Entity.TM_Gauge_Config
        pGauge.mInnerExtend.gaugeAddressAsDeviceAddress = True
        Return pGauge
    End Function

    Private _Socat As Process

    Private Class SerialPortDA
        Inherits Lorvinix.DBProxy.DBArmor.DbArmorBase(Of DalnoLix.Entity.Config_SerialPort)
        Public Sub New()
            MyBase.New(Lorvinix.DBProxy.SupportDb.sqlServer, DalnoLix.MyHub.mBase.connectionString)
        End Sub
        Public Overrides Function getEmptyData(Optional pCreaterType As Object = Nothing) As DalnoLix.Entity.Config_SerialPort
            Return New DalnoLix.Entity.Config_SerialPort
        End Function
    End Class

    ''' <summary>
    ''' Licence data as a decoded code would give it: 3 operators, professional, the LNG tank monitor.
    ''' </summary>
    Public Shared Function createLicence() As SNData
        Dim lData As New SNData With {.sn = "TEST", .userID = "test", .userNumber = 3, .mOfficial = True, .mEndTime = Date.Today.AddYears(1), .mFunction = EnumSNFunction.professional}
        lData.mOrderModuleData.Add(ExtendModuleEnum.tankMonitorLNG, 1)
        Return lData
    End Function

    ''' <summary>The program's main window.</summary>
    Public ReadOnly Property mMainForm As FMMain
        Get
            Return CType(mProgramForm, FMMain)
        End Get
    End Property

    ''' <summary>The LNG module the start created (the module's own hub).</summary>
    Public ReadOnly Property mModule As TankMonitorLNGMain
        Get
            Return DalnoLix.TankMonitor.LNG.MyHub.mModuleMain
        End Get
    End Property

    ''' <summary>The simulator's pty ends with the fixture.</summary>
    Public Shadows Sub Dispose() Implements IDisposable.Dispose
        If _Socat IsNot Nothing AndAlso Not _Socat.HasExited Then _Socat.Kill()
        MyBase.Dispose()
    End Sub
End Class

<CollectionDefinition("LNG")>
Public Class LNGCollection
    Implements ICollectionFixture(Of LNGFixture)
End Class
