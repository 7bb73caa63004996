' Shows the temperature profile and density profile of one or more gauges of a tank, both as grids
' and as line charts. The tank tree on the left raises selection events, and gaugeSelected
' resolves the chosen GIDs into _ShowGaugeList. Only the active tab is redrawn from that list;
' switching tabs redraws the other view from the same list. Clicking a grid row or a chart point
' puts the underlying temperature or density item into the property grid. run must be reached
' through Load or setObject, because it binds the tree events before showTree may fire the first
' selection.
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201
Imports DevComponents
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls.MultiColumnComboBox

Public Class FMDensity8TemperatureView
    Inherits MaxFormBase
    Implements Entity.IMDIChildForm


    ''' <summary>
    ''' Fixed identity of this view, handed to the tank tree's init in showTree.
    ''' </summary>
    Private _MyClassGID As Guid = New Guid("{3ACD6AA7-6311-43D2-82E6-021335B0AE0D}")
    ''' <summary>
    ''' Starts as Guid.Empty and is passed unchanged to the tree in showTree; the shown code never
    ''' assigns it.
    ''' </summary>
    Private _CurrentTankGID As Guid = Guid.Empty
    ''' <summary>
    ''' The gauge last picked in the tree. showTree auto-selects the tank's first gauge only while
    ''' this is still Guid.Empty, so it is auto-selected once.
    ''' </summary>
    Private _CurrentGaugeGID As Guid = Guid.Empty
    ''' <summary>
    ''' The gauges currently displayed, shared by the table and chart views so a tab switch can
    ''' redraw without looking the gauges up again. disposeMe sets it to Nothing.
    ''' </summary>
    Private _ShowGaugeList As New List(Of GaugeBase)
    Private _TankGID As Guid
    Private _Tank As TankBase
    Private _defaultSelected As Boolean = False

    Private Sub FMLTDPProfileView_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' When the global multi-view option is off, the form is forced back to maximized every
        ' time it is activated.
        If (MyHub.mBase.mGlobalProperty.mMultiView = False) Then
            WindowState = FormWindowState.Maximized
        End If
    End Sub

    Private Sub FMDensity8TemperatureView_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Releases the tree handlers and the gauge list when the form closes.
        Me.disposeMe()
    End Sub


    Private Sub FMLTDPProfileView_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' If setObject ran before the form loaded, _Tank is already set and kept. Otherwise the
        ' tank currently chosen in the tank view is used.
        If _Tank Is Nothing Then
            _Tank = MyHub.mModuleMain.mTankView.mCurrentTank
            _TankGID = _Tank.mGID
        End If
        run()
        ' Set only after the first run. After this point setObject re-runs the view itself instead
        ' of leaving it to Load.
        _loaded = True
    End Sub


    Private Sub showTree()
        ' Configures the tree to show and select tank objects, then builds it.
        Me.xTankTree.init(_MyClassGID, _CurrentTankGID, DalnoLix.Entity.EMObjectType.Tank, DalnoLix.Entity.EMObjectType.Tank)
        xTankTree.run()
        If _CurrentGaugeGID = Guid.Empty Then
            ' Falls back to the tank's first gauge. An empty result leaves nothing selected and
            ' the views stay empty.
            _CurrentGaugeGID = MyHub.mModuleMain.mTankFarm.getFirstGaugeGIDByTankGID(_CurrentTankGID)
            If _CurrentGaugeGID <> Guid.Empty Then
                ' Simulates a tree click so the normal tankTreeSelected path loads this gauge.
                ' This only reaches that path because run binds the tree events before calling
                ' showTree.
                xTankTree.raiseClickEvent(_CurrentGaugeGID)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles checking several objects in the tree at once; every checked GID is shown side by
    ''' side.
    ''' </summary>
    Private Sub tankTreeChecked(ByVal sender As Object, ByVal e As TankTreeMultiObjectEventArgs)
        Try
            If e.mObjectType = DalnoLix.Entity.EMObjectType.Tank Then
                ' Errors are logged rather than thrown so a bad selection cannot break the tree's
                ' event chain.
                gaugeSelected(e.mObjectGIDList)
            End If
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex)
        End Try
    End Sub

    Private Sub tankTreeSelected(ByVal sender As Object, ByVal e As TankTreeEventArgs)
        Try
            If e.mObjectType = DalnoLix.Entity.EMObjectType.Tank Then
                ' Remembers the picked GID as the current gauge before showing it alone.
                _CurrentGaugeGID = e.mObjectGID
                gaugeSelected(_CurrentGaugeGID)
            End If
        Catch ex As Exception
            ' Logged and swallowed, like tankTreeChecked.
            MyHub.mBase.mDebugLog.writerError(Me, ex)
        End Try
    End Sub


    ''' <summary>
    ''' 罐指定以后，设置对应的液位
    ''' </summary>
    ''' <param name="pGaugeGID"></param>
    ''' <remarks></remarks>
    Private Sub gaugeSelected(pGaugeGID As Guid)
        ' Wraps the single GID in a one-element list so both tree events share the list overload.
        Dim i_GaugeList As New List(Of Guid)
        i_GaugeList.Add(pGaugeGID)
        gaugeSelected(i_GaugeList)
    End Sub

    Private Sub gaugeSelected(pGaugeGIDList As List(Of Guid))
        Dim i_Gauge As GaugeBase
        Dim i_GaugeBase As GaugeBase

        ' The previous selection is discarded first. If a lookup below fails, the list keeps only
        ' the gauges resolved before it.
        _ShowGaugeList.Clear()
        For Each xGaugeGID As Guid In pGaugeGIDList
            i_Gauge = MyHub.mModuleMain.mTankFarm.getGauge(xGaugeGID)
            If i_Gauge Is Nothing Then
                ' Stops at the first GID the tank farm cannot resolve, so neither view is redrawn
                ' for this selection.
                Exit Sub
            End If
            _ShowGaugeList.Add(i_Gauge)
        Next

        For Each xItem As GaugeBase In _ShowGaugeList
            i_GaugeBase = xItem
            ' Stamps each temperature and density item with its owning gauge. The lambdas capture
            ' the shared i_GaugeBase variable, but ForEach runs them at once, so each item gets
            ' the gauge of the current loop pass.
            xItem.mData.mMultiTemperature.ForEach(Sub(p2) p2.mContextGauge = i_GaugeBase)
            xItem.mData.mMultiDensityList.ForEach(Sub(p2) p2.mContextGauge = i_GaugeBase)
        Next

        ' Only the visible tab is rebuilt; the other one is rebuilt by
        ' SuperTabControl1_SelectedTabChanged when the user switches to it.
        If Me.SuperTabControl1.SelectedTab.Equals(xTabItemTable) Then
            showTableView(_ShowGaugeList)
        ElseIf Me.SuperTabControl1.SelectedTab.Equals(xTabItemChart) Then
            showGaugeChart(_ShowGaugeList)
        End If
    End Sub

    ''' <summary>
    ''' 显示TableView
    ''' </summary>
    ''' <param name="pShowGaugeList"></param>
    ''' <remarks></remarks>
    Private Sub showTableView(pShowGaugeList As List(Of GaugeBase))

        ' Lets pending window messages be processed before the old grids are torn down and
        ' rebuilt.
        System.Windows.Forms.Application.DoEvents()

        Dim xGroupLine As Int32
        ' Iterates over a ToList snapshot because disposing a control removes it from the panel's
        ' Controls collection during the loop.
        For Each item As Control In xPanelMultiTem.Controls.Cast(Of Control).ToList()
            If TypeOf item Is SuperGrid.SuperGridControl Then
                Dim xGrid As SuperGrid.SuperGridControl = TryCast(item, SuperGrid.SuperGridControl)
                If xGrid IsNot Nothing Then
                    ' VB removes a handler by matching target and method, so a newly built
                    ' delegate detaches the one added at creation.
                    RemoveHandler xGrid.CellClick, New EventHandler(Of SuperGrid.GridCellClickEventArgs)(AddressOf cellClick)
                    RemoveHandler xGrid.RowClick, New EventHandler(Of SuperGrid.GridRowClickEventArgs)(AddressOf rowsClick)
                    xGrid.Dispose()
                End If
            End If
        Next
        ' Clears any non-grid controls left in the panel.
        xPanelMultiTem.Controls.Clear()

        For Each item As Control In xPanelMultiDensity.Controls.Cast(Of Control).ToList()
            If TypeOf item Is SuperGrid.SuperGridControl Then
                Dim xGrid As SuperGrid.SuperGridControl = TryCast(item, SuperGrid.SuperGridControl)
                If xGrid IsNot Nothing Then
                    RemoveHandler xGrid.CellClick, New EventHandler(Of SuperGrid.GridCellClickEventArgs)(AddressOf cellClick)
                    RemoveHandler xGrid.RowClick, New EventHandler(Of SuperGrid.GridRowClickEventArgs)(AddressOf rowsClick)
                    xGrid.Dispose()
                End If
            End If
        Next
        xPanelMultiDensity.Controls.Clear()

        Dim xTemGrid As SuperGrid.SuperGridControl
        Dim xIndexColumn As SuperGrid.GridColumn
        Dim xHeightColumn As SuperGrid.GridColumn
        Dim xValueColumn As SuperGrid.GridColumn
        Dim xTemSource As List(Of MultiTemperatureItem)
        Dim xDenGrid As SuperGrid.SuperGridControl
        Dim xDenIndexColumn As SuperGrid.GridColumn
        Dim xDenHeightColumn As SuperGrid.GridColumn
        Dim xDenValueColumn As SuperGrid.GridColumn
        Dim xDenSource As List(Of ServoDensityItem)

        ' With Nothing or an empty list, the panels are left empty. run relies on this to blank
        ' the table view.
        If pShowGaugeList IsNot Nothing AndAlso pShowGaugeList.Count <> 0 Then
            ' Column position of the current gauge. The temperature grid and the density grid of
            ' the same gauge share it, so they line up one above the other.
            xGroupLine = 0
            For Each xProfile As GaugeBase In pShowGaugeList
                '创建温度TableView
                xTemGrid = New SuperGrid.SuperGridControl
                With xTemGrid
                    .PrimaryGrid.Caption.Visible = True
                    ' Caption shows gauge name with its meter address in parentheses, so several
                    ' grids side by side can be told apart.
                    .PrimaryGrid.Caption.Text = xProfile.mConfig.fGaugeName & "(" & xProfile.mConfig.fMeterAddress & ")"
                    ' Only the three columns defined below are shown, whatever other properties
                    ' the item type has.
                    .PrimaryGrid.AutoGenerateColumns = False
                    xIndexColumn = New SuperGrid.GridColumn("fIndex")
                    xIndexColumn.DataPropertyName = "fIndex"
                    xIndexColumn.HeaderText = "索引"
                    xIndexColumn.Width = 60
                    xIndexColumn.FillWeight = 60
                    ' Rows are listed by descending index.
                    xIndexColumn.SortDirection = SuperGrid.SortDirection.Descending
                    .PrimaryGrid.Columns.Add(xIndexColumn)
                    xHeightColumn = New SuperGrid.GridColumn("mInstallHeight")
                    xHeightColumn.DataPropertyName = "mInstallHeight"
                    xHeightColumn.HeaderText = "安装位置"
                    .PrimaryGrid.Columns.Add(xHeightColumn)
                    xValueColumn = New SuperGrid.GridColumn("mValue")
                    xValueColumn.DataPropertyName = "mValue"
                    xValueColumn.HeaderText = "温度" & MyHub.mModuleMain.mUnitManager.getUIUnitText(DalnoLix.Contracts.Base.EMUnitClass.Temperature, "")
                    .PrimaryGrid.Columns.Add(xValueColumn)
                    .PrimaryGrid.AllowEdit = False
                    AddHandler .CellClick, New EventHandler(Of SuperGrid.GridCellClickEventArgs)(AddressOf cellClick)
                    AddHandler .RowClick, New EventHandler(Of SuperGrid.GridRowClickEventArgs)(AddressOf rowsClick)
                    ' The grid is added to the panel before its BindingContext is read at 187, so
                    ' it uses the context it gets from its parent.
                    xPanelMultiTem.Controls.Add(xTemGrid)
                    xTemSource = xProfile.mData.mMultiTemperature
                    .PrimaryGrid.DataSource = xTemSource
                    ' The Tag holds the binding manager of this source; showDataPoint reads its
                    ' Current item to find the clicked temperature point.
                    .Tag = .BindingContext(xTemSource)

                    Dim xTemAverage As Double = 0
                    ' Average throws on an empty sequence, so it is only computed when at least
                    ' one reading has a value; otherwise the footer shows 0. Example: readings
                    ' 20.1, empty, 21.4 give (20.1 + 21.4) / 2 = 20.75.
                    If xTemSource.Exists(Function(p) p.mValue.HasValue) Then
                        xTemAverage = xTemSource.Where(Function(p1) p1.mValue.HasValue) _
                                                .Average(Function(p) p.mValue.Value)
                    End If

                    ' Math.Round uses banker's rounding by default, so an average of exactly
                    ' 20.125 shows as 20.12, not 20.13.
                    xTemAverage = Math.Round(xTemAverage, 2)
                    .PrimaryGrid.Footer.Text = String.Format("平均值:{0}", xTemAverage)
                    .PrimaryGrid.Footer.Visible = True
                    .PrimaryGrid.Footer.RowHeight = 20
                    .PrimaryGrid.ShowRowHeaders = False
                    ' \ binds tighter than -, so each grid is (panel width \ gauge count) - 2
                    ' wide. Example: an 800-pixel panel and 3 gauges give widths of 264 and Left
                    ' values of 0, 264 and 528.
                    .Width = xPanelMultiTem.ClientSize.Width \ pShowGaugeList.Count - 2
                    ' Footer row height was just set to 20, so each grid is 140 pixels shorter
                    ' than the panel.
                    .Height = xPanelMultiTem.ClientSize.Height - .PrimaryGrid.Footer.RowHeight * 7
                    .Left = .Width * xGroupLine
                    .Top = 0
                End With

                '创建密度信息
                xDenGrid = New SuperGrid.SuperGridControl
                With xDenGrid
                    .PrimaryGrid.Caption.Visible = True
                    .PrimaryGrid.Caption.Text = xProfile.mConfig.fGaugeName & "(" & xProfile.mConfig.fMeterAddress & ")"
                    .PrimaryGrid.AutoGenerateColumns = False
                    ' Same layout as the temperature grid, but bound to the density items' meter
                    ' height and density value.
                    xDenIndexColumn = New SuperGrid.GridColumn("fIndex")
                    xDenIndexColumn.DataPropertyName = "fIndex"
                    xDenIndexColumn.HeaderText = "索引"
                    xDenIndexColumn.Width = 60
                    xDenIndexColumn.FillWeight = 60
                    xDenIndexColumn.SortDirection = SuperGrid.SortDirection.Descending
                    .PrimaryGrid.Columns.Add(xDenIndexColumn)
                    xDenHeightColumn = New SuperGrid.GridColumn("mMeterHeight")
                    xDenHeightColumn.DataPropertyName = "mMeterHeight"
                    xDenHeightColumn.HeaderText = "安装位置"
                    .PrimaryGrid.Columns.Add(xDenHeightColumn)
                    xDenValueColumn = New SuperGrid.GridColumn("mDensityValue")
                    xDenValueColumn.DataPropertyName = "mDensityValue"
                    xDenValueColumn.HeaderText = "密度" & MyHub.mModuleMain.mUnitManager.getUIUnitText(DalnoLix.Contracts.Base.EMUnitClass.Density, "")
                    .PrimaryGrid.Columns.Add(xDenValueColumn)
                    .PrimaryGrid.AllowEdit = False
                    ' Density grids are wired to the "2" handlers, which cast the current item to
                    ' ServoDensityItem instead of MultiTemperatureItem.
                    AddHandler .CellClick, New EventHandler(Of SuperGrid.GridCellClickEventArgs)(AddressOf cellClick2)
                    AddHandler .RowClick, New EventHandler(Of SuperGrid.GridRowClickEventArgs)(AddressOf rowsClick2)
                    xPanelMultiDensity.Controls.Add(xDenGrid)
                    xDenSource = xProfile.mData.mMultiDensityList
                    .PrimaryGrid.DataSource = xDenSource
                    ' The binding manager of the density source, read back by showDataPoint2.
                    .Tag = .BindingContext(xDenSource)

                    Dim xDenAverage As Decimal = 0
                    ' Same guard as the temperature average. Example: 850.123 and 851.456 average
                    ' to 850.7895, which rounds to 850.79.
                    If xDenSource.Exists(Function(p) p.mDensityValue.HasValue) Then
                        xDenAverage = xDenSource.Where(Function(p) p.mDensityValue.HasValue) _
                                                .Average(Function(p) p.mDensityValue.Value)
                    End If

                    xDenAverage = Math.Round(xDenAverage, 2)
                    .PrimaryGrid.Footer.Text = String.Format("平均值:{0}", xDenAverage)
                    .PrimaryGrid.Footer.Visible = True
                    .PrimaryGrid.Footer.RowHeight = 20
                    .PrimaryGrid.ShowRowHeaders = False
                    .Width = xPanelMultiDensity.ClientSize.Width \ pShowGaugeList.Count - 2
                    .Height = xPanelMultiDensity.ClientSize.Height - .PrimaryGrid.Footer.RowHeight * 7
                    .Left = .Width * xGroupLine
                    .Top = 0
                End With
                ' Moves the next gauge's pair of grids one column to the right.
                xGroupLine += 1
            Next
        End If
    End Sub

    Private Sub createTemGrid(pProfile As GaugeBase, pShowGaugeList As List(Of GaugeBase))

    End Sub

    ''' <summary>
    ''' 显示Chart
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub showGaugeChart(pGaugeList As List(Of GaugeBase))
        Dim xTemSeries As DataVisualization.Charting.Series
        Dim xDenSeries As DataVisualization.Charting.Series
        Dim xDataPoint As DataVisualization.Charting.DataPoint

        ' Series are removed before the empty-list check, so calling with Nothing (as run does)
        ' leaves both charts blank.
        xChartTem.Series.Clear()
        xChartDensity.Series.Clear()

        If pGaugeList Is Nothing OrElse pGaugeList.Count = 0 Then
            Exit Sub
        End If

        Dim xInitProperty As Boolean = True
        With xChartTem
            ' Temperature points are plotted with Y equal to the sensor index, so the Y axis runs
            ' from 0 to the tank's temperature meter count plus one. Example: 5 meters give an
            ' axis of 0 to 6, leaving a margin above the top sensor.
            xChartTem.ChartAreas("ChartArea1").AxisY.Maximum = _Tank.mData.mTemMeter.Count + 1
            xChartTem.ChartAreas("ChartArea1").AxisY.Minimum = 0
        End With

        With xChartDensity
            ' Density points are plotted at their meter height, so the Y axis spans from the
            ' bottom to the tank's current level, or to 0 when the level has no value.
            .ChartAreas("ChartArea1").AxisY.Maximum = _Tank.mData.fLevel.GetValueOrDefault(0.0D)
            .ChartAreas("ChartArea1").AxisY.Minimum = 0
        End With

        For Each xGauge As GaugeBase In pGaugeList
            ' Each gauge gets one series in each chart, named by its GID. Series names must be
            ' unique within a chart, so the same gauge listed twice would make Add fail.
            xTemSeries = xChartTem.Series.Add(xGauge.mGID.ToString())
            xDenSeries = xChartDensity.Series.Add(xGauge.mGID.ToString())
            xTemSeries.XValueType = DataVisualization.Charting.ChartValueType.Double
            xTemSeries.YValueType = DataVisualization.Charting.ChartValueType.Int32
            xTemSeries.ChartArea = "ChartArea1"
            xTemSeries.ChartType = DataVisualization.Charting.SeriesChartType.Line

            xDenSeries.XValueType = DataVisualization.Charting.ChartValueType.Double
            xDenSeries.YValueType = DataVisualization.Charting.ChartValueType.Int32
            xDenSeries.ChartArea = "ChartArea1"
            xDenSeries.ChartType = DataVisualization.Charting.SeriesChartType.Line
            ' Readings without a value are skipped, so a line joins only the sensors that
            ' reported.
            For Each xProfilePoint As MultiTemperatureItem In xGauge.mData.mMultiTemperature
                If xProfilePoint.mValue IsNot Nothing Then
                    xDataPoint = New DataVisualization.Charting.DataPoint(xTemSeries)
                    With xDataPoint
                        .MarkerBorderColor = Color.Maroon
                        .MarkerBorderWidth = 1
                        .MarkerColor = Color.Yellow
                        .MarkerSize = 5
                        .MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                        .IsValueShownAsLabel = True
                        ' The label shows the raw value followed by the current UI temperature
                        ' unit text.
                        .Label = xProfilePoint.mValue & MyHub.mModuleMain.mUnitManager.getUIUnitText(DalnoLix.Contracts.Base.EMUnitClass.Temperature, "")
                        ' X is the temperature and Y is the sensor index, so the profile reads
                        ' vertically.
                        .SetValueXY(xProfilePoint.mValue.GetValueOrDefault(0.0D), xProfilePoint.fIndex)
                        ' The item is kept on the point so a click on the chart can show it in the
                        ' property grid.
                        .Tag = xProfilePoint
                    End With

                    xTemSeries.Points.Add(xDataPoint)
                    ' xInitProperty is set once for the whole call, so only the first plotted
                    ' temperature point of the first gauge is preselected in the property grid.
                    If xInitProperty Then
                        xProperty.SelectedObject = xProfilePoint
                        xInitProperty = False
                    End If
                End If
            Next

            For Each xProfilePoint As ServoDensityItem In xGauge.mData.mMultiDensityList
                If xProfilePoint.mDensityValue IsNot Nothing Then
                    xDataPoint = New DataVisualization.Charting.DataPoint(xDenSeries)
                    With xDataPoint
                        .MarkerBorderColor = Color.Maroon
                        .MarkerBorderWidth = 1
                        .MarkerColor = Color.Yellow
                        .MarkerSize = 5
                        .MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                        .IsValueShownAsLabel = True
                        .Label = xProfilePoint.mDensityValue & MyHub.mModuleMain.mUnitManager.getUIUnitText(DalnoLix.Contracts.Base.EMUnitClass.Density, "")
                        ' X is the density and Y is the meter height; a missing height plots the
                        ' point at 0.
                        .SetValueXY(xProfilePoint.mDensityValue, xProfilePoint.mMeterHeight.GetValueOrDefault(0))
                        .Tag = xProfilePoint
                    End With
                    xDenSeries.Points.Add(xDataPoint)
                End If
            Next
        Next

        ' The HIMS marker, a vertical line with a text label, is hidden when the tank's HIMS
        ' density is missing or flagged with the exception status.
        If _Tank.mData.fHIMSDensity Is Nothing OrElse _Tank.mData.fHIMSDensityX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue) Then
            xChartDensity.Annotations("xTextHIMS").Visible = False
            xChartDensity.Annotations("xVLineHIMS").Visible = False
        Else
            xChartDensity.Annotations("xTextHIMS").Visible = True
            xChartDensity.Annotations("xVLineHIMS").Visible = True
            CType(xChartDensity.Annotations("xTextHIMS"), System.Windows.Forms.DataVisualization.Charting.TextAnnotation).Text = "HIMS密度:" + _Tank.mData.fHIMSDensityX.getValueText(DalnoLix.Contracts.Base.EMUnitClass.Density)
            ' The line sits at X equal to the HIMS density. It starts at the Y axis minimum and
            ' its Height is set to the Y axis maximum.
            xChartDensity.Annotations("xVLineHIMS").AnchorX = _Tank.mData.fHIMSDensity.Value
            xChartDensity.Annotations("xVLineHIMS").AnchorY = xChartDensity.ChartAreas("ChartArea1").AxisY.Minimum
            xChartDensity.Annotations("xVLineHIMS").Height = xChartDensity.ChartAreas("ChartArea1").AxisY.Maximum
            xChartDensity.Annotations("xTextHIMS").AnchorX = _Tank.mData.fHIMSDensity.Value
            ' The HIMS label is anchored at the top of the axis; the servo label further down is
            ' anchored at the bottom, so the two labels sit at opposite ends.
            xChartDensity.Annotations("xTextHIMS").AnchorY = xChartDensity.ChartAreas("ChartArea1").AxisY.Maximum
        End If

        ' Same show and hide rule for the servo density marker.
        If _Tank.mData.fServoDensity Is Nothing OrElse _Tank.mData.fServoDensityX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.exceptionValue) Then
            xChartDensity.Annotations("xTextServo").Visible = False
            xChartDensity.Annotations("xVLineServo").Visible = False
        Else
            xChartDensity.Annotations("xTextServo").Visible = True
            xChartDensity.Annotations("xVLineServo").Visible = True
            CType(xChartDensity.Annotations("xTextServo"), System.Windows.Forms.DataVisualization.Charting.TextAnnotation).Text = "伺服密度:" + _Tank.mData.fServoDensityX.getValueText(DalnoLix.Contracts.Base.EMUnitClass.Density)
            xChartDensity.Annotations("xVLineServo").AnchorX = _Tank.mData.fServoDensity.Value
            xChartDensity.Annotations("xVLineServo").AnchorY = xChartDensity.ChartAreas("ChartArea1").AxisY.Minimum
            xChartDensity.Annotations("xVLineServo").Height = xChartDensity.ChartAreas("ChartArea1").AxisY.Maximum
            xChartDensity.Annotations("xTextServo").AnchorX = _Tank.mData.fServoDensity.Value
            xChartDensity.Annotations("xTextServo").AnchorY = xChartDensity.ChartAreas("ChartArea1").AxisY.Minimum
        End If
    End Sub

    Private Sub xChartTem_MouseDown(sender As Object, e As MouseEventArgs) Handles xChartTem.MouseDown
        Dim xLineDataPoint As DataVisualization.Charting.DataPoint
        Dim xLineSeries As DataVisualization.Charting.Series
        Dim xHitTest As DataVisualization.Charting.HitTestResult
        ' Maps the mouse position to a chart element; only hits on a data point or its label are
        ' handled.
        xHitTest = xChartTem.HitTest(e.X, e.Y)
        If xHitTest.ChartElementType = DataVisualization.Charting.ChartElementType.DataPoint OrElse
            xHitTest.ChartElementType = DataVisualization.Charting.ChartElementType.DataPointLabel Then
            xLineSeries = xHitTest.Series
            ' PointIndex locates the hit point inside its series; its Tag is the item set in
            ' showGaugeChart.
            xLineDataPoint = xLineSeries.Points(xHitTest.PointIndex)
            If xLineDataPoint.Tag IsNot Nothing Then
                xProperty.SelectedObject = xLineDataPoint.Tag
            End If
        End If


    End Sub

    Private Sub xChartDensity_MouseDown(sender As Object, e As MouseEventArgs) Handles xChartDensity.MouseDown
        Dim xLineDataPoint As DataVisualization.Charting.DataPoint
        Dim xLineSeries As DataVisualization.Charting.Series
        Dim xHitTest As DataVisualization.Charting.HitTestResult
        ' Same hit-test logic as the temperature chart, but the Tag here holds a density item.
        xHitTest = xChartDensity.HitTest(e.X, e.Y)
        If xHitTest.ChartElementType = DataVisualization.Charting.ChartElementType.DataPoint OrElse
            xHitTest.ChartElementType = DataVisualization.Charting.ChartElementType.DataPointLabel Then
            xLineSeries = xHitTest.Series
            xLineDataPoint = xLineSeries.Points(xHitTest.PointIndex)
            If xLineDataPoint.Tag IsNot Nothing Then
                xProperty.SelectedObject = xLineDataPoint.Tag
            End If
        End If

    End Sub

    ''' <summary>
    ''' 选择温度最大最小值
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub xTemRangeManual_CheckedChanged(sender As Object, e As EventArgs) Handles xTemRangeManual.CheckedChanged
        ' The spinners and their labels are usable only while manual range is checked.
        xTemMax.Enabled = xTemRangeManual.Checked
        xTemMin.Enabled = xTemRangeManual.Checked
        xLabTemMax.Enabled = xTemRangeManual.Checked
        xLabTemMin.Enabled = xTemRangeManual.Checked

        If xTemMax.Enabled Then
            ' Seeds the spinners from the current X axis range. Setting Value raises the
            ' ValueChanged handlers, which write the same value back to the axis.
            xTemMax.Value = xChartTem.ChartAreas("ChartArea1").AxisX.Maximum
            ' The maximum can go up to 200. Its lower bound is tied to the current minimum so the
            ' range cannot be inverted.
            xTemMax.MaxValue = 200
            xTemMax.MinValue = xChartTem.ChartAreas("ChartArea1").AxisX.Minimum
            xTemMin.Value = xChartTem.ChartAreas("ChartArea1").AxisX.Minimum
            xTemMin.MinValue = -300
            xTemMin.MaxValue = xChartTem.ChartAreas("ChartArea1").AxisX.Maximum

        Else
            Dim temChartArea As DataVisualization.Charting.ChartArea
            temChartArea = xChartTem.ChartAreas("ChartArea1")
            ' Replaces the X axis with a new one that carries over only the tick marks and grid
            ' lines. This drops the manual Minimum and Maximum written by the spinners.
            Dim xAxisX = New DataVisualization.Charting.Axis(xChartTem.ChartAreas("ChartArea1"), DataVisualization.Charting.AxisName.X)
            xAxisX.MajorTickMark = temChartArea.AxisX.MajorTickMark
            xAxisX.MinorTickMark = temChartArea.AxisX.MinorTickMark
            xAxisX.MajorGrid = temChartArea.AxisX.MajorGrid
            xAxisX.MinorGrid = temChartArea.AxisX.MinorGrid
            temChartArea.AxisX = xAxisX
            temChartArea = Nothing
            ' Redraws with the restored axis.
            xChartTem.Update()
        End If


    End Sub

    ''' <summary>
    ''' 选择密度最大/最小值
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub xDensityRangeManual_CheckedChanged(sender As Object, e As EventArgs) Handles xDensityRangeManual.CheckedChanged
        xDensityMin.Enabled = xDensityRangeManual.Checked
        xDensityMax.Enabled = xDensityRangeManual.Checked
        xLabDensityMin.Enabled = xDensityRangeManual.Checked
        xLabDensityMax.Enabled = xDensityRangeManual.Checked

        If xDensityMin.Enabled Then
            xDensityMax.Value = xChartDensity.ChartAreas("ChartArea1").AxisX.Maximum
            xDensityMax.MinValue = xChartDensity.ChartAreas("ChartArea1").AxisX.Minimum
            ' The density maximum can go up to 2000 and the minimum down to 1. Each spinner's
            ' other bound is tied to the opposite end of the current range.
            xDensityMax.MaxValue = 2000
            xDensityMin.Value = xChartDensity.ChartAreas("ChartArea1").AxisX.Minimum
            xDensityMin.MinValue = 1
            xDensityMin.MaxValue = xChartDensity.ChartAreas("ChartArea1").AxisX.Maximum

        Else
            Dim xChartArea As DataVisualization.Charting.ChartArea
            xChartArea = xChartDensity.ChartAreas("ChartArea1")
            ' Same axis reset as the temperature chart: a fresh X axis keeping only tick marks and
            ' grids.
            Dim aAxisX = New DataVisualization.Charting.Axis(xChartDensity.ChartAreas("ChartArea1"), DataVisualization.Charting.AxisName.X)
            aAxisX.MajorTickMark = xChartArea.AxisX.MajorTickMark
            aAxisX.MinorTickMark = xChartArea.AxisX.MinorTickMark
            aAxisX.MajorGrid = xChartArea.AxisX.MajorGrid
            aAxisX.MinorGrid = xChartArea.AxisX.MinorGrid
            xChartArea.AxisX = aAxisX
            xChartArea = Nothing
            xChartDensity.Update()
        End If
    End Sub
    ''' <summary>
    ''' 设置温度最大值
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub xTemMax_ValueChanged(sender As Object, e As EventArgs) Handles xTemMax.ValueChanged
        ' Writes straight to the axis on every change, including the change made when manual range
        ' is switched on.
        Me.xChartTem.ChartAreas("ChartArea1").AxisX.Maximum = xTemMax.Value
    End Sub
    ''' <summary>
    ''' 设置温度最小值
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub xTemMin_ValueChanged(sender As Object, e As EventArgs) Handles xTemMin.ValueChanged
        Me.xChartTem.ChartAreas("ChartArea1").AxisX.Minimum = xTemMin.Value
    End Sub
    ''' <summary>
    ''' 设置密度最小值
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub xDensityMin_ValueChanged(sender As Object, e As EventArgs) Handles xDensityMin.ValueChanged
        Me.xChartDensity.ChartAreas("ChartArea1").AxisX.Minimum = xDensityMin.Value
    End Sub

    ''' <summary>
    ''' 设置密度最大值
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub xDensityMax_ValueChanged(sender As Object, e As EventArgs) Handles xDensityMax.ValueChanged
        Me.xChartDensity.ChartAreas("ChartArea1").AxisX.Maximum = xDensityMax.Value
    End Sub


    Private Sub SuperTabControl1_SelectedTabChanging(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangingEventArgs) Handles SuperTabControl1.SelectedTabChanging

    End Sub

    Private Sub SuperTabControl1_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles SuperTabControl1.SelectedTabChanged
        ' NewValue is checked for Nothing first; the chosen tab is then rebuilt from the stored
        ' gauge list.
        If e.NewValue IsNot Nothing AndAlso e.NewValue.Equals(xTabItemTable) Then
            showTableView(_ShowGaugeList)
        ElseIf e.NewValue IsNot Nothing AndAlso e.NewValue.Equals(xTabItemChart) Then
            showGaugeChart(_ShowGaugeList)
        End If
    End Sub

    ''' <summary>
    ''' 行号选择属性
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rowsClick(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperGrid.GridRowClickEventArgs)

        ' Both the row click and the cell click end in showDataPoint.
        showDataPoint(sender, e.GridRow)
    End Sub
    ''' <summary>
    ''' 设置单元格选中行属性
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cellClick(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperGrid.GridCellClickEventArgs)
        showDataPoint(sender, e.GridCell.GridRow)
    End Sub
    ''' <summary>
    ''' 选中行加载属性
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="pRow"></param>
    ''' <remarks></remarks>
    Private Sub showDataPoint(ByVal sender As Object, pRow As SuperGrid.GridRow)
        ' The sender is the grid that raised the click, so each gauge's grid resolves its own
        ' items.
        Dim xGrid As SuperGrid.SuperGridControl = TryCast(sender, SuperGrid.SuperGridControl)
        If xGrid IsNot Nothing Then
            ' The Tag set when the grid was built holds the binding manager of its temperature
            ' list.
            Dim xBM As BindingManagerBase = TryCast(xGrid.Tag, BindingManagerBase)
            If xBM IsNot Nothing Then
                ' TryCast gives Nothing when the current item is not a temperature item, which
                ' clears the property grid.
                Dim xDataPoint As MultiTemperatureItem = TryCast(xBM.Current, MultiTemperatureItem)
                xProperty.SelectedObject = xDataPoint
            End If
        End If
    End Sub

    ''' <summary>
    ''' 行号选择属性
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rowsClick2(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperGrid.GridRowClickEventArgs)

        ' Density counterpart of rowsClick.
        showDataPoint2(sender, e.GridRow)
    End Sub
    ''' <summary>
    ''' 设置单元格选中行属性
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cellClick2(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperGrid.GridCellClickEventArgs)
        showDataPoint2(sender, e.GridCell.GridRow)
    End Sub
    ''' <summary>
    ''' 选中行加载属性
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="pRow"></param>
    ''' <remarks></remarks>
    Private Sub showDataPoint2(ByVal sender As Object, pRow As SuperGrid.GridRow)
        Dim xGrid As SuperGrid.SuperGridControl = TryCast(sender, SuperGrid.SuperGridControl)
        If xGrid IsNot Nothing Then
            Dim xBM As BindingManagerBase = TryCast(xGrid.Tag, BindingManagerBase)
            If xBM IsNot Nothing Then
                ' Density counterpart of showDataPoint: the current item is cast to
                ' ServoDensityItem.
                Dim xDataPoint As ServoDensityItem = TryCast(xBM.Current, ServoDensityItem)
                xProperty.SelectedObject = xDataPoint
            End If
        End If
    End Sub

    ''' <summary>
    ''' 选择罐改变事件
    ''' </summary>
    ''' <param name="pObjectGID"></param>
    ''' <param name="pUserState"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function setObject(pObjectGID As System.Guid, pUserState As Object) As Lorvinix.ShareModule.SuccessFailResult Implements Entity.IMDIChildForm.setObject
        ' Stores the tank; the GID is not checked, so an unknown GID leaves _Tank as whatever
        ' getTank returns.
        _TankGID = pObjectGID
        _Tank = MyHub.mModuleMain.mTankFarm.getTank(pObjectGID)
        ' Before Load, the tank is only stored and Load runs the view; after Load, the view is
        ' rebuilt here.
        If Me.mLoaded Then
            Call Me.run()
        End If
        ' Success is returned in every case.
        Return Lorvinix.ShareModule.SuccessFailResult.mSuccessResult
    End Function

