' Binds the form's charts to data from the shared hub: live tank, group and product volumes and
' shares, daily history by tank, group and product, and alert statistics. Load fills the selector
' controls, binds the charts of the selected tab, subscribes to the tank farm heartbeat and only
' then sets _Loaded. The heartbeat, tab-change and selector handlers all check _Loaded, so nothing
' rebinds before that first binding. Heartbeats are marshalled to the UI thread before refreshData
' rebinds the current tab, and closing the form unsubscribes. Product charts are filled point by
' point rather than data-bound, so each point can carry its product's display color.
Imports DevComponents.DotNetBar
Imports DalnoLix.Entity
Imports Lorvinix.ShareModuleV200
Imports Lorvinix.DBProxyV402
'''This form is base on TankFarm and show in different Chart
'''TankMonitor, TankHistory, TankProduct, TankGroup, 

Partial Public Class FMTMChart
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Runs on every activation, not only the first, so the form is maximized again each time it
    ''' regains focus unless the global multi-view setting is on.
    ''' </summary>
    Private Sub FMTMChart_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Me.DesignMode Then Exit Sub

        If Not MyHub.mBase.mGlobalProperty.mMultiView Then
            Me.WindowState = FormWindowState.Maximized
        End If
    End Sub
    Private Sub FMTMChart_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Me.DesignMode Then Exit Sub

        ' The tank farm's event holds a delegate to this form, so without this the heartbeat would
        ' keep calling refreshData on a closed form.
        RemoveHandler MyHub.mModuleMain.mTankFarm.eHeartBeat, AddressOf tankFarmHeartBeat
    End Sub

    Private Sub FMTMChart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Me.DesignMode Then Exit Sub

        ' The selectors are filled before _Loaded is set, so SelectedIndexChanged events raised
        ' while the combo boxes are populated exit early instead of binding charts.
        Call loadSelect()
        Call bindDataSource()
        AddHandler MyHub.mModuleMain.mTankFarm.eHeartBeat, AddressOf tankFarmHeartBeat

        _Loaded = True
    End Sub

    Private Sub loadSelect()
        ' Both group combo boxes get the same group list; the first drives the live
        ' product-by-group chart, the third the group history chart.
        MyHub.mModuleMain.mTankFarm.mTankGroup.bindCombox(Me.xComboBoxGroup.ComboBoxEx)

        MyHub.mModuleMain.mTankFarm.mTankGroup.bindCombox(Me.xComboBoxGroup3.ComboBoxEx)

        MyHub.mModuleMain.mProductManager.bindComboxTree(Me.xTreeProduct, False)
    End Sub

    Private Sub bindDataSource()

        ' Only the charts on the selected tab are bound; the others are bound later by
        ' xTabControl_SelectedTabChanged when their tab is chosen.
        If Me.xTabControl.SelectedTab.Equals(Me.xTabItemReal) Then
            ' xChartTankVolume
            Me.xChartTankVolume.DataSource = MyHub.mModuleMain.mTankFarm.getTankDataList()
            Me.xChartTankVolume.DataBind()
            Call tankVolumeFindMax8Min()

            xChartGroupVolume.DataSource = MyHub.mModuleMain.mTankFarm.mTankGroup.getGroupList()
            xChartGroupVolume.DataBind()

            ' The product charts are filled by hand here, not through DataSource.
            Call bindProduct()

            xChartTankScale.DataSource = MyHub.mModuleMain.mTankFarm.getTankDataList()
            xChartTankScale.DataBind()

            xChartGroupScale.DataSource = MyHub.mModuleMain.mTankFarm.mTankGroup.getGroupList()
            xChartGroupScale.DataBind()

            Call bindProductScale()
        ElseIf Me.xTabControl.SelectedTab.Equals(Me.xTabItemHistory) Then
            'History Data
            xChartAllVolume.DataSource = MyHub.mModuleMain.mTankFarm.mTankDayCollect.getAllTankData()
            ' Whole-farm daily history; refreshData does not rebind this tab on heartbeats.
            xChartAllVolume.DataBind()
        ElseIf Me.xTabControl.SelectedTab.Equals(Me.xTabItemHistory2) Then

            '按罐
            Call bindxChartInOutBalance()

            '按组
            Call bindxChartGroupHistoryScale()

            '按产品
            Call bindxChartProductScaleHistorty()

        ElseIf Me.xTabControl.SelectedTab.Equals(Me.xTabItemAlert) Then

            ' Alert statistics are fetched anew here and again on every heartbeat while this tab
            ' is shown.
            xChartAlert.DataSource = MyHub.mModuleMain.mAlert.getHistoryStatistic()
            xChartAlert.DataBind()

        End If
    End Sub

    ''' <summary>
    ''' Centers the Y axis on the average daily volume and makes sure max and min sit at least a
    ''' tenth of the average away from it. Example: three days of 100 give average 100 and gap 10;
    ''' max 100 is raised once to 110 and min lowered once to 90, so the axis runs 90 to 110,
    ''' crossing at 100.
    ''' </summary>
    Private Sub bindxChartInOutBalance()
        Dim listData As List(Of TankDataValue) = MyHub.mModuleMain.mTankFarm.mTankDayCollect.getAllTankData()

        If (Not listData Is Nothing) AndAlso (listData.Count > 0) Then
            Dim d As Double = 0
            Dim max As Double = Double.MinValue
            Dim min As Double = Double.MaxValue
            For Each p In listData
                If p.fTOV IsNot Nothing Then
                    d += CDbl(p.fTOV.Value)
                    min = Math.Min(min, CDbl(p.fTOV.Value))
                    max = Math.Max(max, CDbl(p.fTOV.Value))
                End If
            Next

            ' Requiring a positive total also keeps gapTem positive, so both While loops end; with
            ' a zero or negative total the axis keeps its previous settings.
            If d > 0 Then


                ' The divisor is the full list count, so entries with no fTOV count as zero in the
                ' average.
                Dim Average As Double = d / listData.Count
                Dim gapTem As Double = Average / 10
                While (max - Average) < gapTem
                    max += gapTem
                End While

                While (Average - min) < gapTem
                    min -= gapTem
                End While

                Me.xChartInOutBalance.ChartAreas(0).AxisY.Crossing = Math.Round(Average)
                Me.xChartInOutBalance.ChartAreas(0).AxisY.Maximum = Math.Round(max)
                Me.xChartInOutBalance.ChartAreas(0).AxisY.Minimum = Math.Round(min)

            End If
        End If

        ' The data is bound even when the list is empty or Nothing; in that case the axis is left
        ' untouched.
        xChartInOutBalance.DataSource = listData
        xChartInOutBalance.DataBind()
    End Sub

    Private Sub tankVolumeFindMax8Min()

    End Sub

    ''' <summary>
    ''' Unlike bindDataSource, this reuses the DataSource objects already assigned to the tank and
    ''' group charts and only calls DataBind again; the history tabs are not refreshed.
    ''' </summary>
    Private Sub refreshData()
        If Me.xTabControl.SelectedTab.Equals(Me.xTabItemReal) Then
            Me.xChartTankVolume.DataBind()
            Call tankVolumeFindMax8Min()
            Me.xChartGroupVolume.DataBind()

            Call bindProduct()

            ' The product-by-group chart is only bound once a group is chosen, so it is refreshed
            ' here for the current selection.
            If Me.xComboBoxGroup.SelectedItem IsNot Nothing Then
                ' The assignment relies on the combo items being ValueObject(Of Guid); any other
                ' item type fails at run time.
                Dim lvo As Lorvinix.ShareModule.ValueObject(Of Guid) = Me.xComboBoxGroup.SelectedItem
                Call bindProductForGroup(lvo.mValue)
            End If

            Call xChartTankScale.DataBind()

            xChartGroupScale.DataBind()

            Call bindProductScale()
        ElseIf Me.xTabControl.SelectedTab.Equals(Me.xTabItemAlert) Then
            xChartAlert.DataSource = MyHub.mModuleMain.mAlert.getHistoryStatistic()
            xChartAlert.DataBind()
        ElseIf Me.xTabControl.SelectedTab.Equals(Me.xTabItemHistory) Then
        End If
    End Sub

    Private Sub bindHistoryGroup(ByVal pGroupGID As Guid)
        xChartHistoryGroup.DataSource = MyHub.mModuleMain.mTankFarm.mTankDayCollect.getGroupData(pGroupGID)
        xChartHistoryGroup.DataBind()
    End Sub

    ''' <summary>
    ''' The product is looked up by name; its color is applied to the first series only when that
    ''' series exists and a color string is set. The history is then fetched by the same name.
    ''' </summary>
    Private Sub bindHistoryProduct(ByVal pProduct As String)
        Dim b As DalnoLix.Entity.ProductEntity = MyHub.mModuleMain.mProductManager.getProductByName(pProduct)
        If b IsNot Nothing AndAlso (Not String.IsNullOrEmpty(b.fShowColor)) Then
            If Me.xChartHistoryProduct.Series.Count > 0 Then
                Me.xChartHistoryProduct.Series(0).Color = b.mShowColor
            End If
        End If
        xChartHistoryProduct.DataSource = MyHub.mModuleMain.mTankFarm.mTankDayCollect.getProductData(pProduct)
        xChartHistoryProduct.DataBind()
    End Sub

    ''' <summary>
    ''' Only groups whose history has the largest number of days become series, so every stacked
    ''' series has the same point count. Example: groups with 30, 30 and 12 days give two series,
    ''' and the 12-day group is left out.
    ''' </summary>
    Private Sub bindxChartGroupHistoryScale()
        'Gather All data of the Groups
        xChartGroupHistoryScale.Series.Clear()
        Dim listAll As New List(Of KeyValuePair(Of String, List(Of TankDataValue)))
        Dim max As Integer = 0
        For Each p As DalnoLix.Entity.TankGroupEntity In MyHub.mModuleMain.mTankFarm.mTankGroup.getGroupList()
            Dim l As List(Of TankDataValue) = MyHub.mModuleMain.mTankFarm.mTankDayCollect.getGroupData(p.fGID)
            If (Not l Is Nothing) AndAlso (l.Count > 0) Then
                listAll.Add(New KeyValuePair(Of String, List(Of TankDataValue))(p.fGroupName, l))
                max = Math.Max(max, l.Count)
            End If
        Next
        For Each p In listAll
            If p.Value.Count = max Then
                Dim sr = xChartGroupHistoryScale.Series.Add(p.Key)
                sr.ChartType = DataVisualization.Charting.SeriesChartType.StackedArea100
                sr.XValueType = DataVisualization.Charting.ChartValueType.DateTime
                sr.YValueType = DataVisualization.Charting.ChartValueType.Double

                For Each tdv In p.Value
                    ' X is the date part of the save time, so several saves on one day fall on the
                    ' same X.
                    sr.Points.AddXY(tdv.fSaveTime.Date, tdv.fTOV)
                Next
            End If
        Next

        ' The series were added directly rather than through DataBind, so the chart is invalidated
        ' to force a repaint.
        xChartGroupHistoryScale.Invalidate()
    End Sub
    ''' <summary>
    ''' Same stacking rule as the group history, keyed by product GoodsID, with each series colored
    ''' from its product.
    ''' </summary>
    Private Sub bindxChartProductScaleHistorty()
        xChartProductScaleHistorty.Series.Clear()
        Dim listAll As New List(Of KeyValuePair(Of String, List(Of TankDataValue)))
        Dim producList = MyHub.mModuleMain.mProductManager.getProductList()
        Dim max As Integer = 0
        For Each p In producList
            Dim l As List(Of TankDataValue) = MyHub.mModuleMain.mTankFarm.mTankDayCollect.getProductData(p.GoodsID)
            If (Not l Is Nothing) AndAlso (l.Count > 0) Then
                Dim pd As New KeyValuePair(Of String, List(Of TankDataValue))(p.GoodsID, l)
                listAll.Add(pd)
                max = Math.Max(max, l.Count)
            End If
        Next

        For Each p In listAll
            If p.Value.Count = max Then
                Dim sr = xChartProductScaleHistorty.Series.Add(p.Key)
                sr.ChartType = DataVisualization.Charting.SeriesChartType.StackedArea100
                sr.XValueType = DataVisualization.Charting.ChartValueType.DateTime
                sr.YValueType = DataVisualization.Charting.ChartValueType.Double

                ' The key is the GoodsID the series was built from, used here only to recover the
                ' product's color.
                Dim productEntity = producList.Find(Function(p1) p1.GoodsID = p.Key)
                If productEntity IsNot Nothing Then
                    sr.Color = productEntity.mShowColor
                End If

                For Each tdv In p.Value
                    sr.Points.AddXY(tdv.fSaveTime.Date, tdv.fTOV)
                Next
            End If
        Next

        xChartProductScaleHistorty.Invalidate()
    End Sub


    ''' <summary>
    ''' The members are blanked so the hand-added points are not governed by data-binding members.
    ''' Series1 holds each used product's volume in its own color, and Series2 holds its available
    ''' room at the same X.
    ''' </summary>
    Private Sub bindProduct()
        Dim olist As List(Of DalnoLix.Entity.ProductEntity) = MyHub.mModuleMain.mProductManager.getUsedProductList()
        xChartProduct.Series("Series1").Points.Clear()
        xChartProduct.Series("Series1").XValueMember = String.Empty
        xChartProduct.Series("Series1").YValueMembers = String.Empty

        xChartProduct.Series("Series2").Points.Clear()

        For Each p As DalnoLix.Entity.ProductEntity In olist
            Dim dp As New DataVisualization.Charting.DataPoint
            dp.SetValueXY(p.GoodsID, p.mTOV)
            dp.Color = p.mShowColor
            xChartProduct.Series("Series1").Points.Add(dp)

            Dim dp1 As New DataVisualization.Charting.DataPoint
            dp1.SetValueXY(p.GoodsID, p.mAvailableRoom)
            xChartProduct.Series("Series2").Points.Add(dp1)
        Next
    End Sub

    ''' <summary>
    ''' Same as bindProduct but with only the volume series.
    ''' </summary>
    Private Sub bindProductScale()
        Dim olist As List(Of DalnoLix.Entity.ProductEntity) = MyHub.mModuleMain.mProductManager.getUsedProductList()
        xChartProductScale.Series("Series1").Points.Clear()
        xChartProductScale.Series("Series1").XValueMember = String.Empty
        xChartProductScale.Series("Series1").YValueMembers = String.Empty

        For Each p As DalnoLix.Entity.ProductEntity In olist
            Dim dp As New DataVisualization.Charting.DataPoint
            dp.SetValueXY(p.GoodsID, p.mTOV)
            dp.Color = p.mShowColor
            xChartProductScale.Series("Series1").Points.Add(dp)
        Next
    End Sub

    ''' <summary>
    ''' Same two series as bindProduct, restricted to the products used in the given group.
    ''' </summary>
    Private Sub bindProductForGroup(ByVal pGroupGID As Guid)
        Dim olist As List(Of DalnoLix.Entity.ProductEntity) = MyHub.mModuleMain.mProductManager.getUsedProductListInGroup(pGroupGID)
        xChartGroup8Product.Series("Series1").Points.Clear()
        xChartGroup8Product.Series("Series2").Points.Clear()
        xChartGroup8Product.Series("Series1").XValueMember = String.Empty
        xChartGroup8Product.Series("Series1").YValueMembers = String.Empty

        For Each p As DalnoLix.Entity.ProductEntity In olist
            Dim dp As New DataVisualization.Charting.DataPoint
            dp.SetValueXY(p.GoodsID, p.mTOV)
            dp.Color = p.mShowColor
            xChartGroup8Product.Series("Series1").Points.Add(dp)

            Dim dp1 As New DataVisualization.Charting.DataPoint
            dp1.SetValueXY(p.GoodsID, p.mAvailableRoom)
            xChartGroup8Product.Series("Series2").Points.Add(dp1)
        Next
    End Sub

    ''' <summary>
    ''' Ignored until Load finishes. Off the UI thread, BeginInvoke queues this same method without
    ''' waiting; on the UI thread InvokeRequired is false, so that second call refreshes the charts.
    ''' </summary>
    Private Sub tankFarmHeartBeat(ByVal sender As Object, ByVal e As TankFarmHeartBeatEventArgs)
        If _Loaded Then
            If Me.InvokeRequired Then
                Dim lDelegate As New TankFarmHeartBeatEventHandler(AddressOf tankFarmHeartBeat)
                Me.BeginInvoke(lDelegate, New Object() {sender, e})
            Else
                Call refreshData()
            End If
        End If
    End Sub

    ''' <summary>
    ''' A negative index means nothing is selected. Events raised during loading are skipped by the
    ''' _Loaded check.
    ''' </summary>
    Private Sub xComboBoxGroup1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xComboBoxGroup.SelectedIndexChanged
        If Me.xComboBoxGroup.SelectedIndex < 0 Then
            Exit Sub
        End If

        If Not _Loaded Then
            Exit Sub
        End If
        Dim lvo As Lorvinix.ShareModule.ValueObject(Of Guid) = Me.xComboBoxGroup.SelectedItem
        Call bindProductForGroup(lvo.mValue)
    End Sub

    Private Sub xComboBoxGroup2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.xComboBoxGroup.SelectedIndex < 0 Then
            Exit Sub
        End If

        If Not _Loaded Then
            Exit Sub
        End If

        Dim lvo As Lorvinix.ShareModule.ValueObject(Of Guid) = Me.xComboBoxGroup.SelectedItem

    End Sub


    ''' <summary>
    ''' Each switch rebinds the newly selected tab, fetching fresh data for it.
    ''' </summary>
    Private Sub xTabControl_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles xTabControl.SelectedTabChanged
        If Not _Loaded Then
            Exit Sub
        End If

        Call bindDataSource()


    End Sub

    ''' <summary>
    ''' Rebinds the group history chart for the chosen group's Guid.
    ''' </summary>
    Private Sub xComboBoxGroup3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xComboBoxGroup3.SelectedIndexChanged
        If Not _Loaded Then
            Exit Sub
        End If

        If Me.xComboBoxGroup3.SelectedItem Is Nothing Then
            Exit Sub
        End If

        Dim lvo As Lorvinix.ShareModule.ValueObject(Of Guid) = Me.xComboBoxGroup3.SelectedItem
        Call bindHistoryGroup(lvo.mValue)
    End Sub

    ''' <summary>
    ''' The node's display text is passed on as the product name.
    ''' </summary>
    Private Sub xTreeProduct_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTreeProduct.SelectedIndexChanged
        If Not _Loaded Then
            Exit Sub
        End If

        Dim anode = Me.xTreeProduct.SelectedNode
        If anode Is Nothing Then
            Exit Sub
        End If

        Call bindHistoryProduct(anode.Text)
    End Sub
End Class
