' Hosts a panel that shows a gauge's multi-point temperature grid and its average product, vapour
' and location readings, and lets the user start a point or an average temperature measurement.
' Start requests go to the gauge, and its mission events come back through _gauge_estatusChanged.
' That handler moves them onto the UI thread, refreshes the display, raises eMissionComplete and
' re-enables the buttons. The _run flag links a start request to its completion, and mLoaded keeps
' gauge events and property sets from touching the grid before the Load event has bound it.
Imports DalnoLix.Entity
Imports DalnoLix.ShareModuleV201

Public Class UCEnrafTemMeasure


    ''' <summary>
    ''' Set True when a measurement is started and reset when its completion is handled, so
    ''' Level_Measure events refresh the grid only while a measurement is pending.
    ''' </summary>
    Private _run As Boolean = False
    Public Event eMissionComplete As measuringCompleteHandler


    Public Event changed(ByVal sender As Object, ByVal e As EventArgs)
    Private WithEvents _gauge As GaugeEnraf
    Private _Loaded As Boolean

    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

    Public Property mgauge() As GaugeEnraf
        Get
            Return _gauge

        End Get
        Set(ByVal value As GaugeEnraf)
            _gauge = value
            ' Before Load has run, no reload happens here, because UCTemMeasure_Load calls
            ' loadData itself.
            If Me.mLoaded Then Call loadData()

        End Set
    End Property

    ''' <summary>
    ''' Gauge events may arrive on a worker thread, so the handler re-posts itself through
    ''' BeginInvoke and does its work only on the UI thread. Events that arrive before the control
    ''' is loaded are dropped.
    ''' </summary>
    Private Sub _gauge_estatusChanged(sender As Object, e As GaugeMissionEventArgs) Handles _gauge.eMissionExecute
        If Me.DesignMode Then Exit Sub
        If Not Me.mLoaded Then Exit Sub
        If Me.InvokeRequired Then
            Dim d As New _gauge_estatusChangedCaller(AddressOf _gauge_estatusChanged)
            Me.BeginInvoke(d, New Object() {sender, e})
        Else
            Select Case e.mGaugeMission
                Case DalnoLix.ShareModule.EnumGaugeMission.Tem_Measure
                    Me.temMeasuringComplete(e.mInfo, e.muserData, e.minfoStatus)
                Case DalnoLix.ShareModule.EnumGaugeMission.AvgTem_Measure
                    Me.avgTemMeasuringComplete(e.mInfo, e.muserData, e.minfoStatus)
                Case DalnoLix.ShareModule.EnumGaugeMission.Level_Measure  ' Tank level 触发刷新
                    If _run Then
                        xDataGridViewTem.Refresh()
                        xDataGridViewTem.Update()
                    End If
                Case Else

            End Select
            ' This runs after every mission type, so a button disabled by a click is re-enabled
            ' once the gauge stops communicating directly.
            Call checkControl(sender, True)
        End If
    End Sub

    Public Sub checkControl(ByVal sender As Object, ByVal pIsChange As Boolean)

        ' Called off the UI thread, it does nothing, because touching the buttons there would be a
        ' cross-thread access.
        If Me.InvokeRequired Then Exit Sub
        If Me.mgauge.mIsCommDirectly Then
            xButtonAvgTem.Enabled = False
            xButtonTemValue.Enabled = False
        Else
            xButtonTemValue.Enabled = True
            xButtonAvgTem.Enabled = True
        End If
    End Sub

    Public Function checkReady(Optional ByVal pThrowException As Boolean = False) As Boolean
        Try
            Return True
        Catch ex As Exception
            If pThrowException Then
                Throw ex
            Else
                Return False
            End If
        End Try
    End Function

    Public Sub loadData()
        ' With column generation off, only the designer's columns show, including the row number
        ' column filled in DataBindingComplete. _gauge must be set before this call.
        xDataGridViewTem.AutoGenerateColumns = False
        xDataGridViewTem.DataSource = Me._gauge.mData.mMultiTemperature
        xDataGridViewTem.Refresh()

        showAvgTem()
        Call checkControl(Me, False)
    End Sub

    Private Sub temMeasuringComplete(ByVal pMessage As String, ByVal pValue As Object, ByVal pResultStatus As EMMessageStatus)

        If Me.InvokeRequired Then
            Dim d As New temMeasuringCompleteCaller(AddressOf temMeasuringComplete)
            Me.BeginInvoke(d, New Object() {pMessage, pValue, pResultStatus})
        Else
            ' The grid is redrawn before eMissionComplete is raised, so subscribers see the new
            ' readings.
            xDataGridViewTem.Refresh()
            xDataGridViewTem.Update()
            RaiseEvent eMissionComplete(pMessage, pValue, pResultStatus)
            _run = False
        End If

    End Sub

    Private Sub avgTemMeasuringComplete(ByVal pMessage As String, ByVal pValue As Object, ByVal pResultStatus As EMMessageStatus)

        If Me.InvokeRequired Then
            Dim d As New avgTemMeasuringCompleteCaller(AddressOf avgTemMeasuringComplete)
            Me.BeginInvoke(d, New Object() {pMessage, pValue, pResultStatus})
        Else
            RaiseEvent eMissionComplete(pMessage, pValue, pResultStatus)
            showAvgTem()
            _run = False
        End If

    End Sub

    Private Sub xDataGridViewTem_DataBindingComplete(sender As Object, e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles xDataGridViewTem.DataBindingComplete
        ' On every add or reset the row number column is rewritten from 1. With three rows, they
        ' get 1, 2 and 3.
        If e.ListChangedType = System.ComponentModel.ListChangedType.ItemAdded OrElse e.ListChangedType = System.ComponentModel.ListChangedType.Reset Then
            Dim I As Integer = 0
            For Each nRow As DataGridViewRow In xDataGridViewTem.Rows()
                I += 1
                nRow.Cells(xColumnIndex.Index).Value = I
            Next
        End If
    End Sub

    Private Sub xButtonTemValue_Click(sender As Object, e As EventArgs) Handles xButtonTemValue.Click
        If _gauge Is Nothing Then
            MsgBox("当前仪表对像不存在，不能执行仪表操作。", vbOKOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If

        If TypeOf (_gauge.mContextProtocol) IsNot ProtocolEnraf Then
            MsgBox("当前仪表类型不是Enraf仪表，不能执行当前仪表操作。", vbOKOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If
        ' While the gauge is communicating directly, a new request is refused and the current
        ' measurement info is shown instead.
        If _gauge.mIsCommDirectly Then
            MsgBox("当前仪表正在执行" & _gauge.getMeasureInfo, vbOKOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If

        If MsgBox("是否开始温度测量", vbYesNo, MyHub.mBase.appTitle) = vbNo Then Exit Sub
        ' The button stays disabled until a later mission event runs checkControl and finds the
        ' gauge free.
        xButtonTemValue.Enabled = False
        _gauge.startTemMeasuring(False)
        _run = True
    End Sub

    Private Sub xButtonAvgTem_Click(sender As Object, e As EventArgs) Handles xButtonAvgTem.Click
        If _gauge.mIsCommDirectly Then
            MsgBox("当前仪表正在执行" & _gauge.getMeasureInfo, vbOKOnly, MyHub.mBase.appTitle)
            Exit Sub
        End If


        If MsgBox("是否开始平均温度测量", vbYesNo, MyHub.mBase.appTitle) = vbNo Then Exit Sub
        xButtonAvgTem.Enabled = False
        _gauge.startAvgTemMeasuring(False)
        _run = True
        ' This shows the stored values right away, before the new average arrives through
        ' avgTemMeasuringComplete.
        showAvgTem()
    End Sub

    Private Sub showAvgTem()
        ' A field without a value leaves its text box unchanged, so earlier readings stay on
        ' screen. F2 turns 18.456 into "18.46", and F0 turns 1234.6 into "1235".
        If _gauge.mData.mAvgTemperature.HasValue Then
            xProductAvgTem.Text = _gauge.mData.mAvgTemperature.Value.ToString("F2")
        End If
        If _gauge.mData.fVapourTemp.HasValue Then
            xGasAvgTem.Text = _gauge.mData.fVapourTemp.Value.ToString("F2")
        End If

        If _gauge.mData.mAvgTemInstallLocation.HasValue Then
            xAvgTemLocation.Text = _gauge.mData.mAvgTemInstallLocation.Value.ToString("F0")
        End If

    End Sub

    Public Property mLoaded() As Boolean
        Get
            Return _Loaded

        End Get
        Set(ByVal value As Boolean)
            _Loaded = value

        End Set
    End Property

    Public Sub saveData(ByVal pSaveToStorage As Boolean)
        Call checkControl(Me, False)
    End Sub

    Private Sub UCTemMeasure_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Me.DesignMode Then Exit Sub
        ' loadData runs before mLoaded is set, so gauge events and the mgauge setter stay inactive
        ' until the grid is bound.
        loadData()
        mLoaded = True
    End Sub

    ''' <summary>
    ''' These delegates match the handler signatures so that BeginInvoke can call the same methods
    ''' again on the UI thread.
    ''' </summary>
    Private Delegate Sub _gauge_estatusChangedCaller(ByVal sender As Object, ByVal e As GaugeMissionEventArgs)
    Private Delegate Sub avgTemMeasuringCompleteCaller(ByVal pMessage As String, ByVal pValue As Object, ByVal pResultStatus As EMMessageStatus)
    Private Delegate Sub temMeasuringCompleteCaller(ByVal pMessage As String, ByVal pValue As Object, ByVal pResultStatus As EMMessageStatus)

End Class
