Imports DalnoLix.TankMonitorFacade
Imports Lorvinix.Contracts.Share

''' <summary>
''' The output module as the program's start joins it (GlobalManager.startInnerExtend on the
''' server: IModuleCommander.initForm, then ICommander.run): it reads its stored settings and
''' licence bits, takes the tank farm of the running tank monitor module, and opens only the exports
''' whose licence bit and settings switch are both on.
''' </summary>
<Collection("Facade")>
Public Class FacadeMainTests
    Private ReadOnly _Fixture As FacadeFixture

    Public Sub New(pFixture As FacadeFixture)
        _Fixture = pFixture
    End Sub

    <Fact>
    Public Sub TheStartTakesTheTankMonitorsFarmAndOpensOnlyLicensedSwitchedOnExports()
        _Fixture.licenseExports(FunctionEnum.databaseFunction)
        Dim lStored As New MyProperty
        lStored.ready().throwIfFalse()
        With lStored
            .mModbusExportEnable = True
            .mOPCServerEnable = True
            .mDBExportEnable = True
            .mDBExportDBType = Lorvinix.DBProxy.SupportDb.sqlServer.ToString
            .mDBExportConnnectionString = _Fixture.mConnectionString
            .mDBExportInterval = 3600
        End With
        lStored.save().throwIfFalse()
        Dim lMonitor As New DalnoLix.TankMonitor.TankMonitorMain With {.mTankFarm = TestTankFarm.create(Guid.NewGuid, 1D)}
        MyHub.mBase.mySystemExtend.Add(ExtendModuleEnum.tankMonitor, lMonitor)
        Try
            Using lMain As New TankMonitorFacadeMain
                Dim lCommander As ICommander = lMain
                Assert.False(CType(lMain, DalnoLix.Entity.IModuleCommander).initForm(Nothing).isFalse)
                Assert.Equal(EMHandleResult.OK, lCommander.run().mResult)
                Assert.Same(lMonitor.mTankFarm, lMain.mTankFarm)
                Assert.Equal(FunctionEnum.databaseFunction, lMain.mFunctionConfig)
                ' The exports open on tasks of their own.
                Dim lDeadline As Date = Date.Now.AddSeconds(10)
                Do While lMain.mDBExport Is Nothing
                    If Date.Now > lDeadline Then Throw New TimeoutException("no database export")
                    Threading.Thread.Sleep(100)
                Loop
                Threading.Thread.Sleep(500)
                ' Switched on but not licensed: not opened.
                Assert.Null(lMain.mModbusExport)
                Assert.Null(lMain.mOPCServer)
                Assert.Equal(ExtendModuleEnum.tankMonitorFacade, lCommander.getExtendKey)
            End Using
        Finally
            MyHub.mBase.mySystemExtend.Remove(ExtendModuleEnum.tankMonitor)
            lStored.mModbusExportEnable = False
            lStored.mOPCServerEnable = False
            lStored.mDBExportEnable = False
            lStored.save().throwIfFalse()
        End Try
    End Sub
End Class
