''' <summary>
''' Turns tank readings sampled once a second into smoothed flow rates for level, gross volume and
''' weight in air. init creates the history queue and starts a 1000 ms timer. Each tick then calls
''' calcFlow, which adds the current readings to _Sum. Once _getSampleGap ticks have accumulated,
''' the batch average is compared with the previous batch average over the elapsed seconds. That raw
''' flow is blended with the mean of up to five earlier raw flows, then denoised and raised through
''' eChanged. suspend and comeback stop and restart the timer, and comeback drops the previous
''' sample so the first batch afterwards only sets a new baseline.
''' </summary>
Public Class FlowCalculator : Implements IDisposable, Lorvinix.ShareModule.ILifecycle.IArm, DalnoLix.Entity.ISuspendable

    ''' <summary>
    ''' When this is Nothing, the next finished batch only becomes the baseline and gives a zero
    ''' flow.
    ''' </summary>
    Private m_fLastData As FlowCalcData
    Private m_dwLastTime As DateTime = DateTime.Now

    ''' <summary>
    ''' Holds raw, unblended flows. addFlowHistory keeps at most FlowHistoryNumber of them, dropping
    ''' the oldest first.
    ''' </summary>
    Private _flowHistory As Queue(Of FlowEventArgs)
    ''' <summary>
    ''' Ticks per batch: with the 1000 ms timer, a value of 5 gives one flow about every five
    ''' seconds.
    ''' </summary>
    Private _getSampleGap As Integer
    Private Const FlowHistoryNumber As Integer = 5

#Region "构造函数"
    Protected _Tank As TankBase
    Sub New(ByVal pTank As TankBase)
        _Tank = pTank
    End Sub
#End Region

#Region "清理数据，初始化"
    Public Sub clear()

    End Sub

#End Region

    ''' <summary>
    ''' This is a plain mean, so volumes of 100, 200 and 300 give 200. An empty history gives all
    ''' zeros, which fitFlow treats as having no average.
    ''' </summary>
    Private Function getFlowAvg() As FlowEventArgs
        If _flowHistory.Count = 0 Then Return New FlowEventArgs

        Dim res As New FlowEventArgs
        For Each iFlow As FlowEventArgs In _flowHistory
            res.add(iFlow.mLevelFlow, iFlow.mVolumeFlow, iFlow.mWeightFlow)
        Next
        res.avg(_flowHistory.Count)
        Return res
    End Function

    Private Sub addFlowHistory(ByVal pFlow As FlowEventArgs)
        If _flowHistory.Count >= FlowHistoryNumber Then _flowHistory.Dequeue()
        _flowHistory.Enqueue(pFlow)
    End Sub

    Public Event eChanged As FlowChangedEventHandler

    Private _Sum As FlowCalcData
    Private _TimerIndex As Integer = 0
    Private Sub calcFlow()
        If _Tank Is Nothing OrElse _Tank.mData Is Nothing Then Exit Sub
        If _Tank.mData.fGTOV Is Nothing Then Return

        '如果有阀开，液位不变，不重新汇总
        If mSuspend OrElse _Tank.mConfig.emptyLock OrElse _Tank.mData.fLevelStatusX.containStatus(DalnoLix.Contracts.Base.EMDataStatus.fixed) Then
            _NotChangedCounter += 1
            If _NotChangedCounter > 99999 Then _NotChangedCounter = 0
            If _NotChangedCounter Mod 10 = 0 Then Me.raiseEventFlowChanged(New FlowEventArgs)

            m_fLastData = Nothing
            Exit Sub
        End If

        If _Sum Is Nothing Then
            _Sum = New FlowCalcData
            _TimerIndex = 0
        End If

        _TimerIndex += 1
        _Sum.add(_Tank.mData.fLevel, _Tank.mData.fGTOV, _Tank.mData.fWeightInAir)

        If _TimerIndex >= _getSampleGap Then
            '在这边更新采样间隔，可以使采样间隔生效会慢一点。
            _getSampleGap = _Tank.mConfig.mCalcFlowGap

            Dim xFlowCalcData As FlowCalcData
            xFlowCalcData = _Sum.avg

            _TimerIndex = 0
            Try
                Dim pNewTime As DateTime = DateTime.Now
                Dim tsGap As TimeSpan = pNewTime.Subtract(m_dwLastTime)

                Dim xFlow As FlowEventArgs

                ' The first batch after a reset, or an average identical to the last one, gives a
                ' zero raw flow.
                If m_fLastData Is Nothing OrElse xFlowCalcData.Equals(m_fLastData) Then
                    xFlow = New FlowEventArgs
                    _NotChangedCounter += 1
                Else
                    ' The gap is measured in real time and rounded to whole seconds by CInt, so
                    ' skipped ticks still count.
                    xFlow = xFlowCalcData.calcFlow(Me.m_fLastData, CInt(tsGap.TotalSeconds))
                    _NotChangedCounter = 0
                End If
                m_fLastData = xFlowCalcData
                m_dwLastTime = pNewTime

                ' The history mean is taken before the new raw flow is queued, so this batch is
                ' blended only with earlier ones.
                Dim xRFlow As FlowEventArgs = FlowEventArgs.fitFlow(getFlowAvg(), xFlow, _Tank.mConfig.mStaticRateForFlow, _Tank.mConfig.mHistoryFlowRate, _Tank.mConfig.mRealFlowRate)
                addFlowHistory(xFlow)

                If xRFlow Is Nothing Then
                    MyHub.mBase.mDebugLog.writerDebug("流量数据出错", "CalcFlow")
                    Exit Sub
                End If

                xRFlow.denoising()
                Me.raiseEventFlowChanged(xRFlow)
            Finally
                ' Runs on every path, exceptions included, so each batch starts from an empty sum.
                _Sum = New FlowCalcData
            End Try
        End If

    End Sub

#Region "eChanged"

    Private Sub raiseEventFlowChanged(ByVal pFlowEventArgs As FlowEventArgs)
        If eChangedEvent IsNot Nothing Then RaiseEvent eChanged(Me, pFlowEventArgs)
    End Sub
#End Region

#Region "Arm"
    Private _NotChangedCounter As Integer = 0

    Public Function init() As Lorvinix.ShareModule.HandleResult Implements Lorvinix.ShareModule.ILifecycle.IArm.init
        _getSampleGap = _Tank.mConfig.mCalcFlowGap
        _TimerIndex = 0
        _flowHistory = New Queue(Of FlowEventArgs)

        _Sum = New FlowCalcData
        m_dwLastTime = DateTime.Now

        xTimer = New Timers.Timer(1000)
        xTimer.Start()
        AddHandler xTimer.Elapsed, AddressOf xTimer_Elaspsed
        Return Lorvinix.ShareModule.HandleResult.mOKResult
    End Function

    Private xTimer As Timers.Timer
    Private _Timerlock As Boolean = False
    Private disposedValue As Boolean = False        ' 检测冗余的调用


    Private Sub xTimer_Elaspsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        If xTimer Is Nothing Then Exit Sub
        '返回搁置状态
        If _comebackLater > 0 Then
            _comebackLater -= 1
            Exit Sub
        End If

        ' A tick that arrives while calcFlow is still running returns at once instead of
        ' overlapping it.
        If _Timerlock Then Exit Sub

        Try
            _Timerlock = True
            calcFlow()
        Finally
            _Timerlock = False
        End Try
    End Sub

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                _Timerlock = True
                If _flowHistory IsNot Nothing Then _flowHistory.Clear()

                If xTimer IsNot Nothing Then RemoveHandler xTimer.Elapsed, AddressOf xTimer_Elaspsed
            End If


            ' The timer is stopped and released even when disposing is False. disposedValue limits
            ' this to one run.
            If xTimer IsNot Nothing Then
                xTimer.Stop()
                xTimer.Dispose()
            End If

            xTimer = Nothing
            _flowHistory = Nothing
            Me.m_fLastData = Nothing

            _Sum = Nothing
        End If
        Me.disposedValue = True
    End Sub

    ' Visual Basic 添加此代码是为了正确实现可处置模式。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' 不要更改此代码。请将清理代码放入上面的 Dispose(ByVal disposing As Boolean) 中。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub


#End Region

    Private _comebackLater As Integer
    Public Function comeback() As Boolean Implements DalnoLix.Entity.ISuspendable.comeback
        m_dwLastTime = DateTime.Now
        _Sum = Nothing
        m_fLastData = Nothing
        mSuspend = False
        _TimerIndex = 0
        ' Makes xTimer_Elaspsed skip the next 10 ticks, about ten seconds at 1000 ms.
        _comebackLater = 10

        If xTimer IsNot Nothing Then xTimer.Start()
    End Function

    Public Property mSuspend As Boolean Implements Entity.ISuspendable.mSuspend
    Public Function suspend() As Boolean Implements DalnoLix.Entity.ISuspendable.suspend
        ' mSuspend also sends a tick that is already running down the no-calculation branch of
        ' calcFlow.
        If xTimer IsNot Nothing Then xTimer.Stop()
        mSuspend = True
    End Function
End Class
