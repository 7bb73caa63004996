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

    Public Const mTankName As String = "T-101"
    Public ReadOnly mTankGID As Guid = Guid.NewGuid
    Public ReadOnly mStartResult As SuccessFailResult

    Public Sub New()
        MyBase.New()
        useTheUpgradedDatabase()
        chooseModule(ExtendModuleEnum.tankMonitor, True)
        addTank(mTankGID, mTankName, 20000D, 18000D)
        DalnoLix.MyHub.mBase.mSNControler.mSNData = createLicence()
        mStartResult = startProgram(Sub() createTankTables(mTankGID))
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
    ''' The module restarted as the tank configuration restarts it after a change, without its notice
    ''' (an offer to try a failed restart again answered No), until its tank farm holds the tank
    ''' pTankGID; the texts of the message boxes are returned.
    ''' </summary>
    Public Function restartForTank(pTankGID As Guid) As List(Of String)
        Dim lMessages As New List(Of String)
        Using lBoxes = answerMessagesNo(lMessages)
            DalnoLix.MyHub.mBase.mGlobalEvent.raiseModuleRestartEvent(ExtendModuleEnum.tankMonitor, String.Empty)
            Assert.True(waitFor(Function() mTankMonitor.mTankFarm IsNot Nothing AndAlso mTankMonitor.mTankFarm.getTank(pTankGID) IsNot Nothing, 40), String.Join("; ", lMessages))
        End Using
        Return lMessages
    End Function

    ''' <summary>
    ''' The tank picked in the ribbon's tank list, which makes it the current tank (the list is
    ''' cleared first, so that the pick counts also where the list shows the tank already).
    ''' </summary>
    Public Sub pickTank(pName As String)
        Dim lTanks = item(Of DevComponents.DotNetBar.ComboBoxItem)(DalnoLix.TankMonitor.MyHub.mModuleMainForm, "xCmbTank")
        lTanks.SelectedIndex = -1
        lTanks.SelectedItem = lTanks.Items.Cast(Of TankData).Single(Function(p) p.fTankName = pName)
        Assert.Equal(pName, mTankMonitor.mTankView.mCurrentTank.mTankName)
    End Sub

    ''' <summary>
    ''' The current tank's history rows as the history table opened from the ribbon loads them (no
    ''' message box).
    ''' </summary>
    Public Function historyTableRows() As IList(Of TankHistoryData)
        Dim lMessages As New List(Of String)
        Using lDriver = answerMessages(lMessages)
            click(item(Of DevComponents.DotNetBar.ButtonItem)(DalnoLix.TankMonitor.MyHub.mModuleMainForm, "xTMHistoryView"))
            Using lForm = Application.OpenForms.OfType(Of FrmHistoryTable).Last
                Application.DoEvents()
                click(item(Of DevComponents.DotNetBar.ButtonItem)(lForm, "xLoad"))
                Assert.True(lMessages.Count = 0, String.Join(" | ", lMessages))
                Return CType(item(Of BindingSource)(lForm, "TankHistoryDataBindingSource").DataSource, IList(Of TankHistoryData))
            End Using
        End Using
    End Function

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
