Imports System.Reflection
Imports DalnoLix.TankMonitor

''' <summary>
''' More operating jobs: the LP amendment guide, the tank context menu's products and temporary
''' alarm, and the active-tank history.
''' </summary>
Partial Public Class OperationJobTests
    ''' <summary>
    ''' Each of the LP amendment guide's three choices, confirmed, opens its own form for the
    ''' current tank: the simple amendment, the dynamic LP model, the history-based optimisation. In the
    ''' dynamic LP model the operator adds a level (5000) with its LP (2.5) through the simple form
    ''' (which then offers only OK) and types another LP (3.25) into the table; the tank keeps it.
    ''' </summary>
    <Fact>
    Public Sub LPAmendmentGuideOpensTheFormOfEachChoice()
        login()
        _Fixture.giveTheTankAGauge()
        _Fixture.mTankMonitor.mTankView.changCurrentTank(mTank, False)
        Dim lOpened As New List(Of String)
        Dim lErrors As New List(Of Exception)
        Dim lMessages As New List(Of String)
        For Each lChoice In {"xSimpleMode", "xActiveMode", "xLPAmendmentMode"}
            Dim lFirst As String = Nothing
            Using lBoxes = answerMessages(lMessages), lGuide As New FormDriver(Of FMLPAmendmentGuide)(
                    Sub(pForm, pCount)
                        ' A click on the choice (a radio button of the guide).
                        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ctl(Of CheckBox)(pForm, lChoice), {EventArgs.Empty})
                        click(ctl(Of Button)(pForm, "xOK"))
                    End Sub),
                lForms As New FormDriver(Of Form)(
                    Sub(pForm, pCount)
                        ' The first of the amendment forms the choice opens (the simple form opened from the
                        ' dynamic LP model is driven there).
                        If lFirst IsNot Nothing OrElse Not {"FMLPSimpleAmendment", "FMLPActiveModule", "FMLPAmendment"}.Contains(pForm.GetType.Name) Then Return
                        lFirst = pForm.GetType.Name
                        Try
                            Assert.Same(mTank, CallByName(pForm, "mTank", CallType.Get))
                            If TypeOf pForm Is FMLPActiveModule Then editTheLPModel(CType(pForm, FMLPActiveModule))
                        Catch ex As Exception
                            lErrors.Add(ex)
                        End Try
                        pForm.Close()
                    End Sub)
                click(item(Of DevComponents.DotNetBar.ButtonItem)(mMain, "xLPAnalyzer"))
            End Using
            lOpened.Add(lFirst)
        Next
        Assert.Empty(lErrors)
        Assert.Equal({"FMLPSimpleAmendment", "FMLPActiveModule", "FMLPAmendment"}, lOpened)
        Dim lModel = mTank.mConfig.mInnerExtend.mActiveLPModuleList
        Assert.Equal(3.25, lModel.Single(Function(p) p.mLevel = 5000).mLP)
    End Sub

    ''' <summary>
    ''' The dynamic LP model: adding through the simple form opens it for the model (only OK offered);
    ''' a level (5000) and its LP (2.5) typed into the table's new row, then the LP changed to 3.25,
    ''' and the table saved.
    ''' </summary>
    Private Sub editTheLPModel(pForm As FMLPActiveModule)
        Dim lShown As String = Nothing
        Using lSimple As New FormDriver(Of FMLPSimpleAmendment)(
            Sub(pDialog, pCount)
                lShown = "OK " & item(Of DevComponents.DotNetBar.ButtonItem)(pDialog, "xOK").Visible & ", update LP " & item(Of DevComponents.DotNetBar.ButtonItem)(pDialog, "xUpdateLP").Visible
                pDialog.Close()
            End Sub)
            click(item(Of DevComponents.DotNetBar.ButtonItem)(pForm, "xAdd"))
        End Using
        Assert.Equal("OK True, update LP False", lShown)
        Dim lGrid = item(Of DataGridView)(pForm, "xDataGridView")
        Dim lLevel As Integer = item(Of DataGridViewColumn)(pForm, "xColumnLevel").Index
        Dim lLP As Integer = item(Of DataGridViewColumn)(pForm, "xColumnLP").Index
        Dim lType = Sub(pRow As Integer, pColumn As Integer, pValue As Double)
                        lGrid.CurrentCell = lGrid.Rows(pRow).Cells(pColumn)
                        lGrid.BeginEdit(True)
                        CType(lGrid.EditingControl, DevComponents.Editors.DoubleInput).Value = pValue
                        lGrid.EndEdit()
                    End Sub
        Dim lNew As Integer = lGrid.NewRowIndex
        lType(lNew, lLevel, 5000)
        lType(lNew, lLP, 2.5)
        Dim lRow As Integer = mTank.mConfig.mInnerExtend.mActiveLPModuleList.FindIndex(Function(p) p.mLevel = 5000)
        lType(lRow, lLP, 3.25)
        lGrid.CurrentCell = lGrid.Rows(lRow).Cells(lLevel)
        click(item(Of DevComponents.DotNetBar.ButtonItem)(pForm, "xSave"))
    End Sub

    ''' <summary>
    ''' The tank's context menu as a right click on its view in the multi-tank view opens it (the
    ''' menu's Opening takes the tank from the view); pUse works with it, then it closes.
    ''' </summary>
    Private Sub withTheTanksContextMenu(pUse As Action(Of ContextMenuStrip))
        _Fixture.mTankMonitor.mTankView.showMultiView()
        Dim lView = _Fixture.mTankMonitor.mTankView.mMultiTankView.Controls.Find(TankMonitorFixture.mTankName, True).First(Function(p) TypeOf p Is SmallTankView)
        Dim lMenu = lView.ContextMenuStrip
        ' The right click's message (WM_CONTEXTMENU, from the keyboard: at the view's middle).
        Dim lClick As Message = Message.Create(lView.Handle, &H7B, lView.Handle, New IntPtr(-1))
        GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(lView, {lClick})
        Application.DoEvents()
        Try
            Assert.Same(mTank, lMenu.Tag)
            pUse(lMenu)
        Finally
            lMenu.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Products added in the goods form (Base data > Products, 添加 for each; the class picked where
    ''' given, before the name, since a class chosen before the name is typed fills the name from the
    ''' kind fields; name and description typed, OK), with no message shown.
    ''' </summary>
    Private Sub addProducts(pClass As String, pNames As String())
        Dim lMessages As New List(Of String)
        Using lPassword = TankMonitorFixture.answerPassword(_Password), lBoxes = answerMessages(lMessages), lAdd As New FormDriver(Of DalnoLix.FrmGoodsBaseModify)(
                Sub(pForm, pCount)
                    If pClass IsNot Nothing Then
                        Dim lClass = ctl(Of ComboBox)(pForm, "cmbType1")
                        lClass.SelectedIndex = lClass.FindStringExact(pClass)
                    End If
                    typeInto(ctl(Of TextBox)(pForm, "txtName"), pNames(pCount - 1))
                    typeInto(ctl(Of TextBox)(pForm, "txtDesc"), "added by a test")
                    click(ctl(Of Button)(pForm, "btnOK"))
                End Sub)
            drive(Of DalnoLix.FrmGoodsBase)(Sub() click(item(Of DevComponents.DotNetBar.ButtonItem)(_Fixture.mMainForm, "mnu2GoodsInfo")),
                Sub(pForm)
                    For Each lName In pNames
                        click(item(Of ToolStripButton)(pForm, "xAdd"))
                    Next
                    pForm.Close()
                End Sub)
            Assert.Equal(pNames.Length, lAdd.mCount)
        End Using
        Assert.Empty(lMessages)
    End Sub

    ''' <summary>
    ''' Two products added in the goods form (Base data > Products, 添加, name and description
    ''' typed, OK), the product submenu of the tank's context menu lists both; choosing one (confirmed)
    ''' gives the tank that product: Base_Tank keeps the product's GID and the tank shows its name.
    ''' </summary>
    <Fact>
    Public Sub ContextMenuListsTheProductsAndSetsOne()
        login()
        Dim lProducts = {"T17汽油" & Guid.NewGuid.ToString("N").Substring(0, 4), "T17柴油" & Guid.NewGuid.ToString("N").Substring(0, 4)}
        addProducts(Nothing, lProducts)
        Dim lMessages As New List(Of String)
        Dim lListed As String() = Nothing
        withTheTanksContextMenu(
            Sub(pMenu)
                Dim lSubmenu = item(Of ToolStripMenuItem)(mMain, "xMenuSelectProduct")
                lSubmenu.ShowDropDown()
                Application.DoEvents()
                lListed = lSubmenu.DropDownItems.Cast(Of ToolStripItem).Select(Function(p) p.Text).ToArray
                Using lBoxes = answerMessages(lMessages)
                    click(lSubmenu.DropDownItems.Cast(Of ToolStripItem).Single(Function(p) p.Text = lProducts(1)))
                End Using
            End Sub)
        Assert.Contains(lProducts(0), lListed)
        Assert.Contains(lProducts(1), lListed)
        Assert.Equal({String.Format("确定要把罐{0}的产品改为{1}吗?", TankMonitorFixture.mTankName, lProducts(1))}, lMessages)
        Dim lGID As Object = _Fixture.scalar("SELECT fProductGID FROM ArcGoodsInfos WHERE GoodsID = @p0", lProducts(1))
        Assert.IsType(Of Guid)(lGID)
        Assert.Equal(lGID, _Fixture.scalar("SELECT fProductGID FROM Base_Tank WHERE fGID = @p0", _Fixture.mTankGID))
        Assert.Equal(lProducts(1), mTank.mProductName)
    End Sub

    ''' <summary>
    ''' The operator adds a high level limit of 15000 mm that does not end by itself and allows a
    ''' temporary value (limits form). With the level at 16000 the tank's context menu offers the temporary alarm; there the
    ''' operator switches it on at 17000: the limit stores it, a level of 16500 raises no alarm of it,
    ''' 17000 does.
    ''' </summary>
    <Fact>
    Public Sub ContextMenuSetsATemporaryAlarm()
        login()
        addHighLevelLimit(True)
        Dim lRule = mRules.Single(Function(p) p.fObjGID = _Fixture.mTankGID AndAlso p.fAlertValue = 15000 AndAlso p.enableTempChangeAlertValue)
        Try
            mTank.mData.fLevel = 16000
            withTheTanksContextMenu(
                Sub(pMenu)
                    Dim lItem = item(Of ToolStripMenuItem)(mMain, "xChangeTempAlert")
                    Assert.True(lItem.Available, "no temporary alarm item")
                    click(lItem)
                End Sub)
            ' The temporary value's dialog opens on a thread of its own.
            Assert.True(waitFor(Function() Application.OpenForms.OfType(Of FMTempAlertConfig).Any, 10), "no temporary alarm dialog")
            Dim lDialog = Application.OpenForms.OfType(Of FMTempAlertConfig).First
            lDialog.Invoke(Sub()
                               item(Of CheckBox)(lDialog, "xEableTempAlert").Checked = True
                               item(Of DevComponents.Editors.IntegerInput)(lDialog, "xTempAlertValue").Value = 17000
                               click(item(Of Button)(lDialog, "xOK"))
                           End Sub)
            Assert.True(waitFor(Function() Not Application.OpenForms.OfType(Of FMTempAlertConfig).Any, 10))
            Assert.Equal(17000.0, CDbl(_Fixture.scalar("SELECT tempAlertValue FROM Alarm_Config WHERE fGID = @p0", lRule.fGID)))
            Assert.True(CBool(_Fixture.scalar("SELECT inTempAlert FROM Alarm_Config WHERE fGID = @p0", lRule.fGID)))
            lRule = mRules.Single(Function(p) p.fGID = lRule.fGID)
            Assert.False(alarmOf(lRule, 16500))
            Assert.True(alarmOf(lRule, 17000))
        Finally
            mTank.mData.fLevel = 0
            _Fixture.scalar("DELETE FROM Alarm_Config WHERE fGID = @p0", lRule.fGID)
            removeRules(mRules.Where(Function(p) p.fGID = lRule.fGID).ToArray)
        End Try
    End Sub

    ''' <summary>
    ''' The active-tank history saves the tanks that move. A tank on the Enraf simulator whose level
    ''' moves (a few mm a second) is found moving (in or out, not still); with the active-tank history
    ''' saved every 2 seconds (the data-save option, in minutes there), rows of it are saved while it
    ''' moves, and the history table opened from the ribbon for it lists them.
    ''' </summary>
    <Fact>
    Public Sub ActiveTankHistorySavesAMovingTank()
        login()
        Dim lDevices As New DeviceJobTests(_Fixture)
        Using lEnraf As New DeviceJobTests.Simulator(1, 6)
            lDevices.withLiveTank(lEnraf, 6,
                Sub(pTank)
                    Dim lTable As String = "TM_Tank_Data_History_" & pTank().mGID.ToString
                    _Fixture.createTankTables(pTank().mGID)
                    Dim lSpan = GetType(DalnoLix.TankMonitor.MyProperty).GetField("_SaveActiveDataHistoryTimeSpan", BindingFlags.Instance Or BindingFlags.NonPublic)
                    Dim lBefore = _Fixture.mTankMonitor.mProperty.mSaveActiveDataHistoryTimeSpan
                    ' The tank's flow options: the flow taken every 2 s (after the first 30 s) and
                    ' held 2 s before the tank counts as moving.
                    pTank().mConfig.mCalcFlowGap = 2
                    pTank().mConfig.flowStableSecond = 2
                    Try
                        Assert.True(waitFor(Function() pTank().getRunStatusTruly = DalnoLix.ShareModule.EnumTankWorkState.input OrElse pTank().getRunStatusTruly = DalnoLix.ShareModule.EnumTankWorkState.output, 90),
                                    "the moving tank is " & pTank().getRunStatusTruly.ToString("D"))
                        lSpan.SetValue(_Fixture.mTankMonitor.mProperty, TimeSpan.FromSeconds(2))
                        Dim lCount = Function() CInt(_Fixture.scalar("SELECT COUNT(*) FROM [" & lTable & "]"))
                        Dim lSaved As Integer = lCount()
                        Assert.True(waitFor(Function() lCount() >= lSaved + 2, 20), "no history rows of the moving tank")
                    Finally
                        lSpan.SetValue(_Fixture.mTankMonitor.mProperty, lBefore)
                    End Try
                    _Fixture.mTankMonitor.mTankView.changCurrentTank(pTank(), False)
                    Dim lRows = _Fixture.historyTableRows()
                    Assert.True(lRows.Count >= 2)
                    Assert.All(lRows, Sub(r) Assert.Equal(pTank().mGID, r.fTankGID))
                End Sub)
        End Using
    End Sub
End Class
