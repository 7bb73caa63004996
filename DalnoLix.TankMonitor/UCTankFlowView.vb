' Shows one tank's level and volume flow as two time charts beside a small tank view and status
' indicators. Assigning mTank, or loading the control, calls run, which binds events, seeds the
' chart through initChart and starts a timer whose ticks call showDiagram. Each showDiagram call
' samples the tank's current data into a locked queue, trims old samples and chart points, and
' plots the newest sample through addChartData. Selecting the small tank or clicking the chart
' raises the shared select-tank event, and the control turns blue while the shared tank view's
' current tank is this one. disposeMe stops the timer, unbinds events and drops references, once.
Imports System.Timers
Imports System.Windows.Forms.DataVisualization.Charting
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201
Imports Lorvinix.Util.DBUtility

Public Class UCTankFlowView



    Private WithEvents _myEvent As MyEvent
    Public Property mStatus As DalnoLix.ShareModule.EnumTankWorkState = DalnoLix.ShareModule.EnumTankWorkState.still

    Private WithEvents _tank As TankBase
    Public Property mTank As TankBase
        Get
            Return _tank
        End Get
        Set(value As TankBase)
            ' Unbinding the old tank's handlers first keeps bindEvent, which run calls again, from
            ' adding duplicate handlers.
            If _tank IsNot Nothing Then breakEvent()
            _tank = value

            ' Before the control has loaded, run is left to the Load handler, so a tank can be
            ' assigned before the control is shown.
            If mLoaded Then
                run()
            End If
        End Set
    End Property

    Public Event changed(sender As Object, e As EventArgs)
    Public Sub checkControl(sender As Object, ByVal pIsChange As Boolean)
    End Sub

    Public Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean
        Try
            Return True
        Catch ex As Exception
            If pThrowException Then
                Throw ex
            End If
            Return False
        End Try
    End Function


    Public Sub loadData()

    End Sub
    Private _Loaded As Boolean
    Public Property mLoaded As Boolean
        Get
            Return _Loaded
        End Get
        Set(value As Boolean)
            _Loaded = value
        End Set
    End Property

    Public Sub saveData(pSaveToStorage As Boolean)

    End Sub


