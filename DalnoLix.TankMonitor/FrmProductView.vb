' Shows a local report of tank data and keeps it current while the form is open. refreshReport
' reloads the table through the shared connection, filters it without the product filter, binds it
' and sets the warehouse name parameter. It runs on load, on every timer tick, and when another
' sender raises a tank-filter or config-end event. Global view changes close the form unless the
' target is the tank monitor's product view. Handlers called off the UI thread re-post themselves
' with BeginInvoke.
Imports DalnoLix.Base
Imports Microsoft.Reporting.WinForms
''' <summary>
''' 类显示名称：产品分布图预览界面。FrmProductView
''' </summary>
Public Class FrmProductView
    ''' <summary>
    ''' Both event sources are assigned in Load and set to Nothing on close, which detaches the
    ''' handlers below.
    ''' </summary>
    Private WithEvents _GlobalEvent As GlobalEvent
    Private WithEvents _MyEvent As MyEvent

    Private _TableView As DataView

    Private Delegate Sub _GlobalEvent_eGlobalViewChangeCaller(ByVal sender As Object, ByVal e As GlobalViewChangeEventArgs)
    Private Delegate Sub _MyEvent_eTMEventCaller(ByVal sender As Object, ByVal e As TMEventArgs)

    Private Sub FrmProductView_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        _GlobalEvent = Nothing
        _MyEvent = Nothing
        ' The timer stops before the viewer is disposed, so a late tick cannot refresh a disposed
        ' viewer.
        xTimer1.Stop()
        xReportViewer1.Dispose()
        xReportViewer1 = Nothing
    End Sub

    Private Sub FrmProductView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _GlobalEvent = MyHub.mBase.mGlobalEvent
        _MyEvent = MyHub.mModuleMain.mEvent

        refreshReport()
        xTimer1.Start()
    End Sub

    ''' <summary>
    ''' 重新生成报表
    ''' </summary>
    Private Sub refreshReport()
        Dim tb As New DsTank.Data_TankDataTable
        Try
            Using ta As New DsTankTableAdapters.Data_TankTableAdapter
                ta.Connection = MyHub.mBase.connection
                ta.Fill(tb)
            End Using
            ' Each refresh builds a new table and view, and the binding source is pointed at the
            ' new view.
            _TableView = New DataView(tb)
            '注意：产品视图中不使用产品过滤器
            _TableView.RowFilter = MyHub.mModuleMain.mTankView.mTankFileter.getDataTankFilterIgnoreProduct(tb)
            xData_TankDataTableBindingSource.DataSource = _TableView
            '设置动态仓库名称参数
            Dim Parameters As New List(Of ReportParameter)
            Parameters.Add(New ReportParameter("warehouseName", MyHub.mBase.mGlobalProperty.mWarehouseName))
            xReportViewer1.LocalReport.SetParameters(Parameters)
            xReportViewer1.RefreshReport()
        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "FrmProductView.refreshReport")
        End Try
    End Sub

    Private Sub _GlobalEvent_eGlobalViewChange(ByVal sender As Object, ByVal e As GlobalViewChangeEventArgs) Handles _GlobalEvent.eGlobalViewChange
        ' In multi-view mode the form ignores view changes entirely.
        If MyHub.mBase.mGlobalProperty.mMultiView Then Exit Sub
        If Me.IsDisposed Then Exit Sub
        If Not Me.Visible Then Exit Sub
        If Me.InvokeRequired Then
            Me.BeginInvoke(New _GlobalEvent_eGlobalViewChangeCaller(AddressOf _GlobalEvent_eGlobalViewChange), New Object() {sender, e})
            Exit Sub
        End If
        ' A change to the tank monitor with any other form index still closes this form.
        If e.mModule <> ExtendModuleEnum.tankMonitor Or e.mFormIndex <> WindowsTankViewEnum.ProductView Then
            Me.Close()
        Else
            Me.Show()
        End If
    End Sub

    Private Sub xClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xClose.Click
        Me.Close()
    End Sub

    Private Sub _MyEvent_eTMEvent(ByVal sender As Object, ByVal e As TMEventArgs) Handles _MyEvent.eTMEvent
        If sender Is Nothing Then Exit Sub
        ' Events this form raised itself are skipped.
        If Me.Equals(sender) Then Exit Sub
        If Me.InvokeRequired Then ' 在主线程外被调用，则切换到主线程调用
            ' 窗体可见才切换调用，否则终止调用
            If Not Me.Visible Then Exit Sub
            If Me.IsDisposed Then Exit Sub ' 窗口已释放
            Me.BeginInvoke(New _MyEvent_eTMEventCaller(AddressOf _MyEvent_eTMEvent), New Object() {sender, e})
            Exit Sub
        Else
            ' All other event kinds are ignored.
            If e.mEvent = EnumCommon.EnumTMEvents.tankFileter OrElse e.mEvent = EnumCommon.EnumTMEvents.tankMonitorConfigEnd Then refreshReport()
        End If
    End Sub

    Private Sub xTimer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xTimer1.Tick
        refreshReport()
    End Sub
End Class
