' Shows one tank in a maximized form: a tree for picking the tank, three tank sub-views, grids for
' servo density and multipoint temperature, and three trend charts for level, temperature and a
' user-chosen numeric field. Setting mTank detaches the old tank, runs init once, hands the tank
' to the sub-views and, once the form has loaded, calls run. run fills the field list, hooks
' events, binds the tree and bars, loads one hour of history into the charts and starts the chart
' timer. Each timer tick calls showDiagram, which appends a snapshot of the tank's data to
' _TempHistory and the charts. _TempHistory is shared by these paths under _RWLockTempHistory, and
' disposeMe on close stops the timer, detaches events and empties the queue.
Imports DalnoLix.Entity.EnumTankMonitor
Imports System.Windows.Forms.DataVisualization.Charting
Imports DevComponents.DotNetBar
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201
Imports System.Threading

''' <summary>
''' 描述单个罐，并绑定到数据。
''' </summary>
''' <remarks></remarks>
Public Class FMSingleTankView
    Inherits MaxFormBase
    Implements ITankContainer
    Implements DalnoLix.Entity.IFormRun

#Region "属性"
    ''' <summary>
    ''' Set True only after the Load handler has filled the tank tree. It gates run in the mTank
    ''' setter and the tree selection handler, and mLoaded exposes it.
    ''' </summary>
    Private _Load As Boolean = False
    ''' <summary>
    ''' These are WithEvents fields, so assigning them attaches the Handles methods below and
    ''' setting them to Nothing detaches them.
    ''' </summary>
    Private WithEvents _GlobalEvent As GlobalEvent
    Private WithEvents _MyEvent As MyEvent
    Private _Tank As TankBase
    ''' <summary>
    ''' Rolling history of snapshots, oldest at the head. The head's save time is the start of every
    ''' chart's X axis.
    ''' </summary>
    Private _TempHistory As Queue(Of TankHistoryData)
    ''' <summary>
    ''' Guards _TempHistory. initChart and disposeMe take the write lock, initUDChartSecond takes a
    ''' read lock, and showDiagram takes an upgradeable lock so it can append and trim.
    ''' </summary>
    Private _RWLockTempHistory As ReaderWriterLockSlim = New ReaderWriterLockSlim

    ''' <summary>
    ''' The setter detaches the old tank, initialises once, passes the tank to each sub-view and
    ''' reruns run when the form is loaded.
    ''' </summary>
    Public Property mTank As TankBase Implements ITankContainer.mTank
        Get
            Return _Tank
        End Get
        Set(value As TankBase)
            ' Handlers are removed before the field changes, because breakEvent removes them from
            ' whatever _Tank holds at that moment.
            If _Tank IsNot Nothing Then
                breakEvent()
            End If
            _Tank = value
            ' init sets _init at its end, so it runs at most once however often the tank changes.
            If Not _init Then
                init()
            End If

            ' Each sub-view is hidden while it takes the new tank, and all three are made visible
            ' again at the end of the setter.
            If xBigTankView1 IsNot Nothing Then
                xBigTankView1.Visible = False
                xBigTankView1.mTank = _Tank
            End If
            If xTankStatusView1 IsNot Nothing Then
                xTankStatusView1.Visible = False
                xTankStatusView1.mTank = _Tank
            End If
            If xTankDataView1 IsNot Nothing Then
                xTankDataView1.Visible = False
                xTankDataView1.mTank = _Tank
            End If
            ' run is called here only after Load has finished. Before that, this setter does not
            ' hook events, bind the tree or load the charts.
            If mLoaded Then
                run()
            End If

            xBigTankView1.Visible = True
            xTankStatusView1.Visible = True
            xTankDataView1.Visible = True
        End Set
    End Property

    ''' <summary>
    ''' Selects the tree node keyed by the tank GID and sets bar visibility from the tank's gauge
    ''' configuration.
    ''' </summary>
    Private Sub bindTank()
        Dim lNodes As DevComponents.AdvTree.Node() = xTreeTank.Nodes.Find(mTank.mGID.ToString, True)
        If lNodes IsNot Nothing AndAlso lNodes.Length > 0 Then
            ' Tag False makes the tree's selection handler ignore this programmatic selection, so
            ' it does not set mTank again. Tag is restored to True afterwards.
            xTreeTank.Tag = False
            xTreeTank.SelectedNode = lNodes(0)
        End If
        xTreeTank.Tag = True

        ' With no main gauge, a message is shown and the method returns before the bars and the
        ' outer-extend view are updated.
        If mTank.mMainGauge Is Nothing Then
            MsgBox("当前罐未配置关联仪表信息，无法显示相关仪表信息。", MsgBoxStyle.OkOnly, MyHub.mBase.appTitle)
            Exit Sub
        Else
            ' The servo density bar is hidden first and shown only when the tank has the SERVO
            ' density measure type.
            xBarServoDensity.Visible = False
            If mTank.haveDensityMeasureType(EMDensityMeasureType.SERVO) Then
                xBarServoDensity.Visible = True
                xBarServoDensity.ReDock()
            End If

            If mTank.mMainGauge.mConfig IsNot Nothing Then
                ' For Enraf protocols, the multi-temperature bar is shown only when the gauge
                ' config says MultiPoint. For any other protocol it is always shown, and it is
                ' hidden when the gauge has no config.
                If TypeOf mTank.mMainGauge.mContextProtocol Is ProtocolEnraf Then
                    If mTank.mMainGauge.mConfig.fTemMeasureType = EnumTemMeasureType.MultiPoint Then
                        xBarMultiTem.Visible = True
                        xBarMultiTem.RecalcLayout()
                    Else
                        xBarMultiTem.Visible = False
                    End If
                Else
                    xBarMultiTem.Visible = True
                    xBarMultiTem.RecalcLayout()
                End If
            Else
                xBarMultiTem.Visible = False
            End If
        End If

        ' Binds the extension object of the tank's data to the outer-extend editor.
        xEntityOuterExtend.setObject(mTank.mData.mOuterExtend)
    End Sub

