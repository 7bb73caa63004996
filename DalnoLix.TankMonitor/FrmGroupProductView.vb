''' <summary>
''' Shows a report of tank data rows filtered by the tank view's current filter, ignoring the group
''' part, with warehouse and product name passed as report parameters. Load attaches the shared
''' event sources, builds the report once and starts a timer that rebuilds it on every tick. Tank
''' filter and monitor-configuration-end events from other senders also rebuild it. A global view
''' change closes the form unless it targets the Tank module at form index 9. Both event handlers
''' re-post themselves to the UI thread with BeginInvoke.
''' </summary>
Public Class FrmGroupProductView

    Private WithEvents _GlobalEvent As GlobalEvent
    Private WithEvents _MyEvent As MyEvent
    Private _TableView As DataView
    Private Sub FrmGroupProductView_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Clearing the WithEvents fields detaches their Handles handlers, so the shared event
        ' objects stop calling into the closed form.
        _GlobalEvent = Nothing
        _MyEvent = Nothing
        ' The timer is stopped before the viewer is disposed, so no later tick runs refreshReport
        ' against a disposed viewer.
        xTimer1.Stop()
        xReportViewer1.Dispose()
        xReportViewer1 = Nothing

    End Sub

    Private Sub FrmGroupProductView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        _GlobalEvent = MyHub.mBase.mGlobalEvent
        _MyEvent = MyHub.mModuleMain.mEvent
        refreshReport()
        xTimer1.Start()
    End Sub

    ''' <summary>
    ''' Refills a new table from the database on each call and rebinds a filtered view. Any
    ''' exception is logged and swallowed, leaving the previous report on screen.
    ''' </summary>
    Private Sub refreshReport()
        Dim da As New DsTank.Data_TankDataTable
        Try
            Using ta As New DalnoLix.DsTankTableAdapters.Data_TankTableAdapter
                ta.Connection = MyHub.mBase.connection
                ta.Fill(da)
            End Using
            _TableView = New DataView(da)
            ' The filter expression is built from the freshly filled table.
            _TableView.RowFilter = MyHub.mModuleMain.mTankView.mTankFileter.getDataTankFilterIgnoreGroup(da)
            xData_TankDataTableBindingSource.DataSource = _TableView


            Dim xParams As New List(Of Microsoft.Reporting.WinForms.ReportParameter)
            xParams.Add(New Microsoft.Reporting.WinForms.ReportParameter("warehouseName", MyHub.mBase.mGlobalProperty.mWarehouseName))

            ' An empty or Nothing product name sends a fixed label instead.
            If String.IsNullOrEmpty(MyHub.mModuleMain.mTankView.mTankFileter.mProductName) Then
                xParams.Add(New Microsoft.Reporting.WinForms.ReportParameter("productName", "全部产品"))
            Else
                xParams.Add(New Microsoft.Reporting.WinForms.ReportParameter("productName", MyHub.mModuleMain.mTankView.mTankFileter.mProductName))
            End If

            Me.xReportViewer1.LocalReport.SetParameters(xParams)
            Me.xReportViewer1.RefreshReport()

        Catch ex As Exception
            MyHub.mBase.mDebugLog.writerError(Me, ex, "FrmGroupProductView.refreshReport")
        End Try

    End Sub

    Private Delegate Sub _GlobalEvent_eGlobalViewChangeCaller(ByVal sender As Object, ByVal e As GlobalViewChangeEventArgs)
    Private Sub _GlobalEvent_eGlobalViewChange(ByVal sender As Object, ByVal e As GlobalViewChangeEventArgs) Handles _GlobalEvent.eGlobalViewChange
        ' In multi-view mode view changes are ignored and the form stays open.
        If MyHub.mBase.mGlobalProperty.mMultiView Then Exit Sub
        If Me.IsDisposed Then Exit Sub
        If Me.Visible = False Then Exit Sub
        ' The re-posted call repeats the disposed and visible checks on the UI thread.
        If Me.InvokeRequired Then
            Dim d As New _GlobalEvent_eGlobalViewChangeCaller(AddressOf _GlobalEvent_eGlobalViewChange)
            Me.BeginInvoke(d, New Object() {sender, e})
            Exit Sub
        End If
        If e.mModule <> ExtendModuleEnum.Tank Then Me.Close() : Exit Sub
        If e.mFormIndex <> 9 Then Me.Close() : Exit Sub

        Me.Show()
    End Sub


    Private Sub xClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xClose.Click
        Me.Close()
    End Sub


    Private Delegate Sub _MyEvent_eTMEventCaller(ByVal sender As Object, ByVal e As TMEventArgs)
    Private Sub _MyEvent_eTMEvent(ByVal sender As Object, ByVal e As TMEventArgs) Handles _MyEvent.eTMEvent
        If sender Is Nothing Then Exit Sub
        ' Events raised by this form itself are ignored.
        If Me.Equals(sender) Then Exit Sub
        If Me.InvokeRequired Then
            ' These checks run only on the cross-thread path.
            If Me.Visible = False Then Exit Sub
            If Me.IsDisposed Then Exit Sub
            Dim d As New _MyEvent_eTMEventCaller(AddressOf _MyEvent_eTMEvent)
            Me.BeginInvoke(d, New Object() {sender, e})
            Exit Sub
        End If

        If e.mEvent = EnumCommon.EnumTMEvents.tankFileter OrElse e.mEvent = EnumCommon.EnumTMEvents.tankMonitorConfigEnd Then
            refreshReport()
        End If

    End Sub

    ''' <summary>
    ''' Each tick reloads the whole table from the database.
    ''' </summary>
    Private Sub xTimer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles xTimer1.Tick
        refreshReport()
    End Sub
End Class
