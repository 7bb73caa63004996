' Shows the density history of one chosen tank over a time window as a grid and a chart. On load
' the window defaults to the last two days, the tank list is filled and showReport runs at once.
' showReport checks the window (over zero and at most 30 days), marks the app busy and calls
' loadData. loadData queries records by fSaveTime, sizes the grid, shows or hides the measure
' density column from the tank's config and replots four series. The grid reads cell values from
' _Lists on demand, moving the chart cursor selects the matching grid row, and a logout event
' closes the form.
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201
Imports System.Windows.Forms.DataVisualization.Charting
Imports Lorvinix.DBProxy

Public Class FMTankDensityHistory

#Region "加载"

    Private Sub FrmTankHistoryTrendView_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub FrmTankHistoryTrendView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        initControl()
        ' The two-day default sits inside the 30-day limit that showReport enforces, so the first
        ' report on open passes its checks.
        xBegin.Value = Date.Now.AddDays(-2)
        xEnd.Value = Date.Now
        TMLoadProxy.mOne.loadAllTank(xTankList.ComboBoxEx, False)
        bindField()
        _globalEvent = New GlobalEvent
        checkControl(Me, True)
        ' If no tank is selected yet, loadData shows a message and returns without querying.
        showReport()
        mBase.mAppLog.addUserLog(EMLogType.etView, mModuleMain.getExtendKey(), "查看了历史趋势图")
    End Sub

    Private Sub initControl()
        ' The level/temperature area plots level against the primary Y axis and temperature
        ' against the secondary Y axis, so each axis gets its own unit text.
        Me.xChartDensity.ChartAreas("xChartAreaDensity").AxisY.Title = "密度:" & mModuleMain.mUnitManager.getDefaultUnitText(DalnoLix.Contracts.Base.EMUnitClass.uDensity, "")
        Me.xChartDensity.ChartAreas("xChartAreaLevelTem").AxisY.Title = "液位:" & mModuleMain.mUnitManager.getDefaultUnitText(DalnoLix.Contracts.Base.EMUnitClass.uLength, "")
        Me.xChartDensity.ChartAreas("xChartAreaLevelTem").AxisY2.Title = "温度:" & mModuleMain.mUnitManager.getDefaultUnitText(DalnoLix.Contracts.Base.EMUnitClass.uTemperature, "")

    End Sub

    Private Sub bindField()

    End Sub

#End Region