#End Region

#Region "窗体事件"
    ''' <summary>
    ''' 第一次显示自动调整大小，否则会出现拉不动或超出边界情况
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FrmSingleTankView_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        WindowState = FormWindowState.Maximized
    End Sub

    Private Sub FrmSingleTankView_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
    End Sub

    Private Sub FMSingleTankView_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closing the form releases timers, events, history and sub-views through disposeMe.
        disposeMe()
    End Sub

    Private Sub FrmSingleTankView_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' The tree is filled before _Load is set, so selection events raised while it fills are
        ' ignored by xCmbTank_SelectedIndexChanged.
        loadTankList()
        _Load = True
    End Sub

    Private Sub loadTankList()
        MyHub.mModuleMain.mTankFarm.mTankGroup.bindComboxTree(xTreeTank, False, False, "")
    End Sub
    ''' <summary>
    ''' Fills the chart-field combo from TankData properties found by reflection. A property
    ''' qualifies if it is readable and carries both ExportData and ATImportData attributes, its
    ''' ATImportData does not disable range control, and its ExportData is NUMBER with mShowDiagram
    ''' set.
    ''' </summary>
    Private Sub loadSelect()
        ' Clearing first means each call to run rebuilds the list instead of appending to it.
        xCmbDataField.Items.Clear()
        Dim lDefaultIndex As Integer = -1

        Dim lTypeTank As Type = GetType(TankData)
        Dim lR As Integer
        Dim lProperties As System.Reflection.PropertyInfo() = lTypeTank.GetProperties
        Dim lList As New List(Of Lorvinix.ShareModule.ValueObject)

        If lProperties.Length <> 0 Then
            For Each lPI As System.Reflection.PropertyInfo In lProperties
                If lPI.CanRead AndAlso lPI.IsDefined(GetType(DalnoLix.Entity.ExportDataAttribute), True) AndAlso lPI.IsDefined(GetType(DalnoLix.Entity.ATImportDataAttribute), True) Then
                    Dim lAT As DalnoLix.Entity.ATImportDataAttribute = CType(Attribute.GetCustomAttribute(lPI, GetType(DalnoLix.Entity.ATImportDataAttribute)), DalnoLix.Entity.ATImportDataAttribute)
                    If lAT.mDisableRangeControl Then Continue For
                    Dim lDia As DalnoLix.Entity.ExportDataAttribute = Attribute.GetCustomAttribute(lPI, GetType(DalnoLix.Entity.ExportDataAttribute))
                    If lDia IsNot Nothing AndAlso lDia.mEMDataType = DalnoLix.Entity.EMExportDataAttribute.NUMBER AndAlso lDia.mShowDiagram Then
                        ' Each item shows the attribute's text and holds the property name, which
                        ' getData and the range lookup use later.
                        lR = xCmbDataField.Items.Add(New Lorvinix.ShareModule.ValueObject(lDia.mText, lPI.Name))
                        ' The name comparison ignores case, so "fmeasuredensity" also becomes the
                        ' default.
                        If String.Compare(lPI.Name, "fMeasureDensity", True) = 0 Then
                            lDefaultIndex = lR
                        End If
                    End If
                End If
            Next

            xCmbDataField.DisplayMember = "text"
            xCmbDataField.ValueMember = "theValue"

            If xCmbDataField.Items.Count > 0 Then
                ' fMeasureDensity is preselected when present, otherwise the last item. Setting
                ' SelectedIndex raises SelectedIndexChanged, which redraws the user chart once the
                ' form has loaded.
                If lDefaultIndex >= 0 Then
                    xCmbDataField.SelectedIndex = lDefaultIndex
                Else
                    xCmbDataField.SelectedIndex = xCmbDataField.Items.Count - 1
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread, using a blocking Invoke when called from elsewhere. It sets the axis
    ''' ranges, replaces the history with the last hour from the database, and replots all three
    ''' charts.
    ''' </summary>
    Private Sub initChart()
        If MyHub.mModuleMain.mIsHalt Then Exit Sub
        If Me.InvokeRequired Then
            Dim lDelegate As New Action(AddressOf initChart)
            Me.Invoke(lDelegate)
            Exit Sub
        End If

        xBarChart.SelectedDockContainerItem = xDockContainerItemBaseChart

        xChartLevel.ChartAreas(0).AxisY.Minimum = 0
        ' The level axis is never shorter than 10000. A tank height of 8000 gives a maximum of
        ' 10000, and a height of 12000 gives 12000.
        xChartLevel.ChartAreas(0).AxisY.Maximum = Math.Max(10000D, _Tank.mConfig.fHeight)

        xChartTem.ChartAreas(0).AxisY.Minimum = _Tank.mConfig.fMinTemperature
        xChartTem.ChartAreas(0).AxisY.Maximum = _Tank.mConfig.fMaxTemperature

        initUDChart()

        ' disposeMe sets the lock to Nothing, so a new lock is created here if needed.
        If _RWLockTempHistory Is Nothing Then _RWLockTempHistory = New ReaderWriterLockSlim
        _RWLockTempHistory.EnterWriteLock()
        Try
            ' Old snapshots are disposed one by one before the queue is replaced.
            If _TempHistory IsNot Nothing Then
                Dim lItem As TankHistoryData
                While _TempHistory.Count > 0
                    lItem = _TempHistory.Dequeue
                    If lItem IsNot Nothing Then lItem.Dispose()
                End While
                _TempHistory.Clear()
            End If
            ' The Using block disposes the database access object as soon as the hour's list is
            ' loaded.
            Using lDBA As New TankHistoryDataDBAccess(_Tank.mGID)
                _TempHistory = New Queue(Of TankHistoryData)(lDBA.loadOneHourList)
            End Using
        Finally
            _RWLockTempHistory.ExitWriteLock()
        End Try

        _RWLockTempHistory.EnterReadLock()
        Try
            If _TempHistory.Count > 0 Then
                Dim lBegin As TankHistoryData = _TempHistory.ElementAtOrDefault(0)
                Dim lEnd As TankHistoryData = _TempHistory.ElementAtOrDefault(_TempHistory.Count - 1)
                xChartLevel.Series("Series1").Points.Clear()
                xChartTem.Series("Series1").Points.Clear()
                xChartUser.Series("Series1").Points.Clear()
                ' Item 0 only fixes the X-axis start, and plotting begins at index 1. With
                ' pNotRefresh True, the charts are invalidated once after the loop rather than
                ' once per point.
                For lii As Integer = 1 To _TempHistory.Count - 1
                    addChartData(lBegin, _TempHistory(lii), True)
                Next
                xChartLevel.Invalidate()
                xChartTem.Invalidate()
                xChartUser.Invalidate()
            End If
        Finally
            _RWLockTempHistory.ExitReadLock()
        End Try
    End Sub

    ''' <summary>
    ''' Called on each timer tick. It does nothing while the module is halted, the chart toggle is
    ''' off or this form is halted.
    ''' </summary>
    Private Sub showDiagram()
        If MyHub.mModuleMain.mIsHalt Or Not _showChart Then Exit Sub
        If mHalt Then Exit Sub
        If Me.InvokeRequired Then
            Dim lDelegate As New Action(AddressOf showDiagram)
            Me.Invoke(lDelegate)
            Exit Sub
        End If

        ' An upgradeable read lock lets this method read the queue and enter the write lock for
        ' the short enqueue and trim steps without releasing its hold.
        _RWLockTempHistory.EnterUpgradeableReadLock()
        Try
            ' Takes a snapshot of the tank's current data, so later changes to the tank do not
            ' alter points already queued.
            Dim lNewItem As TankHistoryData = TankHistoryData.cloneFromTankData(_Tank.mData)
            _RWLockTempHistory.EnterWriteLock()
            Try
                _TempHistory.Enqueue(lNewItem)
            Finally
                _RWLockTempHistory.ExitWriteLock()
            End Try
            Dim lBegin As TankHistoryData = _TempHistory.Peek
            ' With only one entry there is no span to plot. Exit Sub inside Try still runs
            ' Finally, which releases the lock.
            If _TempHistory.Count <= 1 Then Exit Sub

            Dim lSeriesL As DataVisualization.Charting.Series = xChartLevel.Series("Series1")
            Dim lSeriesT As DataVisualization.Charting.Series = xChartTem.Series("Series1")
            Dim lSeriesU As DataVisualization.Charting.Series = xChartUser.Series("Series1")
            ' Trimming starts only after 100 entries. Entries older than 20 minutes are dequeued
            ' until the head is recent or 100 remain. For example, 130 entries whose first 40 are
            ' stale stop at 100, leaving 10 stale entries.
            If _TempHistory.Count > 100 Then
                _RWLockTempHistory.EnterWriteLock()
                Try
                    Do While lBegin.fSaveTime < Date.Now.AddMinutes(-20)
                        _TempHistory.Dequeue()
                        lBegin = _TempHistory.ElementAtOrDefault(0)
                        If _TempHistory.Count <= 100 Then Exit Do
                    Loop
                Finally
                    _RWLockTempHistory.ExitWriteLock()
                End Try
                ' Each series then drops leading points older than the new head, but only while it
                ' still holds more than 100 points.
                Dim lOA As Double = lBegin.fSaveTime.ToOADate
                While lSeriesL.Points.Count > 100
                    If lSeriesL.Points(0).XValue < lOA Then
                        lSeriesL.Points.RemoveAt(0)
                    Else
                        Exit While
                    End If
                End While
                While lSeriesT.Points.Count > 100
                    If lSeriesT.Points(0).XValue < lOA Then
                        lSeriesT.Points.RemoveAt(0)
                    Else
                        Exit While
                    End If
                End While
                While lSeriesU.Points.Count > 100
                    If lSeriesU.Points(0).XValue < lOA Then
                        lSeriesU.Points.RemoveAt(0)
                    Else
                        Exit While
                    End If
                End While
            End If

            ' The new snapshot is plotted with the trimmed head as the X-axis start.
            addChartData(lBegin, lNewItem)
        Finally
            _RWLockTempHistory.ExitUpgradeableReadLock()
        End Try
    End Sub

    ''' <summary>
    ''' Sets all three X axes from pBegin's time to pEnd's time plus 5 minutes, then adds pEnd's
    ''' level, temperature and selected-field values as points. For example, begin 10:00 and end
    ''' 10:40 give an axis from 10:00 to 10:45.
    ''' </summary>
    Private Sub addChartData(ByVal pBegin As TankHistoryData, ByVal pEnd As TankHistoryData, Optional ByVal pNotRefresh As Boolean = False)
        Dim lSeriesL As DataVisualization.Charting.Series = xChartLevel.Series("Series1")
        Dim lSeriesT As DataVisualization.Charting.Series = xChartTem.Series("Series1")
        Dim lSeriesUser As DataVisualization.Charting.Series = xChartUser.Series("Series1")

        Dim lOABegin As Double = pBegin.fSaveTime.ToOADate
        Dim lOAEnd As Double = pEnd.fSaveTime.AddMinutes(5).ToOADate

        xChartLevel.ChartAreas(0).AxisX.Minimum = lOABegin
        xChartLevel.ChartAreas(0).AxisX.Maximum = lOAEnd

        xChartTem.ChartAreas(0).AxisX.Minimum = lOABegin
        xChartTem.ChartAreas(0).AxisX.Maximum = lOAEnd
        xChartUser.ChartAreas(0).AxisX.Minimum = lOABegin
        xChartUser.ChartAreas(0).AxisX.Maximum = lOAEnd

        ' Level and temperature are nullable, and a missing value adds no point rather than a
        ' zero.
        If pEnd.fLevel IsNot Nothing Then lSeriesL.Points.AddXY(pEnd.fSaveTime.ToOADate, pEnd.fLevel.Value)
        If pEnd.fTemperature IsNot Nothing Then lSeriesT.Points.AddXY(pEnd.fSaveTime.ToOADate, pEnd.fTemperature.Value)

        If xCmbDataField.SelectedIndex >= 0 Then
            Dim lDataColumnName As String = CType(xCmbDataField.SelectedItem, Lorvinix.ShareModule.ValueObject).theValue
            Try
                ' Reads the property named by the combo's value. Only numeric results are plotted,
                ' and any exception is logged, so one bad value does not stop the initChart loop.
                Dim lOb As Object = pEnd.getData(lDataColumnName)
                If lOb IsNot Nothing Then
                    If IsNumeric(lOb) Then
                        lSeriesUser.Points.AddXY(pEnd.fSaveTime.ToOADate, Convert.ToDouble(lOb))
                    End If
                End If
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writeOftenError("FrmSingleTankView.addChartData", ex, Nothing, "addChartData")
            End Try
        End If
        ' Auto-scaled values are reset and the charts repainted only when pNotRefresh is False.
        If Not pNotRefresh Then
            xChartLevel.ResetAutoValues()
            xChartTem.ResetAutoValues()
            xChartUser.ResetAutoValues()

            xChartLevel.Invalidate()
            xChartTem.Invalidate()
            xChartUser.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' 显示多级密度和多点温度信息的列表
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub showMultiDensity8MultiTem()
        ' The servo bar title is its Tag text followed by the servo density to one decimal, so
        ' 812.345 appears as 812.3. Without the SERVO type, the grid is unbound.
        If mTank.haveDensityMeasureType(EMDensityMeasureType.SERVO) Then
            xBarServoDensity.Text = xBarServoDensity.Tag
            If mTank.mData.fServoDensity IsNot Nothing Then xBarServoDensity.Text &= mTank.mData.fServoDensity.Value.ToString("F1")
            ' With column generation off, the grid shows only its predefined columns, not one per
            ' property of the bound objects.
            xGridDensity.AutoGenerateColumns = False
            xGridDensity.DataSource = mTank.mData.mDensityMeter
            xGridDensity.Refresh()
        Else
            xGridDensity.DataSource = Nothing
        End If
        If mTank.haveTemperatureMeasureType(EnumTemMeasureType.MultiPoint) Then
            xGridTem.AutoGenerateColumns = False
            xGridTem.DataSource = mTank.mData.mTemMeter
            xGridTem.Refresh()
        Else
            xGridTem.DataSource = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Handles the tank's eReceiveData. GaugeChanged, BaseChanged and PreRemove are ignored, and
    ''' run calls it with e Nothing to force a first refresh of the grids.
    ''' </summary>
    Private Sub mTank_eDataChange(sender As Object, e As TankChangedEventArgs)
        If e IsNot Nothing AndAlso (e.mChangedType = DalnoLix.Entity.EnumTankChanged.GaugeChanged _
            OrElse e.mChangedType = DalnoLix.Entity.EnumTankChanged.BaseChanged _
            OrElse e.mChangedType = DalnoLix.Entity.EnumTankChanged.PreRemove) Then Exit Sub

        If mTank Is Nothing Then Exit Sub
        ' BeginInvoke queues the call on the UI thread without blocking the thread that raised the
        ' event.
        If Me.InvokeRequired Then
            Dim lDelegate As mTank_eDataChangeCaller = AddressOf mTank_eDataChange
            Me.BeginInvoke(lDelegate, New Object() {sender, e})
            Exit Sub
        End If

        Try
            If e Is Nothing OrElse e.mChangedType = DalnoLix.Entity.EnumTankChanged.DataChanged OrElse e.mChangedType = DalnoLix.Entity.EnumTankChanged.StatusChanged Then
                showMultiDensity8MultiTem()
            End If
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError("FrmSingleTankView.mTank_eDataChange", ex)
        End Try
    End Sub
    Private Delegate Sub mTank_eDataChangeCaller(ByVal sender As Object, ByVal e As TankChangedEventArgs)

    Private Delegate Sub _GlobalEvent_globalStatusChangeCaller(ByVal sender As Object, ByVal e As GlobalStatusChangedEventArgs)

    ''' <summary>
    ''' After load, a field change resets the user chart's title and Y range, then replots that
    ''' series from the history.
    ''' </summary>
    Private Sub xCmbDataField_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles xCmbDataField.SelectedIndexChanged
        If Me.mLoaded Then
            initUDChart()
            initUDChartSecond()
        End If
    End Sub
    ''' <summary>
    ''' Sets the user chart title to the field's text, and sets its Y range from the tank farm's
    ''' range config for this tank GID and property name. A bound that is Nothing in the config
    ''' leaves the previous axis value in place.
    ''' </summary>
    Private Sub initUDChart()
        If MyHub.mModuleMain.mIsHalt Then Exit Sub
        If xCmbDataField.Items.Count <= 0 Then Exit Sub
        If xCmbDataField.SelectedIndex < 0 Then Exit Sub

        Dim lValue As Lorvinix.ShareModule.ValueObject = xCmbDataField.SelectedItem
        Dim lColumnName As String = lValue.theValue
        If Not String.IsNullOrEmpty(lColumnName) Then xChartUser.Titles("Title1").Text = lValue.text
        If MyHub.mModuleMain.mTankFarm IsNot Nothing Then
            Dim lConfig As DalnoLix.Entity.ETRangConfig = MyHub.mModuleMain.mTankFarm.getRangeByObjectAndKey(_Tank.mGID, lColumnName)
            If lConfig IsNot Nothing Then
                If lConfig.fMin IsNot Nothing Then xChartUser.ChartAreas(0).AxisY.Minimum = lConfig.fMin
                If lConfig.fMax IsNot Nothing Then xChartUser.ChartAreas(0).AxisY.Maximum = lConfig.fMax
            End If
        End If
    End Sub
    ''' <summary>
    ''' Replots only the user series from the shared history under a read lock, again using item 0
    ''' as the X start.
    ''' </summary>
    Private Sub initUDChartSecond()
        _RWLockTempHistory.EnterReadLock()
        Try
            If _TempHistory IsNot Nothing Then
                If _TempHistory.Count > 0 Then
                    Dim lBegin As TankHistoryData = _TempHistory.ElementAtOrDefault(0)
                    Dim lEnd As TankHistoryData = _TempHistory.ElementAtOrDefault(_TempHistory.Count - 1)
                    xChartUser.Series("Series1").Points.Clear()
                    For lii As Integer = 1 To _TempHistory.Count - 1
                        addUDChart(lBegin, _TempHistory(lii), True)
                    Next
                    xChartUser.Invalidate()
                End If
            End If
        Finally
            _RWLockTempHistory.ExitReadLock()
        End Try
    End Sub

    ''' <summary>
    ''' Same axis and user-value logic as addChartData, limited to the user chart and without
    ''' resetting auto values.
    ''' </summary>
    Private Sub addUDChart(ByVal pBegin As TankHistoryData, ByVal pEnd As TankHistoryData, Optional ByVal pNotRefresh As Boolean = False)
        Dim lSeriesUser As DataVisualization.Charting.Series = xChartUser.Series("Series1")

        Dim lOABegin As Double = pBegin.fSaveTime.ToOADate
        Dim lOAEnd As Double = pEnd.fSaveTime.AddMinutes(5).ToOADate

        xChartUser.ChartAreas(0).AxisX.Minimum = lOABegin
        xChartUser.ChartAreas(0).AxisX.Maximum = lOAEnd

        If xCmbDataField.SelectedIndex >= 0 Then
            Dim lDataColumnName As String = CType(xCmbDataField.SelectedItem, Lorvinix.ShareModule.ValueObject).theValue
            Try
                Dim lOb As Object = pEnd.getData(lDataColumnName)
                If lOb IsNot Nothing Then
                    If IsNumeric(lOb) Then
                        lSeriesUser.Points.AddXY(pEnd.fSaveTime.ToOADate, Convert.ToDouble(lOb))
                    End If
                End If
            Catch ex As Exception
                MyHub.mBase.mDebugLog.writeOftenError("FrmSingleTankView.initUDChartSecond", ex, Nothing, "initUDChartSecond")
            End Try
        End If
        If Not pNotRefresh Then xChartUser.Invalidate()
    End Sub

    Private Sub xButtonGaugeAccess_Click(sender As Object, e As System.EventArgs) Handles xButtonGaugeAccess.Click
        MyHub.mModuleMain.mTankView.gaugeAccess()
    End Sub
    Private Sub xHand_Click(sender As Object, e As System.EventArgs) Handles xHand.Click
        MyHub.mModuleMain.mTankView.manualData()
    End Sub

    Private Sub xDataConfig_Click(sender As Object, e As System.EventArgs) Handles xDataConfig.Click
        ' Announces this tank as the selected one before opening the parameter form.
        MyHub.mModuleMain.mEvent.raiseEventSelectTank(Me, mTank.mGID, _Tank.mTankName)
        MyHub.mModuleMainForm.TankParameter()
    End Sub
    Private Sub xClose_Click(sender As Object, e As System.EventArgs) Handles xClose.Click
        Me.Close()
    End Sub
#End Region

#Region "事件处理"
    Private Sub _MyEvent_eTMEvent(sender As Object, e As TMEventArgs) Handles _MyEvent.eTMEvent
        ' The tree is reloaded whenever the set of tanks changes.
        If e.mEvent = EnumTMEvents.TankChanged Then
            loadTankList()
        End If
    End Sub

    Private Sub _GlobalEvent_eUserRightChange(sender As Object, e As EventArgs) Handles _GlobalEvent.eUserRightChange
        ' Permission changes are ignored while the form is disposed or hidden, and otherwise
        ' marshalled to the UI thread without blocking.
        If Me.IsDisposed OrElse Not Me.Visible Then Exit Sub
        If Me.InvokeRequired Then
            Dim lDelegate As New EventHandler(AddressOf _GlobalEvent_eUserRightChange)
            Me.BeginInvoke(lDelegate, New Object() {sender, e})
            Exit Sub
        End If
        checkControl()
    End Sub

    ''' <summary>
    ''' Enables each action button by its own permission key. run may also hide these buttons, and
    ''' that is independent of this check.
    ''' </summary>
    Private Sub checkControl()
        xButtonGaugeAccess.Enabled = MyHub.mBase.mUserManager.mRightManager.checkPurview("DalnoLix.TankMonitor.Access.GaugeAccess")
        xDataConfig.Enabled = MyHub.mBase.mUserManager.mRightManager.checkPurview("DalnoLix.TankMonitor.Base.RealConfig")
        xHand.Enabled = MyHub.mBase.mUserManager.mRightManager.checkPurview("DalnoLix.TankMonitor.Base.ManualData")
        xBar1.Refresh()
    End Sub

    Private Sub mTank_eBaseChanged(sender As Object, e As TankBaseChangedEventArgs)
    End Sub
    Private Delegate Sub mTank_eBaseChangedCaller(ByVal sender As Object, ByVal e As TankBaseChangedEventArgs)

    ''' <summary>
    ''' Switches tanks only when the tree is enabled, visible and loaded, a node is selected and Tag
    ''' is True. Tag is False during bindTank's programmatic selection.
    ''' </summary>
    Private Sub xCmbTank_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xTreeTank.SelectedIndexChanged
        If xTreeTank.Enabled AndAlso xTreeTank.Visible AndAlso _Load Then
            If xTreeTank.SelectedNode IsNot Nothing AndAlso CType(xTreeTank.Tag, Boolean) Then
                Dim lData As System.Guid = xTreeTank.SelectedNode.DataKey
                Dim lTank As TankBase = MyHub.mModuleMain.mTankFarm.getTank(lData)
                If lTank IsNot Nothing Then
                    ' If the GID matches no tank, mTank stays unchanged, but the select event
                    ' below is still raised with the current tank.
                    mTank = lTank
                End If
                MyHub.mModuleMain.mEvent.raiseEventSelectTank(Me, mTank.mGID, _Tank.mTankName)
            End If
        End If
    End Sub
    Private Sub xBigTankView1_eTankDoubleSelected(sender As Object, e As TankEventArgs)
        ' The gauge dialog opens at the cursor only for tanks with more than one gauge, and it is
        ' disposed after closing.
        If mTank.gaugeCount > 1 Then
            Dim lFrom As New FMGaugeView With {.mTank = mTank, .Location = Cursor.Position}
            lFrom.ShowDialog()
            lFrom.Dispose()
        End If
    End Sub
#End Region

#Region "接口实现IFormRun"
    ''' <summary>
    ''' Assigning the WithEvents fields hooks the global and module handlers, and the tank's config
    ''' and data events are added by hand. breakEvent undoes these same subscriptions.
    ''' </summary>
    Public Sub bindEvent() Implements DalnoLix.Entity.IFormRun.bindEvent
        _GlobalEvent = MyHub.mBase.mGlobalEvent
        _MyEvent = MyHub.mModuleMain.mEvent
        If _Tank IsNot Nothing Then
            AddHandler _Tank.eConfigChanged, AddressOf mTank_eBaseChanged
            AddHandler _Tank.eReceiveData, AddressOf mTank_eDataChange
        End If
    End Sub

    Public Sub breakEvent() Implements DalnoLix.Entity.IFormRun.breakEvent
        _GlobalEvent = Nothing
        _MyEvent = Nothing
        If _Tank IsNot Nothing Then
            RemoveHandler _Tank.eConfigChanged, AddressOf mTank_eBaseChanged
            RemoveHandler _Tank.eReceiveData, AddressOf mTank_eDataChange
        End If
    End Sub

    Private _disposed As Boolean = False
    ''' <summary>
    ''' Runs once, guarded by _disposed. Setting mHalt first stops the timer and makes showDiagram
    ''' return before the history and lock are torn down.
    ''' </summary>
    Public Sub disposeMe()
        If _disposed Then Exit Sub
        mHalt = True
        If xEntityOuterExtend IsNot Nothing Then
            xEntityOuterExtend.Dispose()
        End If
        If xTimerChart IsNot Nothing Then
            xTimerChart.Enabled = False
            xTimerChart.Dispose()
            xTimerChart = Nothing
        End If
        _GlobalEvent = Nothing
        _MyEvent = Nothing
        ' Must run before _Tank is cleared below, because RemoveHandler needs the tank instance.
        breakEvent()
        ' Queued snapshots are disposed under the write lock before the lock itself is disposed
        ' and set to Nothing.
        _RWLockTempHistory.EnterWriteLock()
        Try
            If _TempHistory IsNot Nothing Then
                Dim lItem As TankHistoryData
                While _TempHistory.Count > 0
                    lItem = _TempHistory.Dequeue
                    If lItem IsNot Nothing Then lItem.Dispose()
                End While
                _TempHistory.Clear()
            End If
        Finally
            _RWLockTempHistory.ExitWriteLock()
        End Try
        _RWLockTempHistory.Dispose()
        _RWLockTempHistory = Nothing

        If xBigTankView1 IsNot Nothing Then
            ' Removes the handler that initTankView added.
            RemoveHandler xBigTankView1.eTankDoubleSelected, AddressOf xBigTankView1_eTankDoubleSelected
            xBigTankView1.Dispose()
        End If
        xBigTankView1 = Nothing
        If xTankStatusView1 IsNot Nothing Then
            xTankStatusView1.Dispose()
        End If
        xTankStatusView1 = Nothing
        If xTankDataView1 IsNot Nothing Then
            xTankDataView1.Dispose()
        End If
        xTankDataView1 = Nothing

        _TempHistory = Nothing
        xChartLevel = Nothing
        xChartTem = Nothing
        xChartUser = Nothing
        _Tank = Nothing
        _disposed = True
    End Sub


    Private _halt As Boolean
    ''' <summary>
    ''' Setting True disables and disposes the chart timer. Setting False does not restart it.
    ''' </summary>
    Public Property mHalt As Boolean
        Get
            Return _halt
        End Get
        Set(value As Boolean)
            _halt = value
            If _halt AndAlso xTimerChart IsNot Nothing Then
                xTimerChart.Enabled = False
                xTimerChart.Dispose()
            End If
        End Set
    End Property

    Public Property mLoaded As Boolean Implements DalnoLix.Entity.IFormRun.mLoaded
        Get
            Return _Load
        End Get
        Set(value As Boolean)
            _Load = value
        End Set
    End Property

    Private _init As Boolean
    ''' <summary>
    ''' 初始化窗体，在MODULE显示之后显示
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub init()
        MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.myIniStart, "单罐图界面正在初始化")
        initTankView()
        initStatusView()
        initDataView()
        xBarChart.Visible = False
        xBarLeft.Visible = True
        _init = True
        MyHub.mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.myIniCompleted, "单罐图界面初始化完毕")
    End Sub
    ''' <summary>
    ''' 显示在PANEL中后调用
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub run() Implements DalnoLix.Entity.IFormRun.run
        If Not MyHub.mBase.mGlobalProperty.mSystemConfigOK OrElse Not MyHub.mBase.mLocalIsServer Then
            xButtonGaugeAccess.Visible = False
            xDataConfig.Visible = False
            xHand.Visible = False
        End If
        ' The field list is filled before initChart, so the user series can be plotted from the
        ' chosen field.
        loadSelect()
        xBarServoDensity.Text = "伺服密度"
        If _Tank IsNot Nothing Then
            ' Events are bound before the first refresh, and the timer starts only after the
            ' charts hold the loaded history.
            bindEvent()
            bindTank()
            initChart()
            ' Passing Nothing as the event args makes the handler refresh the density and
            ' temperature grids straight away.
            mTank_eDataChange(Me, Nothing)

            xTimerChart.Enabled = True

            If Not _init Then init()
        End If
        checkControl()
    End Sub