#Region "Events"
    Private Sub UCTankFlowView_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        disposeMe()
    End Sub


    Private Sub UCTankFlowView_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Design mode skips run, so the timer and hub calls never start in the designer.
        If DesignMode Then
            Return
        End If
        Run()
        ' Set after run, so any later mTank assignment starts the new tank at once.
        mLoaded = True
    End Sub

    ''' <summary>
    ''' Each tick adds one sample. Ticks are ignored while this control or the hub base is halted.
    ''' </summary>
    Private Sub xTimer1_Tick(sender As Object, e As EventArgs) Handles xTimer1.Tick
        If mHalt Then Return
        If MyHub.mBase Is Nothing Then Return
        If MyHub.mBase.mHalt Then Return
        showDiagram()
    End Sub

    ''' <summary>
    ''' Single and double selection raise the same select-tank event with this tank's GID and name.
    ''' </summary>
    Private Sub xTankView1_eTankDoubleSelected(sender As Object, e As TankEventArgs)
        If _tank Is Nothing Then Return

        MyHub.mModuleMain.mEvent.raiseEventSelectTank(Me, mTank.mGID, _tank.mTankName)
    End Sub

    Private Sub xTankView1_eTankSelected(sender As Object, e As TankEventArgs)
        If _tank Is Nothing Then Return

        MyHub.mModuleMain.mEvent.raiseEventSelectTank(Me, mTank.mGID, _tank.mTankName)
    End Sub


    Private Sub initChart()
        If (MyHub.mModuleMain.mIsHalt) Then Return
        ' Chart members must be touched on the UI thread, so calls from other threads re-enter
        ' through Invoke.
        If Me.InvokeRequired Then

            Dim dg As Action = AddressOf initChart
            Me.Invoke(dg)
            Return
        End If

        Dim fLevel = xChart.ChartAreas("Level")
        ' The level axis spans 0 to the tank's configured height. The flow axis spans the
        ' configured minimum to maximum volume flow.
        fLevel.AxisY.Maximum = _tank.mConfig.fHeight
        fLevel.AxisY.Minimum = 0

        Dim fFlow = xChart.ChartAreas("Flow")
        fFlow.AxisY.Maximum = _tank.mConfig.fMaxVolumeFlow
        fFlow.AxisY.Minimum = _tank.mConfig.fMinVolumeFlow

        ' The first window covers the next 30 minutes. addChartData replaces it with the queued
        ' samples' range once points are drawn.
        Dim mStartTime As Double = DateTime.Now.ToOADate()
        Dim mEndTime As Double = DateTime.Now.AddMinutes(30).ToOADate()
        xChart.ChartAreas("Level").AxisX.Minimum = mStartTime
        xChart.ChartAreas("Level").AxisX.Maximum = mEndTime

        xChart.ChartAreas("Flow").AxisX.Minimum = mStartTime
        xChart.ChartAreas("Flow").AxisX.Maximum = mEndTime

        ' This seed sample leaves two entries once showDiagram adds its own, so the first point is
        ' drawn now instead of on the next tick.
        SyncLock _RWLockMonitorList
            ' A missing level or flow is recorded as 0 so the point can still be plotted.
            Dim monitorData As New MonitorData(_tank.mData.fLevel.GetValueOrDefault(0), _tank.mData.fVolumeFlow.GetValueOrDefault(0))
            _MonitorDataQueue.Enqueue(monitorData)
        End SyncLock

        showDiagram()
    End Sub

    ''' <summary>
    ''' Guards _MonitorDataQueue, which initChart and showDiagram fill and disposeMe clears.
    ''' </summary>
    Private _RWLockMonitorList As New Object
    Private _MonitorDataQueue As New Queue(Of MonitorData)
    Private Sub showDiagram()
        If mHalt Then Return
        If MyHub.mModuleMain.mIsHalt Then Return
        If Me.InvokeRequired Then

            Dim dg As Action = AddressOf showDiagram
            Me.Invoke(dg)
            Return
        End If

        SyncLock _RWLockMonitorList
            Dim monitorData As New MonitorData(_tank.mData.fLevel.GetValueOrDefault(0), _tank.mData.fVolumeFlow.GetValueOrDefault(0))
            _MonitorDataQueue.Enqueue(monitorData)

            ' The head is the oldest sample and becomes the left edge of the X axis.
            Dim oblMonitorData As MonitorData = _MonitorDataQueue.Peek

            ' With a single sample there is no range to draw. Return also releases the SyncLock.
            If _MonitorDataQueue.Count <= 1 Then Return

            Dim fSerLevel As Series = xChart.Series("Level")
            Dim fSerFlow As Series = xChart.Series("Flow")

            ' Trimming starts only above 100 samples and stops at 100. For example, with
            ' mCalcFlowGap 5, head samples older than now minus 10 minutes are dequeued one at a
            ' time until the head is newer or 100 remain.
            If _MonitorDataQueue.Count > 100 Then
                While oblMonitorData.fSaveTime < DateTime.Now.AddMinutes(-2 * _tank.mConfig.mCalcFlowGap)
                    _MonitorDataQueue.Dequeue()
                    oblMonitorData = _MonitorDataQueue(0)
                    If _MonitorDataQueue.Count <= 100 Then Exit While
                End While

                ' Points left of the new head are removed while each series keeps more than 100,
                ' so the series follow the queue's time range.
                Dim nPointX = oblMonitorData.fSaveTime.ToOADate

                While fSerLevel.Points.Count > 100
                    If fSerLevel.Points(0).XValue >= nPointX Then Exit While
                    fSerLevel.Points.RemoveAt(0)
                End While

                While fSerFlow.Points.Count > 100
                    If fSerFlow.Points(0).XValue >= nPointX Then Exit While
                    fSerFlow.Points.RemoveAt(0)
                End While
            End If

            addChartData(oblMonitorData, monitorData)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Only pEnd is plotted, and pBegin only sets the axis start. The X axis runs from pBegin's
    ''' time to one minute past pEnd's, which leaves room on the right. With pNotRefresh, a caller
    ''' can add several points and then invalidate once.
    ''' </summary>
    Private Sub addChartData(ByVal pBegin As MonitorData, ByVal pEnd As MonitorData, Optional pNotRefresh As Boolean = False)
        Dim fSerLevel As Series = xChart.Series("Level")
        Dim fSerFlow As Series = xChart.Series("Flow")

        Dim fXAxisStart As Double = pBegin.fSaveTime.ToOADate()
        Dim fXAxisEnd As Double = pEnd.fSaveTime.AddMinutes(1).ToOADate()

        xChart.ChartAreas("Level").AxisX.Minimum = fXAxisStart
        xChart.ChartAreas("Level").AxisX.Maximum = fXAxisEnd
        xChart.ChartAreas("Flow").AxisX.Minimum = fXAxisStart
        xChart.ChartAreas("Flow").AxisX.Maximum = fXAxisEnd

        fSerLevel.Points.AddXY(pEnd.fSaveTime.ToOADate(), pEnd.mLevel)
        fSerFlow.Points.AddXY(pEnd.fSaveTime.ToOADate(), pEnd.mFlow)
        If Not pNotRefresh Then xChart.Invalidate()
    End Sub
