Imports System.Data.SqlClient
Imports DalnoLix.Extends.TallaRex
Imports DevComponents.DotNetBar

''' <summary>
''' The program's loader loads the plug-in from Plugins\, its ribbon tab joins the main window,
''' the switch and the output settings are stored, the tab's button restarts the output module.
''' The timer sends the tanks' real-time data and the daily balance sends the daily data, and the
''' liquid-level stand-in holds them.
''' </summary>
<Collection("Plugin")>
Public Class PluginTests
    Private ReadOnly _Fixture As PluginFixture

    Public Sub New(pFixture As PluginFixture)
        _Fixture = pFixture
    End Sub

    ''' <summary>
    ''' A button of the plug-in's tab in the main window, by its name in the plug-in.
    ''' </summary>
    Private Function tabButton(pName As String) As ButtonItem
        Dim lTab = _Fixture.mMainForm.RibbonControl.Items.OfType(Of RibbonTabItem).Single(Function(p) p.Text = "客户液位平台输出")
        Return lTab.Panel.Controls.OfType(Of RibbonBar).SelectMany(Function(b) b.Items.OfType(Of ButtonItem)).Single(Function(b) b.Name = pName)
    End Function

    Private Function stored(pName As String) As String
        Return CStr(_Fixture.scalar("SELECT fRegValue FROM AppReg WHERE fRegClass = @c AND fRegName = @n",
                                    New SqlParameter("@c", _Fixture.mPlugin.mProperty.mPropertyClass.ToString()), New SqlParameter("@n", pName)))
    End Function

    <Fact>
    Public Sub PluginLoadsThroughTheProgramWithItsTabAndSwitch()
        Assert.True(_Fixture.mStartResult.isTrue, _Fixture.mStartResult.mInfo)
        Dim lPlugin As PluginMain = _Fixture.mPlugin
        Assert.True(lPlugin.mInitOK)
        Assert.Same(lPlugin, DalnoLix.Extends.TallaRex.MyHub.mMain)
        Assert.Same(DalnoLix.TankMonitor.MyHub.mModuleMain, lPlugin.mTankMonitor)

        ' The ribbon tab on the main window.
        Dim lContainer As RibbonBarMergeContainer = item(Of RibbonBarMergeContainer)(lPlugin.mPluginMainForm, "xMergeContainer1")
        Assert.NotNull(lContainer.RibbonTabItem)
        Assert.Equal("客户液位平台输出", lContainer.RibbonTabItem.Text)
        Assert.True(_Fixture.mMainForm.RibbonControl.Items.Contains(lContainer.RibbonTabItem))

        ' The switch shows the stored setting and stores each change.
        Dim lSwitch As SwitchButtonItem = item(Of SwitchButtonItem)(lPlugin.mPluginMainForm, "xSwitch")
        Assert.True(lSwitch.Value)
        Try
            lSwitch.SetValue(False, eEventSource.Mouse)
            Assert.True(lPlugin.mProperty.mExporDisable)
            Assert.Equal("True", stored("mExporDisable"))
        Finally
            lSwitch.SetValue(True, eEventSource.Mouse)
        End Try
        Assert.Equal("False", stored("mExporDisable"))
    End Sub

    ''' <summary>
    ''' The output settings from the tab are stored, and the real-time interval takes effect at once
    ''' (the timer's), as their message says.
    ''' </summary>
    <Fact>
    Public Sub OutputSettingsAreStoredAndTakeEffectAtOnce()
        Dim lPlugin As PluginMain = _Fixture.mPlugin
        Dim lOtherUrl As String = "http://127.0.0.1:1/other"
        Dim lShown As String = Nothing
        Try
            Using lMessages As New MessageBoxWatch
                Using lDriver As New FormDriver(Of FMConfig)(
                    Sub(pForm, pCount)
                        lShown = ctl(Of Control)(pForm, "xRealURL").Text
                        ctl(Of Control)(pForm, "xDailyURL").Text = lOtherUrl
                        ctl(Of DevComponents.Editors.IntegerInput)(pForm, "xRealInterval").Value = 30
                        ctl(Of ButtonX)(pForm, "xOK").PerformClick()
                        pForm.Close()
                    End Sub)
                    click(tabButton("xMyExportConfig"))
                    Assert.Equal(1, lDriver.mCount)
                End Using
                Assert.Equal(1, lMessages.mTexts.Count)
            End Using
            Assert.Equal(_Fixture.mServiceUrl, lShown)
            Assert.Equal(lOtherUrl, lPlugin.mProperty.mDailyExportURL)
            Assert.Equal(lOtherUrl, stored("mDailyExportURL"))
            Assert.Equal("30", stored("mRealIntervalMinute"))
            Assert.Equal(30 * 60 * 1000.0, lPlugin.mTimer.Interval)
            Assert.Equal(_Fixture.mServiceUrl, stored("mRealExportURL"))
        Finally
            lPlugin.mProperty.mDailyExportURL = _Fixture.mServiceUrl
            lPlugin.mProperty.mRealIntervalMinute = 15
            lPlugin.mProperty.save()
        End Try
    End Sub

    ''' <summary>
    ''' The tab's button 重新启动输出模块 restarts the output module: a new timer runs with the stored
    ''' interval, and a new agent holds the tank farm's tanks.
    ''' </summary>
    <Fact>
    Public Sub RestartButtonRestartsTheOutputModule()
        Dim lPlugin As PluginMain = _Fixture.mPlugin
        Dim lTimer As Timers.Timer = lPlugin.mTimer
        Dim lAgent As TankFarmAgent = lPlugin.mTankFarmAgent
        Dim lButton As ButtonItem = tabButton("xTest")
        Assert.Equal("重新启动输出模块", lButton.Text)
        Assert.True(lButton.Visible)
        click(lButton)
        Assert.NotSame(lTimer, lPlugin.mTimer)
        Assert.True(lPlugin.mTimer.Enabled)
        Assert.Equal(1000.0 * 60 * CInt(stored("mRealIntervalMinute")), lPlugin.mTimer.Interval)
        Assert.NotSame(lAgent, lPlugin.mTankFarmAgent)
        Assert.Equal(DalnoLix.TankMonitor.MyHub.mModuleMain.mTankFarm.getTankList().Count, lPlugin.mTankFarmAgent.mTankList.Count)
    End Sub

    ''' <summary>
    ''' The timer sends the tanks' real-time data and the daily balance sends the daily data, and the
    ''' tab's status field (in the main window's status bar) shows how the last send went.
    ''' </summary>
    <Fact>
    Public Sub TimerSendsRealTimeDataAndDailyBalanceSendsDailyData()
        Dim lPlugin As PluginMain = _Fixture.mPlugin
        Dim lTanks As Integer = DalnoLix.TankMonitor.MyHub.mModuleMain.mTankFarm.getTankList().Count
        Assert.True(lTanks > 0)

        ' The timer (minutes in the program) ticks at once here.
        Dim lBefore As Integer = _Fixture.received("insertOilBaseReal").Count
        lPlugin.mTimer.Interval = 200
        Try
            Assert.True(waitFor(Function() _Fixture.received("insertOilBaseReal").Count > lBefore, 20))
        Finally
            lPlugin.mTimer.Interval = 1000 * 60 * lPlugin.mProperty.mRealIntervalMinute
        End Try
        Dim lReal = _Fixture.received("insertOilBaseReal").Last()
        Assert.Equal(lTanks, lReal("data").Count())
        Dim lStatus = CType(_Fixture.mMainForm.Controls.Find("xBarStatus", True).Single(), Bar).Items("xRunStatus")
        Assert.True(waitFor(Function() lStatus.Text = "输出实时数据到华远液位平台:" & lTanks & " record(s) received", 10), lStatus.Text)
        Assert.All(lReal("data"), Sub(p) Assert.Equal(PluginFixture.cWarehouseCode, CStr(p("BASE_CODE"))))

        ' The daily balance of the tank farm.
        TankSetup.raiseDailyBalance()
        Assert.True(waitFor(Function() _Fixture.received("insertOilBaseRealStockDaily").Count > 0, 20))
        Dim lDaily = _Fixture.received("insertOilBaseRealStockDaily").Last()
        Assert.Equal(lTanks, lDaily("data").Count())
        ' The balance is dated by the day of the tanks' readings (as the real-time data gave their time).
        Dim lDays = lReal("data").Select(Function(p) CStr(p("OILTIME")).Substring(0, 10).Replace("-", "")).ToList
        Assert.All(lDaily("data"), Sub(p) Assert.Contains(CStr(p("DAILY")), lDays))
    End Sub

    ''' <summary>
    ''' While the plug-in is suspended (the tank monitor's restart suspends it), the timer sends no
    ''' real-time data; once it resumes, the timer sends again.
    ''' </summary>
    <Fact>
    Public Sub TimerSendsNothingWhileSuspended()
        Dim lPlugin As PluginMain = _Fixture.mPlugin
        lPlugin.mTimer.Interval = 200
        Try
            lPlugin.suspend()
            Threading.Thread.Sleep(1000)
            Dim lBefore As Integer = _Fixture.received("insertOilBaseReal").Count
            Threading.Thread.Sleep(3000)
            Assert.Equal(lBefore, _Fixture.received("insertOilBaseReal").Count)
            lPlugin.comeback()
            Assert.True(waitFor(Function() _Fixture.received("insertOilBaseReal").Count > lBefore, 20))
        Finally
            lPlugin.comeback()
            lPlugin.mTimer.Interval = 1000 * 60 * lPlugin.mProperty.mRealIntervalMinute
        End Try
    End Sub
End Class

''' <summary>
''' Answers (and records) the message boxes shown while it lives.
''' </summary>
Public Class MessageBoxWatch
    Implements IDisposable

    Private WithEvents _Timer As New Timer With {.Interval = 100}
    Public ReadOnly mTexts As New List(Of String)

    Public Sub New()
        _Timer.Start()
    End Sub

    Private Sub _Timer_Tick(sender As Object, e As EventArgs) Handles _Timer.Tick
        For Each lForm As Form In Application.OpenForms.Cast(Of Form).ToList
            If lForm.GetType.Name.Contains("MessageBox") AndAlso lForm.Visible Then
                mTexts.Add(lForm.Text)
                lForm.DialogResult = DialogResult.OK
                lForm.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _Timer.Stop()
        _Timer.Dispose()
    End Sub
End Class