#End Region

#Region "初始化"
    Private Sub initTankView()
        ' The tank view uses the main form's tank context menu.
        xBigTankView1.ContextMenuStrip = MyHub.mModuleMainForm.xMenuStripTank
        AddHandler xBigTankView1.eTankDoubleSelected, AddressOf xBigTankView1_eTankDoubleSelected
    End Sub
    Private Sub initStatusView()
    End Sub
    ''' <summary>
    ''' Creates the data view in code, adds it to PanelDockContainer4 and docks it to fill that
    ''' panel.
    ''' </summary>
    Private Sub initDataView()
        xTankDataView1 = New UCTankDataView
        xTankDataView1.Visible = False
        PanelDockContainer4.Controls.Add(xTankDataView1)
        xTankDataView1.AutoSize = True
        xTankDataView1.BackColor = System.Drawing.Color.Transparent
        xTankDataView1.Dock = System.Windows.Forms.DockStyle.Fill
        xTankDataView1.Location = New System.Drawing.Point(0, 0)
        xTankDataView1.Name = "xTankDataView1"
        xTankDataView1.Size = New System.Drawing.Size(609, 486)
        xTankDataView1.TabIndex = 0
        xTankDataView1.Visible = True
    End Sub
    Friend xTankDataView1 As UCTankDataView
