''' <summary>
''' The tank monitor joined to the program: the start behind the licence creates it, runs it and
''' registers it, its main form is merged into the host, and its tank farm holds the tank configured
''' in the database.
''' </summary>
<Collection("TankMonitor")>
Public Class StartTests
    Private ReadOnly _Fixture As TankMonitorFixture

    Public Sub New(pFixture As TankMonitorFixture)
        _Fixture = pFixture
    End Sub

    <Fact>
    Public Sub StartJoinsTheTankMonitorWithItsTankFarm()
        Assert.True(_Fixture.mStartResult.isTrue, _Fixture.mStartResult.mInfo)
        Dim lModule = _Fixture.mTankMonitor
        Assert.NotNull(lModule)
        Assert.True(DalnoLix.MyHub.mBase.mySystemExtend.ContainsKey(ExtendModuleEnum.tankMonitor))
        Assert.Same(lModule, DalnoLix.MyHub.mBase.mySystemExtend(ExtendModuleEnum.tankMonitor))
        Assert.NotNull(DalnoLix.TankMonitor.MyHub.mModuleMainForm)
        Dim lTank = lModule.mTankFarm.getTank(_Fixture.mTankGID)
        Assert.NotNull(lTank)
        Assert.Equal(TankMonitorFixture.mTankName, lTank.mTankName)
        Assert.Same(lTank, lModule.mTankFarm.getTank(TankMonitorFixture.mTankName))
    End Sub
End Class
