Imports System.Data.SqlClient
Imports Lorvinix.ShareModule
Imports DalnoLix.TankMonitor
Imports DalnoLix.TankMonitor.LNG

''' <summary>
''' The jobs of the LNG tank monitor on the module the start joined: its tank views, creating a
''' tank's LNG gauge set, and the LTD gauge of an LNG tank with its view and device commands.
''' </summary>
<Collection("LNG")>
Public Class LNGJobTests
    Private ReadOnly _Fixture As LNGFixture

    Public Sub New(pFixture As LNGFixture)
        _Fixture = pFixture
    End Sub

    ''' <summary>
    ''' The multi-tank view holds one LNG tank panel for the configured tank, and the single-tank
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
    ''' With live values: the tank's main and LTD gauges are polled from the Modbus gauge simulator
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
    ''' From the main window's tank settings (data menu), after the operator's password: a new tank's
    ''' LNG gauge set is created on an LNG link (main, second, LTD, alarm), its volume table is imported
    ''' from an Excel file the test writes (heights in column A, volumes in column B from row 2) and
    ''' saved; closing the tank settings restarts the LNG module, whose new tank farm the open tank
    ''' view then shows without an error on its repaints.
    ''' </summary>
    <Fact>
    Public Sub TankSettingsCreateTheGaugesImportTheVolumeTableAndRestartTheModule()
        _Fixture.loginAs("lnguser", "pwlng", "LNG")
        ' A link of the LNG module that polls nothing (paused), and a tank of its own: the fixture's
        ' tank already has its gauges.
        _Fixture.execute("INSERT INTO Config_Communication (fGID, fName, fModule, fMediaType, fProtocolType, fInnerExtendString, fPause) VALUES (@gid, 'LNG-RTU', @module, 1, 2, '{}', 1)",
                         New SqlParameter("@gid", Guid.NewGuid), New SqlParameter("@module", CInt(ExtendModuleEnum.tankMonitorLNG)))
        Dim lTankGID As Guid = Guid.NewGuid
        _Fixture.addTank(lTankGID, "LNG-G", 30000D, 160000D)
        Dim lTable As New DataTable
        lTable.Columns.Add("H")
        lTable.Columns.Add("V")
        For Each lRow In {({0D, 0D}), ({15000D, 60000D}), ({30000D, 120000D})}
            lTable.Rows.Add(lRow(0), lRow(1))
        Next
        Dim lFile As String = IO.Path.Combine(IO.Path.GetTempPath(), "lng-" & Guid.NewGuid.ToString("N") & ".xlsx")
        DalnoLix.ShareModule.OfficeHelper.toExcel(lTable, lFile).throwIfFalse()
        ' The tank view is open on the module's tanks when the settings are changed.
        click(item(Of DevComponents.DotNetBar.BaseItem)(DalnoLix.TankMonitor.MyHub.mModuleMainForm, "xTMMenuMultiView"))
        Application.DoEvents()
        Dim lOldFarm = _Fixture.mModule.mTankFarm

        Dim lErrors As New List(Of String)
        Dim lMessages As New List(Of String)
        Dim lTankRow = Sub(pForm As FmTankLNG)
                           Dim lGrid = ctl(Of DataGridView)(pForm, "xGridvList")
                           lGrid.CurrentCell = lGrid.Rows.Cast(Of DataGridViewRow).First(Function(p) CType(p.DataBoundItem, DalnoLix.Entity.Config_Tank).fGID = lTankGID).Cells.Cast(Of DataGridViewCell).First(Function(p) p.Visible)
                           Application.DoEvents()
                       End Sub
        ' The import awaits the Excel check and goes on on the program's UI thread.
        Using lContext = windowsFormsContext(), lAnswer = answerMessages(lMessages),
              lPassword = LNGFixture.answerPassword("pwlng"),
              lSettings As New FormDriver(Of FmTankLNG)(
                  Sub(pForm, pCount)
                      Try
                          lTankRow(pForm)
                          click(item(Of DevComponents.DotNetBar.BaseItem)(pForm, "xCreateGauge"))
                          lTankRow(pForm)
                          click(item(Of DevComponents.DotNetBar.BaseItem)(pForm, "xBtnVolumeTable"))
                      Catch ex As Exception
                          lErrors.Add(ex.ToString)
                      End Try
                      pForm.Close()
                  End Sub),
              lGauges As New FormDriver(Of FMCreateGaugeFromTank)(
                  Sub(pForm, pCount)
                      ' Each gauge of the set on the paused link, with the first class the link offers it.
                      For Each lButton In {"xMainGauge", "xSecondGauge", "xLTGGauge", "xAlarmGauge"}
                          click(item(Of DevComponents.DotNetBar.BaseItem)(pForm, lButton))
                          Dim lComm = ctl(Of ComboBox)(pForm, "xCOMM")
                          lComm.SelectedIndex = lComm.Items.Cast(Of DalnoLix.Entity.Config_Communication).ToList.FindIndex(Function(p) p.fName = "LNG-RTU")
                          Dim lClass = ctl(Of ComboBox)(pForm, "xGaugeClass")
                          lClass.SelectedIndex = -1
                          lClass.SelectedIndex = 0
                      Next
                      click(ctl(Of Button)(pForm, "xOK_Button"))
                      If pForm.Visible Then pForm.Close()
                  End Sub),
              lVolumeTable As New FormDriver(Of FrmTankLNGVolumeTable)(
                  Sub(pForm, pCount)
                      Try
                          click(item(Of DevComponents.DotNetBar.BaseItem)(pForm, "btnExcel"))
                          Dim lSave = item(Of DevComponents.DotNetBar.BaseItem)(pForm, "btnOK")
                          Assert.True(waitFor(Function() lSave.Enabled, 30), "the volume table was not imported: " & String.Join("|", lMessages))
                          click(lSave)
                      Catch ex As Exception
                          lErrors.Add(ex.ToString)
                          pForm.Close()
                      End Try
                  End Sub),
              lExcel As New FormDriver(Of DalnoLix.TankMonitor.FrmVolumeInputExcel)(
                  Sub(pForm, pCount)
                      Try
                          ctl(Of TextBox)(pForm, "txtExcelPath").Text = lFile
                          ' The volume table is ticked again once the path is typed (OK follows the ticks).
                          ctl(Of CheckBox)(pForm, "xInputVolume").Checked = False
                          ctl(Of CheckBox)(pForm, "xInputVolume").Checked = True
                          ctl(Of NumericUpDown)(pForm, "xVolumeRowBegin").Value = 2
                          ctl(Of NumericUpDown)(pForm, "xVolumeRowEnd").Value = 4
                          ctl(Of ComboBox)(pForm, "xColHeight").SelectedItem = "A"
                          ctl(Of ComboBox)(pForm, "xColValue").SelectedItem = "B"
                          click(ctl(Of Button)(pForm, "btnOK"))
                      Catch ex As Exception
                          lErrors.Add(ex.ToString)
                          pForm.Close()
                      End Try
                  End Sub)
            click(item(Of DevComponents.DotNetBar.BaseItem)(_Fixture.mMainForm, "mnu2Tank"))
            Assert.Equal(1, lSettings.mCount)
            Assert.Equal(1, lGauges.mCount)
            Assert.Equal(1, lExcel.mCount)
        End Using
        Assert.True(lErrors.Count = 0, String.Join(vbLf, lErrors))
        ' Closing the changed tank settings restarts the module.
        Assert.Equal({"罐信息改变，重启监控模块."}, lMessages)
        Assert.Equal({1, 2, 4, 8}, rows(Of Integer)("SELECT fGaugeDuty FROM TM_Gauge_Config WHERE fTankGID = @t ORDER BY fGaugeDuty", lTankGID))
        Assert.Equal({0D, 15000D, 30000D}, rows(Of Decimal)("SELECT fHeight FROM Base_Tank_H WHERE fTankGID = @t ORDER BY fHeight", lTankGID))
        Assert.Equal({0D, 60000D, 120000D}, rows(Of Decimal)("SELECT fVolume FROM Base_Tank_H WHERE fTankGID = @t ORDER BY fHeight", lTankGID))

        ' The module runs on its new tank farm; the tank view shows it and repaints without an error.
        Dim lNewFarm = _Fixture.mModule.mTankFarm
        Assert.NotSame(lOldFarm, lNewFarm)
        click(item(Of DevComponents.DotNetBar.BaseItem)(DalnoLix.TankMonitor.MyHub.mModuleMainForm, "xTMMenuMultiView"))
        For i As Integer = 1 To 10
            For Each lForm As Form In _Fixture.mMainForm.MdiChildren
                lForm.Refresh()
            Next
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Next
        Dim lPanels = ctl(Of FlowLayoutPanel)(_Fixture.mMainForm.MdiChildren.OfType(Of FMLNGMultiTankView).Single, "xTankContainer").Controls.OfType(Of UCLNGTank).ToList
        Assert.Contains(lPanels, Function(p) p.mTank Is lNewFarm.getTank(_Fixture.mTankGID))
        Assert.True(_Fixture.mUIErrors.Count = 0, String.Join(vbLf, _Fixture.mUIErrors))
    End Sub

    ''' <summary>
    ''' On a site without LTD, the tank settings' gauge set of a new tank is main, second and third
    ''' gauge (the alarm gauge's button is hidden): OK is enabled once those three are set, and they
    ''' are saved.
    ''' </summary>
    <Fact>
    Public Sub TankSettingsCreateTheGaugesWithoutLTD()
        _Fixture.loginAs("lnguser", "pwlng", "LNG")
        _Fixture.execute("INSERT INTO Config_Communication (fGID, fName, fModule, fMediaType, fProtocolType, fInnerExtendString, fPause) VALUES (@gid, 'LNG-RTU3', @module, 1, 2, '{}', 1)",
                         New SqlParameter("@gid", Guid.NewGuid), New SqlParameter("@module", CInt(ExtendModuleEnum.tankMonitorLNG)))
        Dim lTankGID As Guid = Guid.NewGuid
        _Fixture.addTank(lTankGID, "LNG-T", 30000D, 160000D)
        Dim lOK As Boolean, lMessages As New List(Of String)
        DalnoLix.MyHub.mBase.mHaveLTD = False
        Try
            Using lAnswer = answerMessages(lMessages), lPassword = LNGFixture.answerPassword("pwlng"),
                  lSettings As New FormDriver(Of FmTankLNG)(
                      Sub(pForm, pCount)
                          Dim lGrid = ctl(Of DataGridView)(pForm, "xGridvList")
                          lGrid.CurrentCell = lGrid.Rows.Cast(Of DataGridViewRow).First(Function(p) CType(p.DataBoundItem, DalnoLix.Entity.Config_Tank).fGID = lTankGID).Cells.Cast(Of DataGridViewCell).First(Function(p) p.Visible)
                          click(item(Of DevComponents.DotNetBar.BaseItem)(pForm, "xCreateGauge"))
                          pForm.Close()
                      End Sub),
                  lGauges As New FormDriver(Of FMCreateGaugeFromTank)(
                      Sub(pForm, pCount)
                          For Each lButton In {"xMainGauge", "xSecondGauge", "xLTGGauge"}
                              click(item(Of DevComponents.DotNetBar.BaseItem)(pForm, lButton))
                              Dim lComm = ctl(Of ComboBox)(pForm, "xCOMM")
                              lComm.SelectedIndex = lComm.Items.Cast(Of DalnoLix.Entity.Config_Communication).ToList.FindIndex(Function(p) p.fName = "LNG-RTU3")
                              ctl(Of ComboBox)(pForm, "xGaugeClass").SelectedIndex = 0
                          Next
                          lOK = ctl(Of Button)(pForm, "xOK_Button").Enabled
                          If lOK Then click(ctl(Of Button)(pForm, "xOK_Button"))
                          If pForm.Visible Then pForm.Close()
                      End Sub)
                click(item(Of DevComponents.DotNetBar.BaseItem)(_Fixture.mMainForm, "mnu2Tank"))
                Assert.Equal(1, lGauges.mCount)
            End Using
        Finally
            DalnoLix.MyHub.mBase.mHaveLTD = True
        End Try
        Assert.True(lOK, "OK stays disabled")
        Assert.Equal({"罐信息改变，重启监控模块."}, lMessages)
        Assert.Equal({1, 2, 16}, rows(Of Integer)("SELECT fGaugeDuty FROM TM_Gauge_Config WHERE fTankGID = @t ORDER BY fGaugeDuty", lTankGID))
    End Sub

    Private Function rows(Of T)(pSql As String, pTankGID As Guid) As List(Of T)
        Dim lRows As New List(Of T)
        Using lConnection As New SqlConnection(_Fixture.mConnectionString)
            lConnection.Open()
            Using lCommand As New SqlCommand(pSql, lConnection)
                lCommand.Parameters.AddWithValue("@t", pTankGID)
                Using lReader = lCommand.ExecuteReader
                    While lReader.Read
                        lRows.Add(CType(Convert.ChangeType(lReader(0), GetType(T)), T))
                    End While
                End Using
            End Using
        End Using
        Return lRows
    End Function

    ''' <summary>
    ''' From the LNG ribbon in the main window, which the module merges because the site has an LTD
    ''' gauge (LNGFixture): with the tank chosen in the tank view, the LTD gauge view shows the tank's
    ''' LTD gauge (built by the LNG tank farm on its Modbus RTU link) and the device commands offer it.
    ''' </summary>
    <Fact>
    Public Sub LTDGaugeOfTheTankIsViewedAndCommanded()
        _Fixture.loginAs("lnguser", "pwlng", "LNG")
        Dim lModule = _Fixture.mModule
        Assert.True(DalnoLix.MyHub.mBase.mHaveLTD)
        ' The LTD bars stand in the main window's ribbon.
        Assert.NotNull(ctl(Of Control)(_Fixture.mMainForm, "xRibbonBarLTDView"))
        Assert.IsType(Of LNGProtocolModbusRTU)(lModule.mProtocolManager.mProtocolList(_Fixture.mLTDCommGID))
        Dim lTank = CType(lModule.mTankFarm.getTank(_Fixture.mTankGID), TankLNG)
        Dim lGauge = lTank.getLTDGauge
        Assert.IsType(Of GaugeModbusRTULTD)(lGauge)
        Dim lLNGForm = DalnoLix.TankMonitor.MyHub.mModuleMainForm
        click(item(Of DevComponents.DotNetBar.BaseItem)(lLNGForm, "xTMMenuMultiView"))
        lModule.mTankView.changCurrentTank(lTank, False)
        click(item(Of DevComponents.DotNetBar.BaseItem)(lLNGForm, "xLTDGaugeView"))
        Application.DoEvents()
        Dim lView = _Fixture.mMainForm.MdiChildren.OfType(Of FMLTDGaugeView).Single
        Assert.Same(lGauge.mData, item(Of PropertyGrid)(lView, "xGaugeData").SelectedObject)
        Dim lOffered As Object = Nothing, lAutoMode As Boolean
        Using lCommands As New FormDriver(Of FMLTDDeviceParameter)(
            Sub(pForm, pCount)
                lOffered = item(Of ComboBox)(pForm, "xGauge").SelectedValue
                lAutoMode = item(Of Button)(pForm, "xAutoMode").Enabled
                pForm.Close()
            End Sub)
            click(item(Of DevComponents.DotNetBar.BaseItem)(lLNGForm, "xLTDDeviceCommands"))
            Assert.Equal(1, lCommands.mCount)
        End Using
        Assert.Same(lGauge, lOffered)
        Assert.True(lAutoMode)
        lView.Close()
    End Sub

    ''' <summary>
    ''' A profile read by the tank's LTD gauge is stored under its scan time: the gauge's header read
    ''' gives month, day, hour and minute, and the point read after it ends in the save. Two profiles of
    ''' one day twelve hours apart are both stored, and so is one scanned at midnight.
    ''' </summary>
    <Fact>
    Public Sub ProfilesReadByTheLTDGaugeAreStoredByTheirScanTime()
        Dim lGauge = CType(CType(_Fixture.mModule.mTankFarm.getTank(_Fixture.mTankGID), TankLNG).getLTDGauge, GaugeModbusRTULTD)
        Dim lStored = Function() CInt(_Fixture.scalar("SELECT COUNT(*) FROM TMLNG_Profile WHERE fGaugeID=@p0", lGauge.mGID))
        Dim lBefore As Integer = lStored()
        For Each lHour In {1, 13, 0}
            lGauge.mData.mNumberOfPoints = 2
            lGauge.mData.mProfileMonth = 1
            lGauge.mData.mProfileDay = 2
            lGauge.mData.mProfileHour = lHour
            lGauge.mData.mProfileMinute = If(lHour = 0, 0, 30)
            lGauge.startReadProfileDataSecond()
            lGauge.profileDataLoadComplete("", Nothing, DalnoLix.Contracts.Base.EMMessageStatus.mOK)
        Next
        Assert.Equal(lBefore + 3, lStored())
    End Sub
End Class