#End Region

#Region "定时器"
    Private Sub xTimerChart_Tick(sender As System.Object, e As System.EventArgs) Handles xTimerChart.Tick
        ' Ticks are skipped while the module is missing, suspended or halted, the base is halted,
        ' or this form is halted.
        If MyHub.mModuleMain Is Nothing OrElse MyHub.mModuleMain.mSuspend OrElse MyHub.mModuleMain.mHalt Then Exit Sub
        If MyHub.mBase Is Nothing OrElse MyHub.mBase.mHalt OrElse mHalt Then Exit Sub
        showDiagram()
    End Sub
#End Region

#Region "趋势图"
    Private Sub xDockContainerItemBaseChart_MouseEnter(sender As System.Object, e As System.EventArgs) Handles xDockContainerItemBaseChart.MouseEnter
        xBarChart.Show()
    End Sub
    Private _showChart As Boolean = False
    ''' <summary>
    ''' The toggle shows the chart bar and sets _showChart. While it is off, showDiagram returns
    ''' early, so no snapshots are queued or plotted.
    ''' </summary>
    Private Sub xChart_ValueChanged(sender As System.Object, e As System.EventArgs) Handles xChart.ValueChanged
        xBarChart.Visible = xChart.Value
        _showChart = xChart.Value
        If xChart.Value Then
            ' Turning the charts on sets the dock site to a fixed size of 1284 by 160.
            xDockSiteChart.Size = New System.Drawing.Size(1284, 160)
            xDockSiteChart.Refresh()
        End If
    End Sub
#End Region

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
End Class
