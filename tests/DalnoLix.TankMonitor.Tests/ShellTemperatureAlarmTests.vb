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
End Class