#End Region

#Region "Common function"
    ''' <summary>
    ''' run calls this for each tank it starts. The status indicators bind to the current tank's
    ''' level, temperature, vapour pressure and GSV status. The current-tank handler is added only
    ''' when the shared tank view exists.
    ''' </summary>
    Public Sub bindEvent()
        AddHandler xSmallTank.eTankSelected, AddressOf xTankView1_eTankSelected
        AddHandler xSmallTank.eTankDoubleSelected, AddressOf xTankView1_eTankDoubleSelected
        _myEvent = MyHub.mModuleMain.mEvent

        xLevel.bindStatusX(_tank.mData.fLevelStatusX, True)
        xTemperature.bindStatusX(_tank.mData.fTemperatureStatusX, True)
        xP3.bindStatusX(_tank.mData.fVapourPresStatusX, True)
        xVolumn.bindStatusX(_tank.mData.fGSVStatusX, True)

        If MyHub.mModuleMain.mTankView IsNot Nothing Then
            AddHandler MyHub.mModuleMain.mTankView.eCurrentTankChanged, AddressOf currentTankChanged
        End If
    End Sub
    ''' <summary>
    ''' Reverses the selection and current-tank handlers from bindEvent. The status bindings are
    ''' left in place.
    ''' </summary>
    Public Sub breakEvent()
        RemoveHandler xSmallTank.eTankSelected, AddressOf xTankView1_eTankSelected
        RemoveHandler xSmallTank.eTankDoubleSelected, AddressOf xTankView1_eTankDoubleSelected
        _myEvent = Nothing
        If MyHub.mModuleMain.mTankView IsNot Nothing Then
            RemoveHandler MyHub.mModuleMain.mTankView.eCurrentTankChanged, AddressOf currentTankChanged
        End If
    End Sub

    Private _disposed As Boolean = False

    ''' <summary>
    ''' Runs at most once, from the Disposed handler or from a caller. mHalt is set first, so a
    ''' later showDiagram returns before it uses the queue or the lock object, both cleared below.
    ''' </summary>
    Public Sub disposeMe()
        If (_disposed) Then Return
        mHalt = True

        If xTimer1 IsNot Nothing Then
            xTimer1.Stop()
            xTimer1.Dispose()
        End If

        breakEvent()

        SyncLock _RWLockMonitorList
            If _MonitorDataQueue IsNot Nothing Then _MonitorDataQueue.Clear()
        End SyncLock

        _MonitorDataQueue = Nothing

        _RWLockMonitorList = Nothing
        _myEvent = Nothing
        _tank = Nothing
        xLevel = Nothing
        xVolumn = Nothing
        xTemperature = Nothing
        xP3 = Nothing
        xTimer1 = Nothing

        _disposed = True
    End Sub

    Public Property mHalt As Boolean


    Private _defaultBackColor As Color
    ''' <summary>
    ''' Does nothing until a tank is assigned. The back color is saved here so currentTankChanged
    ''' can restore it.
    ''' </summary>
    Public Sub run()
        If _tank IsNot Nothing Then
            _defaultBackColor = BackColor
            xSmallTank.mTank = _tank
            bindEvent()

            initChart()
            ' Interval is in milliseconds, so mCalcFlowGap counts seconds here. A gap of 5 gives a
            ' tick every 5000 ms.
            xTimer1.Interval = _tank.mConfig.mCalcFlowGap * 1000
            xTimer1.Start()

            checkControl(Me, False)
        End If
    End Sub
#End Region


    Private Sub UCTankFlowView_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged

    End Sub

    Private Sub xChart_Click(sender As Object, e As EventArgs) Handles xChart.Click
        If _tank Is Nothing Then Return

        MyHub.mModuleMain.mEvent.raiseEventSelectTank(Me, mTank.mGID, _tank.mTankName)
    End Sub

    Private Sub currentTankChanged(sender As Object, e As EventArgs)
        ' Blue marks this control while its tank is the shared view's current tank. Otherwise the
        ' color saved in run comes back.
        If MyHub.mModuleMain.mTankView.mCurrentTank.Equals(mTank) Then
            BackColor = Color.Blue
        Else
            BackColor = _defaultBackColor
        End If
    End Sub
End Class
