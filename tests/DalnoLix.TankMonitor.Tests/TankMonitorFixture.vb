Imports System.ComponentModel
Imports System.Data.SqlClient
Imports Lorvinix.ShareModule
Imports DalnoLix.TankMonitor

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program started as GlobalManager.Main starts it (splash aside), behind the licence check, with
''' the tank monitor ordered: a test database on the SQL Server stand-in, upgraded to the current
''' version, the setup guide done on this computer, the configuration marked complete, one tank configured (mTankGID, "T-101"), and the
''' licence controller handed the test's own decoded licence data. The start joins the tank monitor
''' (GlobalManager.beginInnerExtends).
''' </summary>
Public Class TankMonitorFixture
    Inherits DatabaseFixture
    Implements IDisposable

    Public Const mTankName As String = "T-101"
    Public ReadOnly mTankGID As Guid = Guid.NewGuid
    Public ReadOnly mStartResult As SuccessFailResult
    Private ReadOnly _SelectedBefore As Object

    Public Sub New()
        MyBase.New()
        DalnoLix.MyHub.mBase.connectionString = mConnectionString
        Dim lUpdate As New DBUpdate
        If lUpdate.needUpdate(mConnectionString) Then lUpdate.updateDB(New BackgroundWorker With {.WorkerReportsProgress = True})
        Dim lRegister As New LocalRegisterAccess
        lRegister.init()
        lRegister.setValue("Init", "appConfigGuide", "guideOver")
        ' The tank monitor is selected to run on this computer (the setup guide's module choice).
        _SelectedBefore = lRegister.getValue(ExtendModuleEnum.tankMonitor.ToString, Boolean.FalseString)
        lRegister.setValue(ExtendModuleEnum.tankMonitor.ToString, Boolean.TrueString)
        addTank(mTankGID, mTankName, 20000D, 18000D)
        DalnoLix.MyHub.mBase.mSNControler.mSNData = createLicence()

        ' The program reads its language setting (MultilingualConfig.json) from the working folder.
        Dim lFolder As String = IO.Directory.GetCurrentDirectory()
        IO.Directory.SetCurrentDirectory(AppDomain.CurrentDomain.BaseDirectory)
        Try
            GlobalManager.systemEnviomentInit().throwIfFalse()
            DalnoLix.Main.MyHub.mMainForm = New FMMain
            DalnoLix.Main.MyHub.mMainForm.createFormHandle()
            GlobalManager.systemInit().throwIfFalseOrNothing()
            ' The configuration is marked complete, as the options' advanced page does (mSystemConfigOK).
            DalnoLix.MyHub.mBase.mGlobalProperty.mSystemConfigOK = True
            DalnoLix.MyHub.mBase.mGlobalProperty.save()
            createTankTables(mTankGID)
            DalnoLix.Main.MyHub.mMainForm.initMyControls().throwIfFalse()
            mStartResult = GlobalManager.systemBegin()
        Finally
            IO.Directory.SetCurrentDirectory(lFolder)
        End Try
    End Sub

    ''' <summary>
    ''' A tank row (Base_Tank) as the tank configuration stores it: name, height and volume, in use (status 1).
    ''' </summary>
    Public Sub addTank(pGID As Guid, pName As String, pHeight As Decimal, pVolume As Decimal)
        Using lConnection As New SqlConnection(mConnectionString)
            lConnection.Open()
            Using lCommand As New SqlCommand("INSERT INTO Base_Tank (fGID, fTankName, fTankIndex, fTankType, fStatus, fTankShowName, fHeight, fVolume, fMaxSafeHeight, fMinSafeHeight, fMaxSafeVolume, fMinSafeVolume, fRefTemperature, fCreateTime) " &
                                             "VALUES (@gid, @name, 1, 0, 1, @name, @height, @volume, @height, 0, @volume, 0, 20, @time)", lConnection)
                lCommand.Parameters.AddWithValue("@gid", pGID)
                lCommand.Parameters.AddWithValue("@name", pName)
                lCommand.Parameters.AddWithValue("@height", pHeight)
                lCommand.Parameters.AddWithValue("@volume", pVolume)
                lCommand.Parameters.AddWithValue("@time", Date.Now)
                lCommand.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The tank's own tables (its history and density history), as adding a tank through the tank
    ''' configuration creates them: the links that Config_TankDBAccess.insertAndCallLink calls.
    ''' </summary>
    Public Sub createTankTables(pGID As Guid)
        Dim lConfig As DalnoLix.Entity.Config_Tank
        Using lDA As New DalnoLix.TankMonitor.Config_TankDBAccess
            lConfig = lDA.loadByOrder().First(Function(p) p.fGID = pGID)
        End Using
        Using lHistory As New DalnoLix.TankMonitor.TankHistoryDataDBAccess
            lHistory.linkInsert(Nothing, lConfig, Nothing)
        End Using
        Using lDensity As New DalnoLix.TankMonitor.DADensityHistory
            lDensity.linkInsert(Nothing, lConfig, Nothing)
        End Using
    End Sub

    ''' <summary>
    ''' Licence data as a decoded code would give it: 3 operators, professional, the tank monitor for 50 tanks.
    ''' </summary>
    Public Shared Function createLicence() As SNData
        Dim lData As New SNData With {.sn = "TEST", .userID = "test", .userNumber = 3, .mOfficial = True, .mEndTime = Date.Today.AddYears(1), .mFunction = EnumSNFunction.professional}
        lData.mOrderModuleData.Add(ExtendModuleEnum.tankMonitor, 50)
        Return lData
    End Function

    ''' <summary>The tank monitor the start created (the module's own hub).</summary>
    Public ReadOnly Property mTankMonitor As DalnoLix.TankMonitor.TankMonitorMain
        Get
            Return DalnoLix.TankMonitor.MyHub.mModuleMain
        End Get
    End Property

    ''' <summary>
    ''' The module choice of this computer goes back to what it was (other test runs share the register).
    ''' </summary>
    Public Shadows Sub Dispose() Implements IDisposable.Dispose
        Dim lRegister As New LocalRegisterAccess
        lRegister.init()
        lRegister.setValue(ExtendModuleEnum.tankMonitor.ToString, Convert.ToString(_SelectedBefore))
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' A channel of the tank monitor stored as the communication form stores it: the extend made for its
    ''' protocol and filled by pSetExtend, paused with pPause (nothing polls a paused channel).
    ''' </summary>
    Public Function addChannel(pName As String, pMedia As DalnoLix.Entity.EMMediaType, pProtocol As DalnoLix.Entity.EnumProtocolType, pPause As Boolean,
                               pSetExtend As Action(Of DalnoLix.Entity.Config_Communication)) As DalnoLix.Entity.Config_Communication
        Dim lComm As New DalnoLix.Entity.Config_Communication(ExtendModuleEnum.tankMonitor)
        With lComm
            .mGID = Guid.NewGuid
            .fModule = ExtendModuleEnum.tankMonitor
            .fMediaType = pMedia
            .fProtocolType = pProtocol
            .fName = pName
            .mRemark = String.Empty
            .mLastTime = Date.Now
            .autoChangeRowState()
            Assert.True(TankProtocolFactory.newProtocolExtend(lComm).isTrue)
            pSetExtend(lComm)
            .fPause = pPause
            .submitExtend()
        End With
        Using lDA As New Config_CommunicationDA
            lDA.loadAllCommData(ExtendModuleEnum.tankMonitor)
            lDA.mCommunicationList.Add(lComm)
            lDA.saveData()
        End Using
        Return lComm
    End Function

    ''' <summary>
    ''' The tank's master gauge as the communication and gauge forms store it (a Modbus TCP channel to
    ''' this machine, where no gauge answers), joined by the module restart, when the tank has none yet.
    ''' </summary>
    Public Sub giveTheTankAGauge()
        If mTankMonitor.mTankFarm.getTank(mTankGID).mMainGauge IsNot Nothing Then Return
        Dim lComm = addChannel("TCP-" & mTankName, DalnoLix.Entity.EMMediaType.ethernetPort, DalnoLix.Entity.EnumProtocolType.TCP_Modbus, False,
                               Sub(p)
                                   p.getInnerExtendObject(Of DalnoLix.Entity.ModbusTcpClientExtend).fRemoteIP = "127.0.0.1"
                                   p.getInnerExtendObject(Of DalnoLix.Entity.ModbusTcpClientExtend).fRemotePort = 9
                               End Sub)
        Dim lGauge As New DalnoLix.Entity.TM_Gauge_Config
        With lGauge
            .mRowState = DataRowState.Detached
            .fGID = Guid.NewGuid
            .fTankGID = mTankGID
            .fCommGID = lComm.mGID
            .fMeterAddress = 1
            .fGaugeType = DalnoLix.ShareModule.EnumGaugeClass.Modbus液位计
            .fGaugeDuty = DalnoLix.Entity.EMGaugeDuty.dtMaster
            .fState = DalnoLix.Contracts.Base.StatusEnum.PC_Actived
            .fGaugeName = "G-" & mTankName
            .fLastTime = Date.Now
            .mRowState = DataRowState.Added
        End With
        Using lDA As New TM_Gauge_ConfigDA(False)
            lDA.submit(lGauge, "")
        End Using
        Using lBoxes As New FormDriver(Of Form)(
            Sub(pForm, pCount)
                If pForm.GetType.Name.Contains("MessageBox") Then pForm.DialogResult = DialogResult.No
            End Sub)
            DalnoLix.MyHub.mBase.mGlobalEvent.raiseModuleRestartEvent(ExtendModuleEnum.tankMonitor, String.Empty)
        End Using
        Assert.NotNull(mTankMonitor.mTankFarm.getTank(mTankGID).mMainGauge)
    End Sub


    ''' <summary>
    ''' The tank picked in the ribbon's tank list, which makes it the current tank (the list is
    ''' cleared first, so that the pick counts also where the list shows the tank already).
    ''' </summary>
    Public Sub pickTank(pName As String)
        Dim lTanks = field(Of DevComponents.DotNetBar.ComboBoxItem)(DalnoLix.TankMonitor.MyHub.mModuleMainForm, "xCmbTank")
        lTanks.SelectedIndex = -1
        lTanks.SelectedItem = lTanks.Items.Cast(Of TankData).Single(Function(p) p.fTankName = pName)
        Assert.Equal(pName, mTankMonitor.mTankView.mCurrentTank.mTankName)
    End Sub

    Public ReadOnly Property mMainForm As FMMain
        Get
            Return DalnoLix.Main.MyHub.mMainForm
        End Get
    End Property
End Class

<CollectionDefinition("TankMonitor")>
Public Class TankMonitorCollection
    Implements ICollectionFixture(Of TankMonitorFixture)
End Class

Public Module FormFields
    ''' <summary>A field of a form or control (the designer's fields are Friend to the module; a WithEvents field is stored as _name), or a property.</summary>
    Public Function field(Of T)(pObject As Object, pName As String) As T
        Dim lFlags As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.DeclaredOnly
        Dim lType As Type = pObject.GetType
        Do While lType IsNot Nothing
            Dim lField As Reflection.FieldInfo = If(lType.GetField(pName, lFlags), lType.GetField("_" & pName, lFlags))
            If lField IsNot Nothing Then Return CType(lField.GetValue(pObject), T)
            Dim lProperty As Reflection.PropertyInfo = lType.GetProperty(pName, lFlags)
            If lProperty IsNot Nothing Then Return CType(lProperty.GetValue(pObject, Nothing), T)
            lType = lType.BaseType
        Loop
        Throw New MissingFieldException(pObject.GetType.Name, pName)
    End Function
End Module
