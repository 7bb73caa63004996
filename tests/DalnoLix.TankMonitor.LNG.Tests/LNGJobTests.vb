Imports System.Data.SqlClient
Imports Lorvinix.ShareModule
Imports DalnoLix.TankMonitor
Imports DalnoLix.TankMonitor.LNG

''' <summary>
''' The jobs of the LNG tank monitor on the module the start joined: its tank views (L1), creating a
''' tank's LNG gauge set (L2), and the LTD gauge of an LNG tank with its view and device commands (L3).
''' </summary>
<Collection("LNG")>
Public Class LNGJobTests
    Private ReadOnly _Fixture As LNGFixture

    Public Sub New(pFixture As LNGFixture)
        _Fixture = pFixture
    End Sub

    Private Function item(Of T)(pOwner As Object, pName As String) As T
        Return CType(pOwner.GetType.GetProperty(pName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(pOwner), T)
    End Function

    ''' <summary>
    ''' L1: the multi-tank view holds one LNG tank panel for the configured tank, and the single-tank
    ''' view opens on that tank.
    ''' </summary>
    <Fact>
    Public Sub ViewsShowTheLNGTank()
        Assert.True(_Fixture.mStartResult.isTrue, _Fixture.mStartResult.mInfo)
        Dim lModule = _Fixture.mModule
        Assert.NotNull(lModule)
        Assert.Same(lModule, DalnoLix.MyHub.mBase.mySystemExtend(ExtendModuleEnum.tankMonitorLNG))
        Dim lTank = lModule.mTankFarm.getTank(_Fixture.mTankGID)
        Assert.IsType(Of TankLNG)(lTank)

        Dim lMessages As New List(Of String)
        Using lAnswer = answerMessages(lMessages)
            lModule.mTankViewLNG.showMultiView()
            Application.DoEvents()
        End Using
        Assert.Empty(lMessages)
        Dim lMulti = _Fixture.mMainForm.MdiChildren.OfType(Of FMLNGMultiTankView).Single
        Dim lPanels = ctl(Of FlowLayoutPanel)(lMulti, "xTankContainer").Controls.OfType(Of UCLNGTank)
        Assert.Contains(lPanels, Function(p) p.mTank Is lTank)

        lModule.mTankViewLNG.showSingleView(lTank)
        Application.DoEvents()
        Dim lSingle = _Fixture.mMainForm.MdiChildren.OfType(Of FMLNGOneTank).Single
        Assert.Equal(LNGFixture.mTankName, lSingle.Text)
        Assert.Same(lTank, lSingle.Controls.OfType(Of UCLNGTank).Single.mTank)
        Assert.True(_Fixture.mUIErrors.Count = 0, String.Join(vbLf, _Fixture.mUIErrors))
    End Sub

    ''' <summary>
    ''' L1 with live values: the tank's main and LTD gauges are polled from the Modbus gauge simulator
    ''' (LNGFixture); the tank farm gives the tank the main gauge's level, the LTD's temperature and
    ''' the volume from the strapping table (5 per mm); the tank's panel in the multi-tank view shows
    ''' the main gauge's level and temperature and the LTD's current point temperature and density.
    ''' </summary>
    <Fact>
    Public Sub ViewsShowTheLNGTanksLiveValues()
        Dim lModule = _Fixture.mModule
        Dim lTank = CType(lModule.mTankFarm.getTank(_Fixture.mTankGID), TankLNG)
        Dim lData = lTank.mData
        Assert.True(waitFor(Function() lData.fLevel.HasValue AndAlso lData.fTemperature.HasValue AndAlso lData.fTOV.GetValueOrDefault > 0, 40), "no live values")
        Dim lLTD = lTank.getLTDGauge
        Assert.InRange(lData.fLevel.Value, 6000D, 14000D)
        Assert.InRange(CDbl(lData.fTemperature.Value), CDbl(lLTD.mData.fTemperature.Value) - 0.5, CDbl(lLTD.mData.fTemperature.Value) + 0.5)
        Assert.InRange(lData.fTOV.Value, lData.fLevel.Value * 5D - 100D, lData.fLevel.Value * 5D + 100D)

        lModule.mTankViewLNG.showMultiView()
        Dim lPanel = ctl(Of FlowLayoutPanel)(_Fixture.mMainForm.MdiChildren.OfType(Of FMLNGMultiTankView).Single, "xTankContainer").Controls.OfType(Of UCLNGTank).Single(Function(p) p.mTank Is lTank)
        Dim lShown = Function(pBox As String) ctl(Of Control)(ctl(Of Control)(lPanel, pBox), "xText").Text
        Assert.True(waitFor(Function() lShown("xMainLevel").EndsWith("mm") AndAlso lShown("xLTDTemperatureOrSeroLevel").EndsWith("℃"), 20),
                    "the panel shows: " & String.Join("; ", {"xMainLevel", "xMainTem", "xLTDTemperatureOrSeroLevel", "xLTDCurrentDensity"}.Select(lShown)))
        Assert.InRange(CDec(lShown("xMainLevel").Replace("mm", "")), lData.fLevel.Value - 100D, lData.fLevel.Value + 100D)
        Assert.EndsWith("℃", lShown("xMainTem"))
        ' The gauge's level status turned normal on the polling thread, and the box shows it (yellow, not the fail colour).
        Assert.True(waitFor(Function() CType(ctl(Of Control)(lPanel, "xMainLevel"), DalnoLix.UCTextBox).mForeColor = Drawing.Color.Yellow, 10), "the level box shows a failed status")
        Assert.InRange(CDbl(lShown("xLTDTemperatureOrSeroLevel").Replace("℃", "")), lLTD.mData.mCurrentTemperature.Value - 1, lLTD.mData.mCurrentTemperature.Value + 1)
        Assert.InRange(CDbl(lShown("xLTDCurrentDensity").Replace("kg/m3", "")), lLTD.mData.mCurrentDensity.Value - 1, lLTD.mData.mCurrentDensity.Value + 1)

        ' The single-tank view's panel shows them as well.
        lModule.mTankViewLNG.showSingleView(lTank)
        lPanel = _Fixture.mMainForm.MdiChildren.OfType(Of FMLNGOneTank).Single.Controls.OfType(Of UCLNGTank).Single
        Assert.True(waitFor(Function() lShown("xMainLevel").EndsWith("mm") AndAlso lShown("xLTDCurrentDensity").EndsWith("kg/m3"), 20), lShown("xMainLevel"))
    End Sub

    ''' <summary>
    ''' L2: creating the gauges of a tank on an LNG link saves its main, second, LTD and alarm gauges.
    ''' </summary>
    <Fact>
    Public Sub CreateGaugesFromTankSavesTheLNGGaugeSet()
        _Fixture.execute("INSERT INTO Config_Communication (fGID, fName, fModule, fMediaType, fProtocolType, fInnerExtendString, fPause) VALUES (@gid, 'LNG-RTU', @module, 1, 2, '{}', 0)",
                         New SqlParameter("@gid", Guid.NewGuid), New SqlParameter("@module", CInt(ExtendModuleEnum.tankMonitorLNG)))
        ' A tank of its own: the fixture's tank already has its LTD gauge (duty 4).
        Dim lTankGID As Guid = Guid.NewGuid
        _Fixture.addTank(lTankGID, "LNG-G", 30000D, 160000D)
        Dim lConfig As DalnoLix.Entity.Config_Tank
        Using lDA As New Config_TankDBAccess
            lConfig = lDA.loadByOrder.Single(Function(p) p.fGID = lTankGID)
        End Using
        Dim lResult As DialogResult
        Dim lMessages As New List(Of String)
        Using lAnswer = answerMessages(lMessages),
              lForm As New FMCreateGaugeFromTank,
              lDriver As New FormDriver(Of FMCreateGaugeFromTank)(
                  Sub(pForm, pCount)
                      For Each lButton In {"xMainGauge", "xSecondGauge", "xLTGGauge", "xAlarmGauge"}
                          click(item(Of DevComponents.DotNetBar.BaseItem)(pForm, lButton))
                          ctl(Of ComboBox)(pForm, "xCOMM").SelectedIndex = 0
                          Dim lClass = ctl(Of ComboBox)(pForm, "xGaugeClass")
                          lClass.SelectedIndex = -1
                          lClass.SelectedIndex = 0
                      Next
                      click(ctl(Of Button)(pForm, "xOK_Button"))
                      If pForm.Visible Then pForm.Close()
                  End Sub)
            lForm.setTank(lConfig)
            lResult = lForm.ShowDialog()
        End Using
        Assert.True(lMessages.Count = 0, String.Join(vbLf, lMessages))
        Assert.Equal(DialogResult.OK, lResult)
        Dim lDuties As New List(Of Integer)
        Using lConnection As New SqlConnection(_Fixture.mConnectionString)
            lConnection.Open()
            Using lCommand As New SqlCommand("SELECT fGaugeDuty FROM TM_Gauge_Config WHERE fTankGID = @t ORDER BY fGaugeDuty", lConnection)
                lCommand.Parameters.AddWithValue("@t", lTankGID)
                Using lReader = lCommand.ExecuteReader
                    While lReader.Read
                        lDuties.Add(Convert.ToInt32(lReader(0)))
                    End While
                End Using
            End Using
        End Using
        Assert.Equal({1, 2, 4, 8}, lDuties)
    End Sub

    ''' <summary>
    ''' L3: the LTD gauge configured for the tank on a Modbus RTU link of the LNG module (LNGFixture) is
    ''' built by the LNG tank farm as the LTD gauge, the LNG tank finds it by its duty, the LTD gauge
    ''' view shows its data and the device commands offer it.
    ''' </summary>
    <Fact>
    Public Sub LTDGaugeOfTheTankIsViewedAndCommanded()
        Dim lModule = _Fixture.mModule
        Assert.IsType(Of LNGProtocolModbusRTU)(lModule.mProtocolManager.mProtocolList(_Fixture.mLTDCommGID))
        Dim lTank = CType(lModule.mTankFarm.getTank(_Fixture.mTankGID), TankLNG)
        Dim lGauge = lTank.getLTDGauge
        Assert.IsType(Of GaugeModbusRTULTD)(lGauge)
        Using lView As New FMLTDGaugeView
            Assert.True(lView.setObject(_Fixture.mTankGID, Nothing).isTrue)
            Assert.Same(lGauge.mData, item(Of PropertyGrid)(lView, "xGaugeData").SelectedObject)
        End Using
        Using lCommands As New FMLTDDeviceParameter
            lCommands.Show()
            Application.DoEvents()
            Assert.Same(lGauge, item(Of ComboBox)(lCommands, "xGauge").SelectedValue)
            Assert.True(item(Of Button)(lCommands, "xAutoMode").Enabled)
            lCommands.Close()
        End Using
    End Sub
End Class
