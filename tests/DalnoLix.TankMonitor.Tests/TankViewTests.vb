Imports System.Reflection
Imports DalnoLix.TankMonitor
Imports DevComponents.Instrumentation

''' <summary>
''' The live views of the tank monitor: the single-tank view and the multi-tank view draw the
''' tank's gauge from its main gauge's reading.
''' </summary>
<Collection("TankMonitor")>
Public Class TankViewTests
    Private ReadOnly _Fixture As TankMonitorFixture

    Public Sub New(pFixture As TankMonitorFixture)
        _Fixture = pFixture
    End Sub

    Private ReadOnly Property mTank As TankBase
        Get
            Return _Fixture.mTankMonitor.mTankFarm.getTank(_Fixture.mTankGID)
        End Get
    End Property

    ''' <summary>The main gauge reads a level and a temperature (as its protocol stores them) and ends its receive cycle.</summary>
    Private Sub readGauge(pLevel As Decimal, pTemperature As Decimal)
        Dim lGauge = mTank.mMainGauge
        lGauge.mData.fLevel = pLevel
        lGauge.mData.fTemperature = pTemperature
        lGauge.raiseEventReceiveEnd()
        Application.DoEvents()
    End Sub

    ''' <summary>Each shown scale and text, image or indicator of a gauge lies inside the gauge.</summary>
    Private Shared Sub assertLaidOutInside(pGauge As GaugeControl)
        Dim lInside = Function(pLocation As System.Drawing.PointF, pSize As System.Drawing.SizeF) pLocation.X - pSize.Width / 2 >= 0 AndAlso pLocation.X + pSize.Width / 2 <= 1.001 AndAlso
                                                                   pLocation.Y - pSize.Height / 2 >= 0 AndAlso pLocation.Y + pSize.Height / 2 <= 1.001
        For Each lScale As GaugeLinearScale In pGauge.LinearScales
            If lScale.Visible Then Assert.True(lInside(lScale.Location, lScale.Size), lScale.Name & " at " & lScale.Location.ToString)
        Next
        For Each lItem In pGauge.GaugeItems
            Dim lBox = TryCast(lItem, GaugeBoxItem)
            If lBox IsNot Nothing AndAlso lBox.Visible AndAlso Not (TypeOf lBox Is GaugeImage AndAlso CType(lBox, GaugeImage).AutoFit) Then
                Assert.True(lInside(lBox.Location, lBox.Size), lBox.Name & " at " & lBox.Location.ToString)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The views: the tank's main gauge reads 12345 mm. The single-tank view (ribbon "单罐图")
    ''' and the multi-tank view ("多罐图") show the tank's level scale with the level
    ''' bar at that value (the single-tank view also the thermometer), the name, and every shown scale
    ''' and item inside the gauge.
    ''' </summary>
    <Fact>
    Public Sub TankViewsShowTheGaugeLevelOnTheTank()
        ' The views open in the program's main window.
        _Fixture.mMainForm.Show()
        _Fixture.giveTheTankAGauge()
        readGauge(12345D, 25D)
        Dim lViews = _Fixture.mTankMonitor.mTankView
        lViews.showSingleView(mTank)
        Application.DoEvents()
        Dim lSingle = lViews.mSingleTankView
        Assert.NotNull(lSingle)
        Dim lBig As GaugeControl = item(Of GaugeControl)(item(Of UCBigTank)(lSingle, "xBigTankView1"), "xGauge")
        Assert.True(lBig.LinearScales("ScaleMain").Visible)
        Assert.Equal(12345.0, lBig.LinearScales("ScaleMain").Pointers("BarProduct").Value)
        Assert.Equal(mTank.mConfig.fHeight, CDec(lBig.LinearScales("ScaleMain").MaxValue))
        Assert.Equal(25.0, lBig.LinearScales("ScaleTem").Pointers("Pointer1").Value)
        Assert.Equal(TankMonitorFixture.mTankName, CType(lBig.GaugeItems("xLabTankName"), GaugeText).Text)
        assertLaidOutInside(lBig)

        lViews.showMultiView()
        Application.DoEvents()
        Dim lSmall As UCSmallTank = findControls(Of UCSmallTank)(lViews.mMultiTankView).First(Function(p) p.mTank IsNot Nothing AndAlso p.mTank.mGID = _Fixture.mTankGID)
        Dim lSmallGauge As GaugeControl = item(Of GaugeControl)(lSmall, "xGauge")
        Assert.Equal(12345.0, lSmallGauge.LinearScales("ScaleMain").Pointers("BarProduct").Value)
        assertLaidOutInside(lSmallGauge)
        lSingle.Close()
        lViews.mMultiTankView.Close()
    End Sub

    ''' <summary>
    ''' The views with a live tank (its Enraf gauge polled on the simulator): the multi-tank view, the
    ''' single-tank view and the table view, opened from the ribbon one after the other, show the
    ''' tank's level (the tiles also temperature and volume, the table the level's time) and follow
    ''' the moving level; the flow monitor shows the tank added to it with its level and chart.
    ''' </summary>
    <Fact>
    Public Sub ViewsShowAndFollowTheLiveLevel()
        Using lEnraf As New DeviceJobTests.Simulator(1, 6)
            Call New DeviceJobTests(_Fixture).withLiveTank(lEnraf, 6,
                Sub(pTank)
                    Dim lData = pTank().mData
                    Assert.True(waitFor(Function() lData.fLevel.HasValue AndAlso lData.fTemperature.HasValue AndAlso lData.fGSV.HasValue, 40), "no live values")
                    ' The tank's own tables, as adding it in the tank configuration creates them (the single view reads its history).
                    _Fixture.createTankTables(pTank().mGID)
                    _Fixture.loginAs("t6view", "t6view", "Admin")
                    Dim lMain = DalnoLix.TankMonitor.MyHub.mModuleMainForm
                    Dim lViews = _Fixture.mTankMonitor.mTankView
                    Dim lNear = Sub(pShown As Object, pValue As Decimal?, pName As String) Assert.True(Math.Abs(CDec(pShown) - pValue.Value) <= 10D, pName & " shows " & CStr(pShown) & ", the tank has " & CStr(pValue))

                    click(item(Of DevComponents.DotNetBar.BaseItem)(lMain, "xTMMenuMultiView"))
                    Dim lTile = findControls(Of SmallTankView)(lViews.mMultiTankView).Single(Function(p) p.mTank Is pTank())
                    Dim lShown = Function(pName As String) item(Of Control)(item(Of Control)(lTile, pName), "xShow").Text
                    Application.DoEvents()
                    lNear(lShown("xLevel"), lData.fLevel, "the tile's level")
                    lNear(lShown("xTem"), lData.fTemperature, "the tile's temperature")
                    lNear(lShown("xVolumn"), lData.fGSV, "the tile's volume")
                    Dim lLevel As String = lShown("xLevel")
                    Assert.True(waitFor(Function() lShown("xLevel") <> lLevel, 20), "the tile stays at " & lLevel)

                    lViews.changCurrentTank(pTank())
                    click(item(Of DevComponents.DotNetBar.BaseItem)(lMain, "xTMMenuSingleView"))
                    Dim lBar As GaugePointer = item(Of GaugeControl)(item(Of UCBigTank)(lViews.mSingleTankView, "xBigTankView1"), "xGauge").LinearScales("ScaleMain").Pointers("BarProduct")
                    lNear(lBar.Value, lData.fLevel, "the single view's bar")
                    Dim lBarLevel As Double = lBar.Value
                    Assert.True(waitFor(Function() lBar.Value <> lBarLevel, 20), "the bar stays at " & lBarLevel)

                    click(item(Of DevComponents.DotNetBar.BaseItem)(lMain, "xMenuTableView"))
                    Application.DoEvents()
                    Dim lRow As DataGridViewRow = item(Of DataGridView)(lViews.mTableView, "xDataGridView1").Rows.Cast(Of DataGridViewRow).Single(Function(p) CType(p.DataBoundItem, TankData).fTankGID = pTank().mGID)
                    Dim lCell = Function(pColumn As String) lRow.Cells(pColumn & "DataGridViewTextBoxColumn").FormattedValue
                    lNear(lCell("FLevel"), lData.fLevel, "the table's level")
                    lNear(lCell("FTemperature"), lData.fTemperature, "the table's temperature")
                    lNear(lCell("FTOV"), lData.fTOV, "the table's TOV")
                    Assert.IsType(Of Date)(lRow.Cells("FLevelTimeDataGridViewTextBoxColumn").Value)
                    lLevel = CStr(lCell("FLevel"))
                    Assert.True(waitFor(Function() CStr(lCell("FLevel")) <> lLevel, 20), "the table stays at " & lLevel)

                    ' The flow monitor with the tank added as an incoming one (its flow not computed yet): the
                    ' tank's tile shows the level, its chart the first point.
                    Dim lMessages As New List(Of String)
                    Using lBoxes = answerMessages(lMessages), lSelect As New FormDriver(Of DlgTankSelect)(
                        Sub(pDlg, pCount)
                            pDlg.Controls.OfType(Of ListBox).Single.SelectedItem = pTank().mTankName
                            pDlg.DialogResult = DialogResult.OK
                        End Sub)
                        click(item(Of DevComponents.DotNetBar.BaseItem)(lMain, "xTMFlowView"))
                        Dim lFlowView = Application.OpenForms.OfType(Of FrmFlowMonitor).Single
                        click(item(Of DevComponents.DotNetBar.BaseItem)(lFlowView, "xAddIn"))
                        Application.DoEvents()
                        Dim lFlowTank = findControls(Of UCTankFlowView)(lFlowView).Single
                        lNear(item(Of Control)(item(Of Control)(lFlowTank, "xLevel"), "xText").Text, lData.fLevel, "the flow monitor's level")
                        Assert.Equal(1, item(Of System.Windows.Forms.DataVisualization.Charting.Chart)(lFlowTank, "xChart").Series("Level").Points.Count)
                        lFlowView.Close()
                    End Using
                    Assert.Empty(lMessages.Where(Function(p) p.Contains("错误")))
                    lViews.mTableView.Close()
                    lViews.mSingleTankView.Close()
                    lViews.mMultiTankView.Close()
                End Sub)
        End Using
    End Sub

    ''' <summary>
    ''' With a tank that has no gauge yet (stored as the tank configuration stores it, which
    ''' restarts the module): the ribbon's tank list shows the new tank and picks it, and the
    ''' pressure view opened from the ribbon shows its tile without pressure dials.
    ''' </summary>
    <Fact>
    Public Sub NewTankWithoutGaugeIsPickedInTheRibbonAndShownInThePressureView()
        _Fixture.loginAs("t6view", "t6view", "Admin")
        Dim lName As String = "P-" & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim lGID As Guid = Guid.NewGuid
        _Fixture.addTank(lGID, lName, 12000D, 8000D)
        Dim lMessages = _Fixture.restartForTank(lGID)
        Dim lMain = DalnoLix.TankMonitor.MyHub.mModuleMainForm
        _Fixture.pickTank(lName)
        Using lBoxes = answerMessages(lMessages)
            click(item(Of DevComponents.DotNetBar.BaseItem)(lMain, "xMultiPressView"))
            Application.DoEvents()
        End Using
        Assert.Empty(lMessages)
        Dim lView = Application.OpenForms.OfType(Of FrmMultiTankPressView).Single
        Dim lTile = findControls(Of SmallTankPressView)(lView).Single(Function(p) p.mTank.mGID = lGID)
        Assert.False(item(Of GaugeControl)(lTile, "xP1").CircularScales("Scale1").Visible)
        Assert.False(item(Of GaugeControl)(lTile, "xP3").CircularScales("Scale1").Visible)
        lView.Close()
    End Sub

    Private Shared Function findControls(Of T As Control)(pParent As Control) As List(Of T)
        Dim lList As New List(Of T)
        For Each lChild As Control In pParent.Controls
            If TypeOf lChild Is T Then lList.Add(CType(lChild, T))
            lList.AddRange(findControls(Of T)(lChild))
        Next
        Return lList
    End Function
End Class