#Region "加载数据"

    Private WithEvents _globalEvent As GlobalEvent
    ''' <summary>
    ''' Holds the current query result and backs both the grid cells and the row count. Each load
    ''' replaces it, and a failed load resets it to an empty list.
    ''' </summary>
    Private _Lists As List(Of History_Tank_Density)
    Private Sub loadData()
        If Me.xTankList.SelectedIndex < 0 Then
            MsgBox("请选择罐", , mBase.appTitle)
            Exit Sub
        End If
        ' The combo's SelectedValue is expected to hold the tank's Guid.
        Dim pTankGID As Guid = xTankList.ComboBoxEx.SelectedValue
        Using pTMAccess = New DADensityHistory(pTankGID)
            pTMAccess.mDBAgent.addOrder("fSaveTime", True, 0)
            ' Only records whose fSaveTime lies between the two picker values are returned.
            pTMAccess.mDBAgent.addBetweenCondition3("fSaveTime", xBegin.Value, xEnd.Value, Lorvinix.DBProxy.LogicType.And, False)
            ' If the query throws, showReport empties the grid and chart and logs the error.
            _Lists = pTMAccess.mFunctions.getListByOuterCondition()
        End Using
        ' The grid stores no values of its own here; its row count follows the list, and
        ' CellValueNeeded fills each cell from _Lists by row index.
        xDataGridView.RowCount = _Lists.Count
        Using pConfigTank = New Config_TankDBAccess
            pConfigTank.mCondition.fGID = pTankGID
            ' If the tank has no config row, the measure density column keeps whatever visibility
            ' the previous tank left it with.
            Dim pConfig As DalnoLix.Entity.Config_Tank = pConfigTank.mFunctions.getOneByKey("")
            If pConfig IsNot Nothing Then
                If pConfig.mEnableMixDensity Then
                    fMeasureDensityDataGridViewTextBoxColumn.Visible = True
                    fMeasureDensityDataGridViewTextBoxColumn.HeaderText = "混合修正密度"
                Else
                    fMeasureDensityDataGridViewTextBoxColumn.Visible = False
                End If
            End If
        End Using
        With Me.xChartDensity
            ' Series are cleared before replotting so that switching tanks or windows does not
            ' stack old points under new ones.
            .Series("xSeriesLevel").Points.Clear()
            .Series("xSeriesTem").Points.Clear()
            .Series("xSeriesHims").Points.Clear()
            .Series("xSeriesServo").Points.Clear()
            ' Each record adds one point to each of the four series, with save time on the X axis.
            For Each pItem In _Lists
                .Series("xSeriesLevel").Points.AddXY(pItem.fSaveTime, pItem.fLevel)
                .Series("xSeriesTem").Points.AddXY(pItem.fSaveTime, pItem.fTem)
                .Series("xSeriesHims").Points.AddXY(pItem.fSaveTime, pItem.fHims)
                .Series("xSeriesServo").Points.AddXY(pItem.fSaveTime, pItem.fServoAvg)
            Next
            test()
        End With
    End Sub

    Private Sub test()

    End Sub
    ''' <summary>
    ''' Upper bound on points kept by filterData.
    ''' </summary>
    Private _TemDataCount As Integer = 1000

    ''' <summary>
    ''' Thins a list sorted by mTime into at most _TemDataCount equal time buckets, keeping the
    ''' first record of each non-empty bucket. Example: 5000 records spanning 10000 seconds give
    ''' 10-second buckets, so a record at begin+3s is kept and one at begin+7s is skipped. When the
    ''' first and last times are equal, the period is zero and the loop ends at once.
    ''' </summary>
    Private Function filterData(ByVal pTable As List(Of HistoryTrendData)) As List(Of HistoryTrendData)
        Me._TemDataCount = 1000
        Dim pResult As New List(Of HistoryTrendData)
        If pTable.Count <= _TemDataCount Then
            '数据没有超出上限则直接返回
            Return pTable
        Else
            Dim pBegin As DateTime = pTable(0).mTime
            Dim pEnd As DateTime = pTable(pTable.Count - 1).mTime
            Dim pTs As TimeSpan = pEnd.Subtract(pBegin)
            Dim pPeriodSeconds As Double = pTs.TotalSeconds / _TemDataCount
            Dim i As Integer = 0
            Dim pLeft As DateTime = pBegin
            Dim pRight As DateTime = pLeft.AddSeconds(pPeriodSeconds)
            Dim pWrite As Boolean = False
            ' Buckets advance until the left edge reaches the last record's time. Because i stays
            ' below Count-1, the final record is never added.
            Do While i < pTable.Count - 1 AndAlso pTable.Count > _TemDataCount AndAlso pLeft < pTable(pTable.Count - 1).mTime
                ' Walks i through the records in the current bucket; pWrite lets only the first of
                ' them into the result.
                While i < pTable.Count - 1 AndAlso pTable(i).mTime >= pLeft AndAlso pTable(i).mTime < pRight
                    If Not pWrite Then
                        pWrite = True
                        pResult.Add(pTable(i))
                    End If
                    i += 1
                End While

                pLeft = pRight
                pRight = pLeft.AddSeconds(pPeriodSeconds)
                pWrite = False
            Loop
            Return pResult
        End If
    End Function
#End Region

#Region "控件属性"

    Private Sub checkControl(ByVal sender As Object, ByVal pIsChanged As Boolean)

    End Sub

    Private Delegate Sub _globalEvent_globalStatusChangeCaller(ByVal sender As Object, ByVal e As GlobalStatusChangedEventArgs)

    ''' <summary>
    ''' The event may arrive on another thread, so the handler re-posts itself to the UI thread with
    ''' BeginInvoke. The form closes only on a logout event after the user is no longer logged in.
    ''' </summary>
    Private Sub _globalEvent_globalStatusChange(ByVal sender As Object, ByVal e As GlobalStatusChangedEventArgs) Handles _globalEvent.globalStatusChange
        If Me.InvokeRequired Then
            Me.BeginInvoke(New _globalEvent_globalStatusChangeCaller(AddressOf _globalEvent_globalStatusChange), sender, e)
        Else
            If e.mGlobalStatus = GlobalStatuChangedEmum.logout Then
                If Not mBase.mUserManager.isLogin Then
                    Me.Close()
                End If
            End If
        End If
    End Sub
    Private Sub xClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Keeps the window longer than zero and at most 30 days by moving the begin value. Example: if
    ''' the end is set before the begin, the begin becomes the end minus one day.
    ''' </summary>
    Private Sub xEnd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim pTs As TimeSpan = Me.xEnd.Value.Subtract(xBegin.Value)
        If pTs.TotalDays <= 0 Then
            xBegin.Value = xEnd.Value.AddDays(-1)
        Else
            If Math.Abs(pTs.TotalDays) > 30 Then
                xBegin.Value = xEnd.Value.AddDays(-30)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of xEnd_ValueChanged that moves the end value instead.
    ''' </summary>
    Private Sub xBegin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim pTs As TimeSpan = Me.xEnd.Value.Subtract(xBegin.Value)
        If pTs.TotalDays <= 0 Then
            xEnd.Value = xBegin.Value.AddDays(1)
        Else
            If Math.Abs(pTs.TotalDays) > 30 Then
                xEnd.Value = xBegin.Value.AddDays(30)
            End If
        End If
    End Sub

    Private Sub xTankList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        checkControl(Me, True)
    End Sub

    Private Sub xView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xView.Click
        showReport()
    End Sub

    ''' <summary>
    ''' Repeats the range checks because the pickers can still hold an invalid window when the
    ''' button is pressed.
    ''' </summary>
    Private Sub showReport()
        Dim pTs As TimeSpan = Me.xEnd.Value.Subtract(xBegin.Value)
        If pTs.TotalDays <= 0 Then
            MsgBox("结束时间必须晚于开始时间，请重新设置时间", , mBase.appTitle)
            Exit Sub
        ElseIf Math.Abs(pTs.TotalDays) > 30 Then
            MsgBox("历史趋势图总时间不能大于30天。", , mBase.appTitle)
            Exit Sub
        End If
        ' The busy state is cleared in Finally, so it ends even when loadData throws.
        mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.bBusying, "正在显示报表...")
        Try
            loadData()
        Catch ex As Exception
            ' On failure the list, grid and chart are all emptied so no stale data from an earlier
            ' load remains.
            _Lists = New List(Of History_Tank_Density)
            xDataGridView.RowCount = 0
            For Each pSeries As Series In Me.xChartDensity.Series
                pSeries.Points.Clear()
            Next
            mBase.mDebugLog.writerError(Me, ex, "FMTankDensityHistory.xLoad_Click")
        Finally
            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.bOver, "打开报表")
        End Try
        checkControl(Me, True)
    End Sub

    Private Sub xClose_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Columns S1 to S10 map to mInnerExtend entries 0 to 9. Measure density is supplied only while
    ''' that column is visible.
    ''' </summary>
    Private Sub xDataGridView_CellValueNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles xDataGridView.CellValueNeeded
        If _Lists Is Nothing Then
            Exit Sub
        End If
        If e.RowIndex < 0 OrElse e.RowIndex >= _Lists.Count Then
            Exit Sub
        End If
        With _Lists
            If e.ColumnIndex = xColumnS1.Index Then
                e.Value = _Lists(e.RowIndex).mInnerExtend(0).mDensityValue
            ElseIf e.ColumnIndex = xColumnS2.Index Then
                e.Value = _Lists(e.RowIndex).mInnerExtend(1).mDensityValue
            ElseIf e.ColumnIndex = xColumnS3.Index Then
                e.Value = _Lists(e.RowIndex).mInnerExtend(2).mDensityValue
            ElseIf e.ColumnIndex = xColumnS4.Index Then
                e.Value = _Lists(e.RowIndex).mInnerExtend(3).mDensityValue
            ElseIf e.ColumnIndex = xColumnS5.Index Then
                e.Value = _Lists(e.RowIndex).mInnerExtend(4).mDensityValue
            ElseIf e.ColumnIndex = xColumnS6.Index Then
                e.Value = _Lists(e.RowIndex).mInnerExtend(5).mDensityValue
            ElseIf e.ColumnIndex = xColumnS7.Index Then
                e.Value = _Lists(e.RowIndex).mInnerExtend(6).mDensityValue
            ElseIf e.ColumnIndex = xColumns8.Index Then
                e.Value = _Lists(e.RowIndex).mInnerExtend(7).mDensityValue
            ElseIf e.ColumnIndex = xColumnS9.Index Then
                e.Value = _Lists(e.RowIndex).mInnerExtend(8).mDensityValue
            ElseIf e.ColumnIndex = xColumnS10.Index Then
                e.Value = _Lists(e.RowIndex).mInnerExtend(9).mDensityValue
            ElseIf e.ColumnIndex = FHimsDataGridViewTextBoxColumn.Index Then
                e.Value = _Lists(e.RowIndex).fHims
            ElseIf e.ColumnIndex = FLevelDataGridViewTextBoxColumn.Index Then
                e.Value = _Lists(e.RowIndex).fLevel
            ElseIf e.ColumnIndex = FSaveFlagDataGridViewTextBoxColumn.Index Then
                e.Value = _Lists(e.RowIndex).fSaveFlag
            ElseIf e.ColumnIndex = FSaveTimeDataGridViewTextBoxColumn.Index Then
                e.Value = _Lists(e.RowIndex).fSaveTime
            ElseIf e.ColumnIndex = FServoAvgDataGridViewTextBoxColumn.Index Then
                e.Value = _Lists(e.RowIndex).fServoAvg
            ElseIf e.ColumnIndex = FObsDensityDataGridViewTextBoxColumn.Index Then
                e.Value = _Lists(e.RowIndex).fObsDensity
            ElseIf e.ColumnIndex = FObsTemDataGridViewTextBoxColumn.Index Then
                e.Value = _Lists(e.RowIndex).fObsTem
            ElseIf e.ColumnIndex = FRefDensityDataGridViewTextBoxColumn.Index Then
                e.Value = _Lists(e.RowIndex).fRefDensity
            ElseIf e.ColumnIndex = fMeasureDensityDataGridViewTextBoxColumn.Index Then
                If fMeasureDensityDataGridViewTextBoxColumn.Visible Then
                    e.Value = _Lists(e.RowIndex).fMeasureDensity
                End If
            End If
        End With

    End Sub

    Private Sub xChartDensity_CursorPositionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataVisualization.Charting.CursorEventArgs) Handles xChartDensity.CursorPositionChanged
        ' Moves fired with an infinite or NaN cursor position are skipped, and so are grids with
        ' fewer than 10 rows.
        If xDataGridView.Rows.Count >= 10 AndAlso Not Double.IsInfinity(e.NewPosition) AndAlso Not Double.IsNaN(e.NewPosition) Then
            ' The chart X values are DateTimes, so the cursor position is an OLE Automation date
            ' and is converted back.
            Dim pDateTime As DateTime = DateTime.FromOADate(e.NewPosition)
            searchRow(pDateTime)
        End If
    End Sub

    ''' <summary>
    ''' Binary search over grid rows, assuming they are sorted by save time ascending. It halves
    ''' [pMin, pMax] using compareRow until a middle row brackets the time or the range is at most
    ''' one row wide, then selects pMin. Example with 100 rows: the first probe is row 49; a -1
    ''' result makes pMax 48 and the next probe row 24.
    ''' </summary>
    Private Sub searchRow(ByVal pDatetime As DateTime)
        Dim pMin As Integer = 0
        Dim pMax As Integer = Me.xDataGridView.Rows.Count - 1
        Dim pMatchIndex As Integer
        Dim pFind As Boolean = False
        Dim pCompareResult As Integer
        Do
            If (pMax - pMin) <= 1 Then
                pCompareResult = 0
                pMatchIndex = pMin
            Else
                ' With pMax-pMin at least 2, the midpoint is at most pMax-1, so compareRow can
                ' safely read the next row.
                pMatchIndex = (pMax - pMin) \ 2 + pMin
                pCompareResult = compareRow(pMatchIndex, pDatetime)
            End If
            If (pCompareResult = 0) Then
                ' Scrolls the matched row to the top and makes it the only selection.
                Me.xDataGridView.FirstDisplayedCell = Me.xDataGridView.Rows(pMatchIndex).Cells(0)
                Me.xDataGridView.ClearSelection()
                Me.xDataGridView.Rows(pMatchIndex).Selected = True
                pFind = True
            ElseIf (pCompareResult < 0) Then
                pMax = pMatchIndex - 1
            Else
                pMin = pMatchIndex + 1
            End If
        Loop While Not pFind
    End Sub

    ''' <summary>
    ''' Returns 0 when the time falls between this row's save time and the next row's (inclusive),
    ''' -1 when it is earlier and 1 when it is later. Times are read back through the grid cells,
    ''' which CellValueNeeded fills from _Lists.
    ''' </summary>
    Private Function compareRow(ByVal pMatchIndex As Integer, ByVal pDatetime As DateTime) As Integer
        Dim pMatchRow As DataGridViewRow = Me.xDataGridView.Rows(pMatchIndex)
        Dim pTime1 As DateTime = CDate(pMatchRow.Cells("FSaveTimeDataGridViewTextBoxColumn").Value)
        Dim pTime2 As DateTime = CDate(xDataGridView.Rows(pMatchRow.Index + 1).Cells("FSaveTimeDataGridViewTextBoxColumn").Value)
        If pTime1 <= pDatetime AndAlso pDatetime <= pTime2 Then
            Return 0
        ElseIf pDatetime < pTime1 Then
            Return -1
        Else
            Return 1
        End If
    End Function

#End Region

#Region "导出数据"
    Private Sub xExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xExport.Click
        ' The dialog receives the grid itself and is disposed once its modal run ends.
        Dim pDlg As DlgDataGridExport = New DlgDataGridExport()
        pDlg.mDataGridView = xDataGridView
        pDlg.ShowDialog()
        pDlg.Dispose()
    End Sub
#End Region
End Class
