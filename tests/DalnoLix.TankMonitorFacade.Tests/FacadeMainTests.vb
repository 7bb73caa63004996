Imports DalnoLix.TankMonitorFacade
Imports Lorvinix.Contracts.Share

''' <summary>
''' The output module as the program's start joins it on the server (GlobalManager.startInnerExtend:
''' IModuleCommander.initForm, then ICommander.run): it reads its stored settings and licence bits,
''' takes the tank farm of the running tank monitor module, and merges its ribbon, whose config
''' items follow the licensed exports.
''' </summary>
<Collection("Facade")>
Public Class FacadeMainTests
    Private ReadOnly _Fixture As FacadeFixture

    Public Sub New(pFixture As FacadeFixture)
        _Fixture = pFixture
    End Sub

    <Fact>
    Public Sub TheStartJoinsTheOutputModuleOnTheTankMonitorsFarm()
        Assert.True(_Fixture.mStartResult.isTrue, _Fixture.mStartResult.mInfo)
        Dim lOutput = _Fixture.mOutput
        Assert.NotNull(lOutput)
        Assert.Same(lOutput, DalnoLix.MyHub.mBase.mySystemExtend(DalnoLix.ExtendModuleEnum.tankMonitorFacade))
        Assert.True(lOutput.mInitOK)
        Assert.Same(_Fixture.mTankMonitor.mTankFarm, lOutput.mTankFarm)
        Assert.Equal(FunctionEnum.modbusFunction Or FunctionEnum.databaseFunction Or FunctionEnum.opcFunction, lOutput.mFunctionConfig)
        ' Switched off in the stored settings: no export runs.
        Assert.Null(lOutput.mModbusExport)
        Assert.Null(lOutput.mDBExport)
        Assert.Null(lOutput.mOPCServer)
        For Each lName In {"xTMModbusExportConfig", "xTMDBExportConfig", "xTMOPCConfig"}
            Assert.True(item(Of DevComponents.DotNetBar.BaseItem)(MyHub.mMyForm, lName).Visible, lName)
        Next
        Assert.True(_Fixture.mUIErrors.Count = 0, String.Join(vbLf, _Fixture.mUIErrors))
    End Sub
End Class