#Region "Implements IBaseEvent"

    Public Sub bindEvent()
        ' Routes tree selection and multi-check events into the gauge display.
        AddHandler xTankTree.eSelected, New TankTreeSelectedEventHandler(AddressOf tankTreeSelected)
        AddHandler xTankTree.eChecked, New TankTreeMultiObjectEventHandler(AddressOf tankTreeChecked)
    End Sub

    ''' <summary>
    ''' 解除设置绑定事件
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub breakEvent()
        ' Built delegates match the ones added in bindEvent by target and method, so this detaches
        ' them.
        RemoveHandler xTankTree.eSelected, New TankTreeSelectedEventHandler(AddressOf tankTreeSelected)
        RemoveHandler xTankTree.eChecked, New TankTreeMultiObjectEventHandler(AddressOf tankTreeChecked)
    End Sub


    Public Sub disposeMe()
        ' Unhooks the tree first so no selection event reaches the form while its list is being
        ' released.
        breakEvent()

        If _ShowGaugeList IsNot Nothing Then
            _ShowGaugeList.Clear()
            _ShowGaugeList = Nothing
        End If
    End Sub

#End Region


    ''' <summary>
    ''' 暂停
    ''' </summary>
    ''' <remarks></remarks>
    Public Property mHalt As Boolean

    Public Property mLoaded As Boolean
        Get
            ' Backed by _loaded, which Load sets after its first run. setObject reads it to decide
            ' whether to re-run.
            Return _loaded
        End Get
        Set(value As Boolean)
            _loaded = value
        End Set
    End Property

    ''' <summary>
    ''' 运行
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub run()
        ' Events are bound before showTree so the simulated click there reaches tankTreeSelected.
        bindEvent()
        ' Passing Nothing blanks both charts and both grid panels before the tree picks a gauge
        ' and fills them again.
        showGaugeChart(Nothing)
        showTableView(Nothing)
        showTree()
    End Sub


End Class
