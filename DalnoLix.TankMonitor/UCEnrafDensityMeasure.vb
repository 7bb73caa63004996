' A WinForms user control lets an operator start a density measurement on a gauge and follow its
' progress. The gauge is assigned through mgauge. The Load handler fills the display and sets
' mLoaded. After that, the gauge's eMissionExecute and eValueReceived events update the float
' level, the elapsed time and the density grid. Gauge events may arrive on other threads, so each
' handler re-queues itself on the UI thread through BeginInvoke before touching controls. The
' start button sets _run after a successful request, real-time data refreshes the timer only while
' it is set, and the 取值 mission clears it and raises eMissionComplete.
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201
Imports Lorvinix.ShareModuleV200
Imports Lorvinix.OpcClient
Public Class UCEnrafDensityMeasure
    Inherits System.Windows.Forms.UserControl

#Region "事件声明"
    ''' <summary>
    ''' 测量自动化仪表密度是完成事件
    ''' </summary>
    ''' <remarks></remarks>
    Public Event eMissionComplete As measuringCompleteHandler
    Public Event changed(ByVal obj As System.Object, ByVal e As System.EventArgs)
#End Region

#Region "全局变量"
    ''' <summary>
    ''' True from an accepted start request until the 取值 mission completes; only then does real-time
    ''' data refresh the elapsed time.
    ''' </summary>
    Private _run As Boolean = False
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below follow whichever gauge is assigned; setting
    ''' it to Nothing on dispose detaches them.
    ''' </summary>
    Private WithEvents _gauge As GaugeEnraf '密度计
    ''' <summary>
    ''' Reset on each start; setMeasureTime measures elapsed time from this value.
    ''' </summary>
    Private _beginTime As DateTime = Date.Now
#End Region
    ''' <summary>
    ''' Set after the first loadData in Load; until then the gauge handlers and the mgauge setter
    ''' leave the UI alone.
    ''' </summary>
    Private _Loaded As Boolean
    Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

    ''' <summary>
    ''' Delegates matching the handler signatures, so each handler can queue itself on the UI
    ''' thread.
    ''' </summary>
    Private Delegate Sub _gauge_estatusChangedCaller(ByVal sender As Object, ByVal e As GaugeMissionEventArgs)
    Private Delegate Sub _gauge_valueReceivedCaller(ByVal sender As Object, ByVal e As DalnoLix.ShareModule.GaugeValueReceivedEventArgs)
    Private Delegate Sub densityMeasuringCompleteCaller(ByVal pMessage As String, ByVal pValue As Object, ByVal pResultStatus As DalnoLix.Contracts.Base.EMMessageStatus)

    ''' <summary>
    ''' 设置密度计
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property mgauge() As GaugeEnraf
        Get
            Return Me._gauge
        End Get
        Set(ByVal value As GaugeEnraf)
            ' Assigning re-wires the Handles clauses to the new gauge; reload only if already
            ' loaded, otherwise Load calls loadData itself.
            Me._gauge = value

            If Me.mLoaded = True Then
                loadData()
            End If
        End Set
    End Property
    Private Sub _gauge_estatusChanged(ByVal sender As Object, ByVal e As GaugeMissionEventArgs) Handles _gauge.eMissionExecute
        If Not Me.DesignMode AndAlso Me.mLoaded = True Then
            ' BeginInvoke queues the same call with the same arguments and returns at once, so the
            ' gauge thread is not blocked; the queued call takes the Else branch.
            If Me.InvokeRequired Then
                Dim d As New _gauge_estatusChangedCaller(AddressOf _gauge_estatusChanged)
                Me.BeginInvoke(d, New Object() {sender, e})
            Else
                ' The 取值 mission carries the final result; 实时数据 only refreshes the view, and only
                ' while a measurement started here is running.
                If e.mGaugeMission = DalnoLix.ShareModule.EnumGaugeMission.取值 Then '取纪录数据
                    Me.densityMeasuringComplete(e.mInfo, e.muserData, e.minfoStatus)
                ElseIf e.mGaugeMission = DalnoLix.ShareModule.EnumGaugeMission.实时数据 AndAlso _run Then
                    Me.xDataGridViewDensity.Refresh()
                    Me.xDataGridViewDensity.Update()
                    If Me._gauge.mData.fDobberLevel.HasValue Then
                        Me.xDobberLevel.Text = Me._gauge.mData.fDobberLevel.Value.ToString("F0")
                    End If
                    Me.setMeasureTime()
                End If
                ' Runs after every mission, so the button state is re-evaluated on each gauge
                ' event.
                Me.checkControl(sender, True)
            End If
        End If

    End Sub
    Private Sub _gauge_valueReceived(ByVal sender As Object, ByVal e As GaugeValueReceivedEventArgs) Handles _gauge.eValueReceived
        If Not Me.DesignMode AndAlso Me.mLoaded = True Then
            If Me.xDobberLevel.InvokeRequired Then
                Dim d As New _gauge_valueReceivedCaller(AddressOf _gauge_valueReceived)
                Me.xDobberLevel.BeginInvoke(d, New Object() {sender, e})
            Else
                ' Only float-level values update the display; other value types are ignored here.
                If e.mGaugeValueType = DalnoLix.ShareModule.EnumGaugeValueType.浮子高度 Then
                    If Me._gauge.mData.fDobberLevel.HasValue Then
                        Me.xDobberLevel.Text = Me._gauge.mData.fDobberLevel.Value.ToString("F0")
                    End If
                End If
            End If
        End If

    End Sub


    ''' <summary>
    ''' Enables the start button only for remote-access gauges. The call has no effect off the UI
    ''' thread, and mgauge must be set.
    ''' </summary>
    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)
        If Not Me.InvokeRequired Then
            If Me.mgauge.mIsCommDirectly Then '设备模式为本地直接访问
                Me.xButtonStartDensityMeasure.Enabled = False
            Else                '设备模式为远程访问         
                Me.xButtonStartDensityMeasure.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the labels from the gauge's current data and binds the grid to mMultiDensityList;
    ''' nothing is shown when the gauge has no tank.
    ''' </summary>
    Public Sub loadData()
        ' Columns come from the designer; auto-generation would add one per property of the list
        ' items.
        Me.xDataGridViewDensity.AutoGenerateColumns = False
        If Not Me.mgauge.mContextTank Is Nothing Then

            ' Density shows one decimal and float level none: 812.46 becomes "812.5" and 1234.6
            ' becomes "1235".
            If Me._gauge.mData.fServoDensity.HasValue Then
                Me.xServoDensity.Text = Me._gauge.mData.fServoDensity.Value.ToString("F1")
            End If

            ' Shows the tank's last measure time until a run starts; later the elapsed time or the
            ' completion time replaces it.
            If Me._gauge.mContextTank.fServoMeasureTime.HasValue Then
                Me.xTextDensityTime.Text = Me._gauge.mContextTank.fServoMeasureTime.Value.ToString
            End If
            If Me._gauge.mData.fServoDensity.HasValue Then
                Me.xTextCurrentDensity.Text = Me._gauge.mData.fServoDensity.Value.ToString("F1")
            End If
            If Me._gauge.mData.fDobberLevel.HasValue Then
                Me.xDobberLevel.Text = Me._gauge.mData.fDobberLevel.Value.ToString("F0")
            End If
            Me.xDataGridViewDensity.DataSource = Me._gauge.mData.mMultiDensityList
            checkControl(Me, False)
        End If

    End Sub
    Private Sub xButtonStartDensityMeasure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xButtonStartDensityMeasure.Click
        ' Each guard shows a message and returns before anything changes, checked in order: gauge,
        ' tank, protocol type, tank still state.
        If Me._gauge Is Nothing Then
            MsgBox("当前仪表对像不存在，不能执行仪表操作。", , MyHub.mBase.appTitle)
            Exit Sub
        End If

        If Me._gauge.mContextTank Is Nothing Then
            MsgBox("当前仪表没有关联罐对像，不能执行仪表操作。", , MyHub.mBase.appTitle)
            Exit Sub
        End If
        If Not TypeOf Me._gauge.mContextProtocol Is ProtocolEnraf Then
            MsgBox("当前仪表类型不是Enraf仪表，不能执行当前仪表操作。", , MyHub.mBase.appTitle)
            Exit Sub
        End If
        If Me._gauge.mContextTank.getRunStatusTruly <> DalnoLix.ShareModule.EnumTankWorkState.still Then
            MsgBox("当前罐不处于静止状态，不能执行当前仪表操作。", , MyHub.mBase.appTitle)
            Exit Sub
        End If
        If MsgBox("是否开始密度测量", MsgBoxStyle.YesNo, MyHub.mBase.appTitle) = MsgBoxResult.No Then
            Exit Sub
        End If
        ' Elapsed time counts from before the request is sent.
        Me._beginTime = Date.Now
        Me.xButtonStartDensityMeasure.Enabled = False
        Dim re = Me._gauge.startDensityMeasuring(False)
        ' On failure the gauge's own message is shown and _run stays False, so real-time events do
        ' not drive the timer.
        If re.mResult <> EMSuccessFail.resultSuccess Then
            MsgBox(re.mInfo, , MyHub.mBase.appTitle)
            Exit Sub
        End If
        re = Nothing
        ' Set only after success, so the timer refreshes only for an accepted request.
        Me._run = True
        If Me._gauge.mData.fDobberLevel.HasValue Then
            Me.xDobberLevel.Text = Me._gauge.mData.fDobberLevel.Value.ToString("F0")
        End If
        setMeasureTime()
    End Sub
    ''' <summary>
    ''' 显示测量时间，只在实时数据接收到后刷新。主要用于显示测量的时长。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub setMeasureTime()
        ' Only Hours, Minutes and Seconds are shown, so whole days drop out: 1 day 2 h 5 min 9 s
        ' displays as 2时5分9秒.
        Dim x = Date.Now.Subtract(Me._beginTime)
        Me.xTextDensityTime.Text = String.Format("{0}时{1}分{2}秒", x.Hours, x.Minutes, x.Seconds)
    End Sub
    ''' <summary>
    ''' Listeners hear of completion first, then the final density, float level and measurement time
    ''' are shown.
    ''' </summary>
    Private Sub densityMeasuringComplete(ByVal pMessage As String, ByVal pValue As Object, ByVal pResultStatus As EMMessageStatus)
        If Not Me.DesignMode AndAlso Me.mLoaded = True Then
            If Me.InvokeRequired Then
                Dim d As New densityMeasuringCompleteCaller(AddressOf densityMeasuringComplete)
                Me.BeginInvoke(d, New Object() {pMessage, pValue, pResultStatus})
            Else
                If Not Me.eMissionCompleteEvent Is Nothing Then
                    RaiseEvent eMissionComplete(pMessage, pValue, pResultStatus)
                End If
                If Me._gauge.mData.fServoDensity.HasValue Then
                    xServoDensity.Text = Me._gauge.mData.fServoDensity.Value.ToString("F1")
                End If

                If Me._gauge.mData.fDobberLevel.HasValue Then
                    Me.xDobberLevel.Text = Me._gauge.mData.fDobberLevel.Value.ToString("F0")
                End If
                If Me._gauge.mData.fServoDensityTime.HasValue Then
                    ' On completion the box shows the clock time of the measurement instead of the
                    ' running duration.
                    Me.xTextDensityTime.Text = Me._gauge.mData.fServoDensityTime.Value.ToLongTimeString
                End If
                Me.xDataGridViewDensity.Refresh()
                Me.xDataGridViewDensity.Update()

                ' Clearing _run stops later real-time events from overwriting the completion time
                ' with elapsed time.
                Me._run = False

            End If


        End If
    End Sub


    Private Sub xDataGridViewDensity_DataBindingComplete(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles xDataGridViewDensity.DataBindingComplete
        Dim mDisplayIndex As Integer '显示的序号

        ' After an add or a full reset, rows are renumbered from 1 by writing into the index
        ' cells; three rows get 1, 2, 3.
        If e.ListChangedType = System.ComponentModel.ListChangedType.ItemAdded OrElse _
        e.ListChangedType = System.ComponentModel.ListChangedType.[Reset] Then
            mDisplayIndex = 0
            For Each gridRow As DataGridViewRow In Me.xDataGridViewDensity.Rows

                mDisplayIndex += 1
                gridRow.Cells(Me.xColumnDensityIndex.Index).Value = mDisplayIndex
            Next
        End If
    End Sub
#Region "实现接口IFormPart"
    Public Property mLoaded() As Boolean
        Set(ByVal value As Boolean)
            Me._Loaded = value
        End Set
        Get
            Return Me._Loaded
        End Get
    End Property


    ''' <summary>
    ''' Stores nothing; only re-evaluates the start button.
    ''' </summary>
    Public Sub saveData(ByVal pSaveToStorage As Boolean)
        Me.checkControl(Me, False)
    End Sub


    Public Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean
        Try
            Return True
        Catch ex As Exception
            If pThrowException Then
                Throw ex
            Else
                checkReady = False
            End If
        End Try
    End Function
#End Region

    Private Sub UCEnrafDensityMeasure_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not Me.DesignMode Then
            ' loadData runs before mLoaded is set, so the setter and gauge handlers start updating
            ' the UI only after this first fill.
            Me.loadData()
            Me.mLoaded = True
        End If
    End Sub

    Private Sub UCEnrafDensityMeasure_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        ' Clearing the event fields and the WithEvents gauge drops subscribers and detaches the
        ' gauge handlers, so a gauge that outlives the control stops calling into it.
        Me.changedEvent = Nothing
        Me.eMissionCompleteEvent = Nothing
        Me._gauge = Nothing
        Me.mLoaded = False
    End Sub

End Class
