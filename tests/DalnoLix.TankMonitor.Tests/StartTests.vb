''' <summary>
''' The tank monitor joined to the program: the start behind the licence creates it, runs it and
''' registers it, its main form is merged into the host (its status bar items too), and its tank farm holds the tank
''' configured in the database.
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
        ' The module's part of the main window's status bar: the licensed tank count and the redundancy state (none set up).
        Dim lStatus = CType(_Fixture.mMainForm.Controls.Find("xBarStatus", True).First(), DevComponents.DotNetBar.Bar)
        Assert.Equal({"授权最大罐数：", "50", "冗余状态：未启用"}, {"LabelItem3", "xLabMaxTank", "xHotBackStatus"}.Select(Function(n) lStatus.Items(n).Text))
    End Sub
End Class
