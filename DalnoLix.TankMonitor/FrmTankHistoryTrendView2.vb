' A form for viewing a tank's history as a trend chart. The user picks a tank, a trend field and a
' time window, and the form queries the history rows and binds them to a ReportViewer local
' report. On load, the form defaults the window to the last two days, fills the tank and field
' combos and starts listening for global events. The View button checks the inputs and then runs
' the load between busy-start and busy-end notifications. If a global login-status change finds
' the user logged out, the form closes.
Imports DalnoLix.ShareModuleV201

Public Class FrmTankHistoryTrendView2


    Private WithEvents _globalEvent As GlobalEvent
    ''' <summary>
    ''' Target number of points for filterData, which resets it to 1000 on every call.
    ''' </summary>
    Private _TemDataCount As Integer = 1000
    Private Sub FrmTankHistoryTrendView_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub FrmTankHistoryTrendView_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The default two-day window sits inside the 30-day limit that xView_Click enforces.
        xBegin.Value = Date.Now.AddDays(-2)
        xEnd.Value = Date.Now
        TMLoadProxy.mOne.loadAllTank(xTankList.ComboBoxEx, False)
        bindField()

        ' Assigning the WithEvents field is what hooks up _globalEvent_globalStatusChange, so no
        ' status events reach the form before this line.
        _globalEvent = New GlobalEvent
        checkControl(Me, True)
        mBase.mAppLog.addUserLog(EMLogType.运行日志, mModuleMain.getExtendKey, "查看了历史趋势图")
    End Sub


    '绑定趋势类型数据
    Private Sub bindField()
        With xField.ComboBoxEx
            .DisplayMember = "mText"
            .ValueMember = "mValue"
            ' SelectedValue then yields each entry's mValue, which xView_Click passes to loadData
            ' as the field name, while the report title uses the displayed mText.
            .DataSource = TankDataColumn.getAlertEntityInfos
        End With
    End Sub

    Private Sub loadData(pField As String)
        If String.IsNullOrEmpty(pField) Then
            MsgBox("请选择有效的趋势数据类型", , mBase.appTitle)
            Exit Sub
        End If
        Dim mTrendData As New List(Of HistoryTrendData)

        If xTankList.SelectedIndex < 0 Then
            MsgBox("请选择罐", , mBase.appTitle)
            Exit Sub
        End If

        ' DirectCast throws unless the tank combo's SelectedValue is a Guid, and xView_Click's Try
        ' catches that exception.
        Dim mTankGID = DirectCast(xTankList.ComboBoxEx.SelectedValue, Guid)

        mTrendData = loadData_2(pField, mTankGID)

        ' The new rows are bound first, then the title parameter is set, and RefreshReport redraws
        ' the chart with both.
        xDataBindingSource.DataSource = mTrendData
        Dim paramList As New List(Of Microsoft.Reporting.WinForms.ReportParameter)
        paramList.Add(New Microsoft.Reporting.WinForms.ReportParameter("ReportTitle", xField.ComboBoxEx.Text))
        ReportViewer1.LocalReport.SetParameters(paramList)
        ReportViewer1.RefreshReport()
    End Sub

    Private Function loadData_2(pField As String, pTankGID As Guid) As List(Of HistoryTrendData)
        Dim mRealData As New List(Of HistoryTrendData)

        ' Using disposes the data access object even when getTrendList throws. The time window is
        ' read straight from the two pickers.
        Using mHistoryDBA = New TankHistoryDataDBAccess(pTankGID)
            mRealData = mHistoryDBA.getTrendList(pField, xBegin.Value, xEnd.Value)
        End Using

        Return mRealData
    End Function


    ''' <summary>
    ''' Downsamples rows ordered by ascending mTime. The span from the first row to the last is cut
    ''' into 1000 equal slices, and the first row in each slice is kept. For example, 5000 rows over
    ''' 10000 seconds give 10-second slices, so with rows every 2 seconds the rows at 0, 10, 20 and
    ''' so on are kept. A list of 1000 rows or fewer is returned unchanged, as the same instance.
    ''' </summary>
    Private Function filterData(pTable As List(Of HistoryTrendData)) As List(Of HistoryTrendData)
        _TemDataCount = 1000
        Dim mNewTable As New List(Of HistoryTrendData)
        If pTable.Count <= _TemDataCount Then
            Return pTable
        End If
        Dim mSpan As TimeSpan = pTable(pTable.Count - 1).mTime.Subtract(pTable(0).mTime)
        Dim mEachSpan As Double = mSpan.TotalSeconds / _TemDataCount
        Dim I As Integer = 0
        Dim mBeginTime As Date = pTable(0).mTime
        Dim mEndTime As Date = mBeginTime.AddSeconds(mEachSpan)
        Dim mIsAdd As Boolean = False

        While (I < pTable.Count - 1 AndAlso _TemDataCount < pTable.Count AndAlso Date.Compare(mBeginTime, pTable(pTable.Count - 1).mTime) < 0)
            While ((I < pTable.Count - 1) AndAlso (Date.Compare(pTable(I).mTime, mBeginTime) >= 0 AndAlso Date.Compare(pTable(I).mTime, mEndTime) < 0))
                If Not mIsAdd Then
                    mIsAdd = True
                    mNewTable.Add(pTable(I))
                End If
                I = I + 1
            End While
            mBeginTime = mEndTime
            mEndTime = mBeginTime.AddSeconds(mEachSpan)
            ' Clearing the flag lets the next slice contribute its own first row.
            mIsAdd = False

        End While
        Return mNewTable

    End Function

    Private Sub checkControl(sender As Object, pIsChanged As Boolean)

    End Sub

    Private Delegate Sub _globalEvent_globalStatusChangeCaller(ByVal sender As System.Object, ByVal e As GlobalStatusChangedEventArgs)
    Private Sub _globalEvent_globalStatusChange(sender As Object, e As GlobalStatusChangedEventArgs) Handles _globalEvent.globalStatusChange
        ' The event can arrive on another thread. BeginInvoke re-posts this same handler to the
        ' form's thread without waiting, so Close only runs on the UI thread.
        If Me.InvokeRequired Then
            Dim d As New _globalEvent_globalStatusChangeCaller(AddressOf _globalEvent_globalStatusChange)
            Me.BeginInvoke(d, New Object() {sender, e})
            Exit Sub
        End If

        Select Case e.mGlobalStatus
            Case GlobalStatuChangedEmum.登录状态
                ' Only a logout closes the form, and every other status is ignored.
                If mBase.mUserManager.isLogin = False Then
                    Me.Close()

                End If
        End Select
    End Sub

    Private Sub xClose_Click(sender As Object, e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub xEnd_ValueChanged(sender As Object, e As System.EventArgs)
        Dim mTimeSpan As TimeSpan = xEnd.Value.Subtract(xBegin.Value)
        ' Keeps the end time after the begin time. If end is set 35 days after begin, begin moves
        ' to 30 days before end. If end is set at or before begin, begin moves to one day before
        ' end.
        If mTimeSpan.TotalDays <= 0 Then
            xBegin.Value = xEnd.Value.AddDays(-1)
        ElseIf Math.Abs(mTimeSpan.TotalDays) > 30 Then
            xBegin.Value = xEnd.Value.AddDays(-30)
        End If
    End Sub

    Private Sub xBegin_ValueChanged(sender As Object, e As System.EventArgs)
        Dim mTimeSpan As TimeSpan = xEnd.Value.Subtract(xBegin.Value)
        ' Mirrors the end-picker rule but moves the end time, for example to one day after begin
        ' when begin is set past end.
        If mTimeSpan.TotalDays <= 0 Then
            xEnd.Value = xBegin.Value.AddDays(1)
        ElseIf Math.Abs(mTimeSpan.TotalDays) > 30 Then
            xEnd.Value = xBegin.Value.AddDays(30)
        End If
    End Sub

    Private Sub xTankList_SelectedIndexChanged(sender As Object, e As System.EventArgs)
        checkControl(Me, True)
    End Sub

    Private Sub xView_Click(sender As Object, e As System.EventArgs) Handles xView.Click

        If xField.SelectedIndex < 0 Then
            MsgBox("请选择要查看的数据类型", , mBase.appTitle)
            Exit Sub
        End If
        Dim mTimeSpan As TimeSpan = xEnd.Value.Subtract(xBegin.Value)
        ' The same limits are checked again here, so no query runs with a reversed range or one
        ' longer than 30 days.
        If mTimeSpan.TotalDays <= 0 Then
            MsgBox("结束时间必须晚于开始时间，请重新设置时间", , mBase.appTitle)
            Exit Sub
        ElseIf Math.Abs(mTimeSpan.TotalDays) > 30 Then
            MsgBox("历史趋势图总时间不能大于30天。", , mBase.appTitle)
            Exit Sub
        End If


        ' Finally always raises the matching busy-end. Any exception is only written to the debug
        ' log, so the user sees no error dialog.
        mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.开始, "正在显示报表...")
        Try
            loadData(CStr(xField.ComboBoxEx.SelectedValue))
        Catch ex As Exception
            mBase.mDebugLog.writerError(Me, ex, "FrmTankHistoryTrendView.xLoad_Click")
        Finally
            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.结束, "打开报表")
        End Try
        checkControl(Me, True)
    End Sub


    Private Sub xClose_Click_1(sender As Object, e As EventArgs) Handles xClose.Click
        Me.Close()
    End Sub
End Class
