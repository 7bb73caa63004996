Imports System.Reflection
Imports DalnoLix.TankMonitor

''' <summary>
''' The rest of the operating jobs: the tank calculator, the alarm filter and the alarm history.
''' </summary>
Partial Public Class OperationJobTests
    ''' <summary>Text typed into a box of a form and confirmed with Enter (the box acts on the key's release).</summary>
    Private Shared Sub enter(pBox As Control, pText As String)
        pBox.Text = pText
        GetType(Control).GetMethod("OnKeyUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(pBox, {New KeyEventArgs(Keys.Enter)})
    End Sub

    ''' <summary>Logged in; the tank has a gauge and a strapping table (0 mm empty, 20000 mm 18000 m3).</summary>
    Private Sub loginWithAStrappedTank()
        login()
        _Fixture.giveTheTankAGauge()
        If CInt(_Fixture.scalar("SELECT COUNT(*) FROM Base_Tank_H WHERE fTankGID = @p0", _Fixture.mTankGID)) = 0 Then
            _Fixture.addStrappingTable(_Fixture.mTankGID, 20000D, 0.9D)
        End If
    End Sub

    ''' <summary>
    ''' The tank has a strapping table (0 mm empty, 20000 mm 18000 m3) and a gauge. The operator opens
    ''' the tank calculator from the ribbon, picks the tank and enters a start and an end level: both
    ''' volumes come from the table and the change page shows end less start.
    ''' </summary>
    <Fact>
    Public Sub TankCalculatorGivesTheVolumesAndTheirChange()
        loginWithAStrappedTank()
        click(item(Of DevComponents.DotNetBar.ButtonItem)(mMain, "xTMMenuTankCalculator"))
        Dim lForm As FrmTankCalculator = Application.OpenForms.OfType(Of FrmTankCalculator).Last
        Try
            item(Of TankSelect)(lForm, "xTankSelect1").mTankName = TankMonitorFixture.mTankName
            enter(ctl(Of TextBox)(lForm, "xLevel1"), "5000")
            enter(ctl(Of TextBox)(lForm, "xLevel3"), "8000")
            Assert.Equal(4500.0, CDbl(ctl(Of TextBox)(lForm, "xTOV1").Text), 2)
            Assert.Equal(7200.0, CDbl(ctl(Of TextBox)(lForm, "xTOV3").Text), 2)
            Assert.Equal("3000", ctl(Of TextBox)(lForm, "xLevel2").Text)
            Assert.Equal(2700.0, CDbl(ctl(Of TextBox)(lForm, "xTOV2").Text), 2)
        Finally
            lForm.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A product of class 原油 made in the goods form and set in the tank through the tank
    ''' parameters form (ribbon, tank picked; page 产品和密度, the product clicked in the product tree;
    ''' the page's oil panel shows, where the operator enters the reference density 850 by hand,
    ''' auto conversion off; OK): Base_Tank keeps the product's GID and auto conversion off, the tank
    ''' shows the product's name and holds 850 as a manual reference density. In the tank calculator the
    ''' operator enters a level (5000), a reference density (850) and a temperature: at 20 °C the VCF
    ''' is 1, at 35 °C it is the 60A table's value, which is the crude oil VCF of OilCalculator
    ''' (range 5) for that row; the standard volume is GOV × VCF and the mass standard volume ×
    ''' reference density. A reference density of 1100 leaves the class's message on the tank's VCF.
    ''' </summary>
    <Fact>
    Public Sub CrudeOilTankTakesItsVCFFromThe60ATable()
        loginWithAStrappedTank()
        Dim lProduct = "原油" & Guid.NewGuid.ToString("N").Substring(0, 4)
        addProducts("原油", {lProduct})
        Dim lMessages As New List(Of String)
        Dim lGID As Object = _Fixture.scalar("SELECT fProductGID FROM ArcGoodsInfos WHERE GoodsID = @p0", lProduct)
        Assert.IsType(Of Guid)(lGID)
        _Fixture.pickTank(TankMonitorFixture.mTankName)
        Using lBoxes = answerMessages(lMessages)
            drive(Of FMTankParameter)(Sub() click(item(Of DevComponents.DotNetBar.ButtonItem)(mMain, "xTMMenuTankParameter")),
                Sub(pForm)
                    click(item(Of DevComponents.DotNetBar.SuperTabControl)(pForm, "xSuperTabControl").Tabs("UCProductCalcOptions"))
                    Dim lTree = ctl(Of DevComponents.DotNetBar.Controls.ComboTree)(pForm, "xTreeProduct")
                    lTree.Nodes.Cast(Of DevComponents.AdvTree.Node).SelectMany(Function(p) p.Nodes.Cast(Of DevComponents.AdvTree.Node)).Single(Function(p) p.DataKeyString = lGID.ToString).RaiseClick()
                    Dim lOil = ctl(Of UCOilCalculatorConfig)(pForm, "xOil")
                    Assert.True(lOil.Visible, "no oil panel for 原油")
                    ctl(Of CheckBox)(lOil, "xAutoConvert").Checked = False
                    Dim lDensity = ctl(Of NumericUpDown)(lOil, "xRefDensity")
                    Assert.True(lDensity.Enabled, "the manual reference density is disabled")
                    enter(lDensity, "850")
                    click(item(Of DevComponents.DotNetBar.ButtonItem)(pForm, "xOK"))
                End Sub)
        End Using
        Assert.Empty(lMessages)
        Assert.Equal(lGID, _Fixture.scalar("SELECT fProductGID FROM Base_Tank WHERE fGID = @p0", _Fixture.mTankGID))
        Assert.Equal(lProduct, mTank.mProductName)
        Assert.Equal(850D, mTank.mData.fRefDensity.GetValueOrDefault)
        Assert.True(mTank.mData.fRefDensityStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.manualValue))
        Assert.Equal(False, _Fixture.scalar("SELECT fAutoConversion FROM Base_Tank WHERE fGID = @p0", _Fixture.mTankGID))
        click(item(Of DevComponents.DotNetBar.ButtonItem)(mMain, "xTMMenuTankCalculator"))
        Dim lForm As FrmTankCalculator = Application.OpenForms.OfType(Of FrmTankCalculator).Last
        Try
            item(Of TankSelect)(lForm, "xTankSelect1").mTankName = TankMonitorFixture.mTankName
            Dim lTank = item(Of TankBase)(lForm, "_Tank1")
            ' The first commit's crude oil VCF (Cnt2, range 5), by OilCalculator on the form's tank.
            Dim lVCF = Function(pTem As Decimal) New OilCalculator(lTank, DalnoLix.ShareModule.EnumProductClass.Cnt2, True).getVCFByRefDensity8ObsTem(850D, pTem).mValue
            Dim lAt35 As Decimal = lVCF(35D)
            enter(ctl(Of TextBox)(lForm, "xLevel1"), "5000")
            enter(ctl(Of TextBox)(lForm, "xRefDensity1"), "850")
            Dim lShown = Function(pBox As String) CDec(ctl(Of TextBox)(lForm, pBox).Text)
            For Each lRow In {(20, 1D), (35, lAt35)}
                enter(ctl(Of TextBox)(lForm, "xProductTem1"), lRow.Item1.ToString)
                Assert.Equal(lRow.Item2, lShown("xVCF1"))
                Assert.Equal(Math.Round(lShown("xGOV1") * lRow.Item2, 3), lShown("xTGSV1"))
                Assert.Equal(Math.Round(lShown("xTGSV1") * 850D / 1000D, 3), lShown("xTotalMass1"))
            Next
            enter(ctl(Of TextBox)(lForm, "xRefDensity1"), "1100")
            Assert.Equal("标密高于1090，无法计算VCF", lTank.mData.fVCFStatusX.getSingleStatusString(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue))
        Finally
            lForm.Close()
        End Try
    End Sub
    ''' <summary>
    ''' In the tank parameters form (ribbon, tank picked) the operator sets the page 产品和密度 (a 原油
    ''' product, its oil panel's auto conversion, mix density and the mix density as observed density
    ''' source), goes on to the page 罐计算参数配置 and saves with OK: the tank keeps what the first
    ''' page was given. Auto conversion and mix density on give the mix source; off again, the source
    ''' (hidden with them) is dropped.
    ''' </summary>
    <Fact>
    Public Sub ProductPageIsSavedFromAnotherPage()
        loginWithAStrappedTank()
        Dim lProduct = "原油" & Guid.NewGuid.ToString("N").Substring(0, 4)
        addProducts("原油", {lProduct})
        Dim lGID As Object = _Fixture.scalar("SELECT fProductGID FROM ArcGoodsInfos WHERE GoodsID = @p0", lProduct)
        _Fixture.pickTank(TankMonitorFixture.mTankName)
        For Each lOn In {True, False}
            Dim lMessages As New List(Of String)
            Using lBoxes = answerMessages(lMessages)
                drive(Of FMTankParameter)(Sub() click(item(Of DevComponents.DotNetBar.ButtonItem)(mMain, "xTMMenuTankParameter")),
                    Sub(pForm)
                        Dim lTabs = item(Of DevComponents.DotNetBar.SuperTabControl)(pForm, "xSuperTabControl")
                        click(lTabs.Tabs("UCProductCalcOptions"))
                        Dim lTree = ctl(Of DevComponents.DotNetBar.Controls.ComboTree)(pForm, "xTreeProduct")
                        lTree.Nodes.Cast(Of DevComponents.AdvTree.Node).SelectMany(Function(p) p.Nodes.Cast(Of DevComponents.AdvTree.Node)).Single(Function(p) p.DataKeyString = lGID.ToString).RaiseClick()
                        ctl(Of CheckBox)(ctl(Of UCOilCalculatorConfig)(pForm, "xOil"), "xAutoConvert").Checked = lOn
                        ctl(Of CheckBox)(pForm, "xEnableMixDensity").Checked = lOn
                        Dim lMix = ctl(Of CheckBox)(pForm, "xFromMixDensity")
                        Assert.Equal(lOn, lMix.Visible)
                        If lOn Then lMix.Checked = True
                        click(lTabs.Tabs("UCTankCalcOptionsV2"))
                        Assert.False(lMix.Visible)
                        click(item(Of DevComponents.DotNetBar.ButtonItem)(pForm, "xOK"))
                    End Sub)
            End Using
            Assert.Empty(lMessages)
            Assert.Equal(lOn, _Fixture.scalar("SELECT fAutoConversion FROM Base_Tank WHERE fGID = @p0", _Fixture.mTankGID))
            Assert.Equal(lOn, mTank.mConfig.mEnableMixDensity)
            Assert.Equal(lOn, (mTank.mConfig.mInnerExtend.mObsDensityFrom And DalnoLix.Entity.EMDensitySource.Mix) > 0)
        Next
    End Sub

    ''' <summary>
    ''' In the alarm filter form the operator ticks the gauge level alarm for the tank alone and
    ''' saves; that kind of alarm is no longer raised for the tank, another kind still is.
    ''' </summary>
    <Fact>
    Public Sub FilteredAlarmKindIsNotRaisedForTheTank()
        login()
        Dim lFiltered As Guid = TankAlert.mInstrumentLevelAlertClassGID
        Dim lOther As Guid = TankAlert.mInstrumentTemAlertClassGID
        Dim lAlert As TankAlert = _Fixture.mTankMonitor.mAlert
        Try
            Using lDriver As New FormDriver(Of FrmAlertFilter)(
                Sub(pForm, pCount)
                    Dim lTree = item(Of TreeView)(pForm, "xTreeViewBound")
                    lTree.SelectedNode = lTree.Nodes.Find(_Fixture.mTankGID.ToString, True).First
                    Dim lItems = item(Of CheckedListBox)(pForm, "xAlertItems")
                    For i As Integer = 0 To lItems.Items.Count - 1
                        lItems.SetItemChecked(i, lFiltered.Equals(CType(lItems.Items(i), Lorvinix.ShareModule.ValueObject).theValue))
                    Next
                    click(item(Of ToolStripButton)(pForm, "xSave"))
                    pForm.Close()
                End Sub)
                click(item(Of DevComponents.DotNetBar.ButtonItem)(mMain, "xMenuAlertFilter"))
                Assert.Equal(1, lDriver.mCount)
            End Using
            For Each lClass In {lFiltered, lOther}
                lAlert.addTankMonitorAlert(_Fixture.mTankGID, "fLevel", "仪表报警", String.Empty, "1", DalnoLix.Contracts.Base.EnumAlertType.mNegative, TankMonitorFixture.mTankName, lClass)
            Next
            Dim lActive = lAlert.getActvieAlertListByObjGID(_Fixture.mTankGID)
            Assert.DoesNotContain(lActive, Function(p) p.fClassGID = lFiltered)
            Assert.Contains(lActive, Function(p) p.fClassGID = lOther)
        Finally
            lAlert.removeInstrumentAlert(lOther, _Fixture.mTankGID)
            _Fixture.scalar("DELETE FROM Config_AlertFilter WHERE fAlertItem = @p0", lFiltered)
            lAlert.loadAlertFilter()
        End Try
    End Sub

    ''' <summary>
    ''' Alarm history: a level past a limit raises an alarm; the alarm history search opened from the ribbon
    ''' lists it (Alarm_Data) for the last month.
    ''' </summary>
    <Fact>
    Public Sub AlarmHistorySearchListsARaisedAlarm()
        login()
        Dim lRule = addRule(DalnoLix.Contracts.Base.EnumAlertType.H, 15800, 0, False)
        Try
            Assert.True(alarmOf(lRule, 15900))
            click(item(Of DevComponents.DotNetBar.ButtonItem)(mMain, "xTMMenuAlertSearch"))
            Dim lForm As FrmDataAlertSearch = Application.OpenForms.OfType(Of FrmDataAlertSearch).Last
            Try
                click(item(Of Button)(lForm, "xButtonView"))
                Assert.Contains(item(Of DataGridView)(lForm, "xDataGridView1").Rows.Cast(Of DataGridViewRow), Function(r) CType(r.DataBoundItem, DalnoLix.Entity.DataAlarm).fClassGID = lRule.fGID)
            Finally
                lForm.Close()
            End Try
        Finally
            removeRules(lRule)
        End Try
    End Sub
    ''' <summary>
    ''' Temporary alarm: a limit switched to its temporary value fires at that value instead of its
    ''' own, and its alarm says it is temporary.
    ''' </summary>
    <Fact>
    Public Sub TemporaryLimitFiresAtItsTemporaryValue()
        Dim lRule = addRule(DalnoLix.Contracts.Base.EnumAlertType.H, 19000, 0, False)
        lRule.inTempAlert = True
        lRule.tempAlertValue = 14000
        Try
            Assert.False(alarmOf(lRule, 13999))
            Assert.True(alarmOf(lRule, 14000))
            Assert.EndsWith("(临时报警)", _Fixture.mTankMonitor.mAlert.getActvieAlertListByObjGID(_Fixture.mTankGID).Single(Function(p) p.fClassGID = lRule.fGID).fAlertSubject)
        Finally
            removeRules(lRule)
        End Try
    End Sub

    ''' <summary>
    ''' Task reminders: a reminder gives its early notices at equal steps of its surge before the
    ''' target, the farthest first and one a reading, then the end notice at the target: rising for an
    ''' input task, falling for an output task, none for other task kinds.
    ''' </summary>
    <Fact>
    Public Sub RemindersNoticeInStepsBeforeTheTargetAndAtIt()
        Dim lNotices = Function(pTaskType As Integer, pTarget As Double, pValues As Double()) As String()
                           Dim lRemind As New DalnoLix.Entity.TM_Data_TankTask_Remind With {.fExpectedValue = pTarget, .fValueSurge = 300, .fRemaindNumberBeforeEnd = 3}
                           Return pValues.Select(Function(v)
                                                     Dim lAnswer = lRemind.remaindNeed(v, pTaskType)
                                                     If Not lAnswer.isYes Then Return "-"
                                                     Return If(lAnswer.mNext = Lorvinix.Contracts.Share.EMNextStep.nextEnd, "end", "early")
                                                 End Function).ToArray
                       End Function
        Dim lExpected = {"-", "early", "-", "early", "early", "-", "end"}
        Assert.Equal(lExpected, lNotices(DalnoLix.Entity.EMTaskType.增, 10000, {9650, 9700, 9750, 9800, 9900, 9950, 10000}))
        Assert.Equal(lExpected, lNotices(DalnoLix.Entity.EMTaskType.减, 1000, {1350, 1300, 1250, 1200, 1100, 1050, 1000}))
        Assert.Equal({"-"}, lNotices(16, 10000, {10000}))
    End Sub
End Class
