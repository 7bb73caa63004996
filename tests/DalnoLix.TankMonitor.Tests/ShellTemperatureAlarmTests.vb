Imports DalnoLix.TankMonitor

''' <summary>
''' The shell temperature alarms of a tank, set in the tank configuration's shell temperature form.
''' </summary>
<Collection("TankMonitor")>
Public Class ShellTemperatureAlarmTests
    Private ReadOnly _Fixture As TankMonitorFixture

    Public Sub New(pFixture As TankMonitorFixture)
        _Fixture = pFixture
    End Sub

    Private Function storedConfig() As DalnoLix.Entity.Config_Tank
        Using lDA As New Config_TankDBAccess
            Return lDA.loadByOrder().First(Function(p) p.fGID = _Fixture.mTankGID)
        End Using
    End Function

    ''' <summary>
    ''' The shell temperature form opened for the tank as the tank configuration opens it; its alarm
    ''' dialog, where no limit is set, gets only another colour for HH and OK. The tank's stored limits
    ''' stay unset (not 0).
    ''' </summary>
    <Fact>
    Public Sub UnsetLimitsStayUnsetWhenOnlyAColourChanges()
        Dim lMessages As New List(Of String)
        Using lForm As New FMShellTemperatureConfig
            lForm.mTankBase = storedConfig()
            Assert.Null(lForm.mTankBase.mInnerExtend.mShellTemConfig.mHH)
            Using lBoxes = answerMessages(lMessages), lDriver As New FormDriver(Of FMShellTemperatureConfig)(
                Sub(pForm, pCount)
                    drive(Of FMShellTemAlarmConfig)(
                        Sub() click(item(Of DevComponents.DotNetBar.ButtonItem)(pForm, "xAlarmConfig")),
                        Sub(pDialog)
                            item(Of DevComponents.DotNetBar.ColorPickerButton)(pDialog, "xColorHH").SelectedColor = Drawing.Color.Orange
                            click(item(Of DevComponents.DotNetBar.ButtonItem)(pDialog, "xOK"))
                        End Sub)
                    pForm.Close()
                End Sub)
                lForm.ShowDialog()
            End Using
        End Using
        Assert.Empty(lMessages)
        Dim lAlarms = storedConfig().mInnerExtend.mShellTemConfig
        Assert.Equal(Drawing.Color.Orange.ToArgb, lAlarms.mHHColor.ToArgb)
        Assert.Equal(New Double?() {Nothing, Nothing, Nothing, Nothing, Nothing, Nothing}, {lAlarms.mHH, lAlarms.mH, lAlarms.mL, lAlarms.mLL, lAlarms.mDiff, lAlarms.mHDiff})
    End Sub

    ''' <summary>
    ''' The tank settings' shell temperature item, on a database whose points table is missing: the
    ''' form tells the error and closes, its load and close running without the points.
    ''' </summary>
    <Fact>
    Public Sub UnreadablePointsAreToldAndTheFormCloses()
        _Fixture.loginAs("cfguser", "pwcfg", "CFG")
        Dim lMessages As New List(Of String)
        Dim lTable As String = IO.File.ReadAllText(IO.Path.Combine(_Fixture.mRoot, "DalnoLix", "Database", "DB_Base_122.sql"))
        lTable = lTable.Substring(lTable.IndexOf("CREATE TABLE [dbo].[TM_Tank_ShellTemperature] ("))
        lTable = lTable.Substring(0, lTable.IndexOf(vbLf & "GO"))
        _Fixture.execute("DROP TABLE TM_Tank_ShellTemperature")
        Try
            Using lBoxes = answerMessages(lMessages), lPassword = TankMonitorFixture.answerPassword("pwcfg"),
                lShell As New FormDriver(Of FMShellTemperatureConfig)(Sub(pForm, pCount) pForm.Close()),
                lConfig As New FormDriver(Of FmTankConfig)(
                    Sub(pForm, pCount)
                        Dim lGrid = ctl(Of DataGridView)(pForm, "xGridvList")
                        lGrid.CurrentCell = lGrid.Rows.Cast(Of DataGridViewRow).First(Function(p) CType(p.DataBoundItem, DalnoLix.Entity.Config_Tank).fGID = _Fixture.mTankGID).Cells.Cast(Of DataGridViewCell).First(Function(p) p.Visible)
                        Application.DoEvents()
                        click(item(Of DevComponents.DotNetBar.ButtonItem)(pForm, "xShellTem"))
                        pForm.Close()
                    End Sub)
                click(item(Of DevComponents.DotNetBar.ButtonItem)(_Fixture.mMainForm, "mnu2Tank"))
                Assert.Equal(1, lConfig.mCount)
            End Using
        Finally
            _Fixture.execute(lTable)
        End Try
        Assert.True(lMessages.Count = 1 AndAlso lMessages(0).StartsWith("读取表皮温度测点时出现错误"), String.Join(" | ", lMessages))
    End Sub
End Class
