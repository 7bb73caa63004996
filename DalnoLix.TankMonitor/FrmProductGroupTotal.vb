' Shows a local report of product totals for one tank group over a chosen time range. Loading the
' form sets the default range, and the search button queries the rows, binds them to the report,
' passes header parameters and renders it. The export handler names the exported file from the
' group selection and today's date.
Imports DalnoLix.Base
Imports DalnoLix.Entity
Imports Lorvinix.DBProxy
Imports Microsoft.Reporting.WinForms


Public Class FrmProductGroupTotal

    Private Sub FrmProductGroupTotal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The default range starts exactly 48 hours before now. For example, if the form opens
            ' at 10:00 today, the range begins at 10:00 two days earlier.
            dtpBeginTime.Value = DateTime.Now.AddDays(-2)
            dtpEndTime.Value = DateTime.Now
        Catch ex As Exception
            mBase.mDebugLog.writerError("FrmTankGroupTotal.FrmTankGroupTotal_Load", ex)
            MsgBox("显示报表出现错误:" & ex.Message, , mBase.appTitle)
        End Try
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        ' This blocks a second click while the query runs. The Finally block turns the button back
        ' on, whether the query succeeds or fails.
        btnSearch.Enabled = False
        Try
            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.BusyStart, "正在显示报表...")

            Using xProxy As New View_TankTaskBDBAccess
                ' The history command timeout is set before loadGroup runs, so it applies to this
                ' range query.
                xProxy.mDBAgent.mCommandTimeout = mBase.mGlobalProperty.mHistoryNormalCommandTimeout
                View_TankTaskBBindingSource.DataSource = xProxy.loadGroup(xTankSelect1.mTankGroupGID, dtpBeginTime.Value, dtpEndTime.Value)
            End Using

            Dim lstReportParameter As List(Of ReportParameter) = New List(Of ReportParameter)

            lstReportParameter.Add(New ReportParameter("paraGroup", xTankSelect1.mTankGroupName))
            ' The times are passed as plain text in the current culture's default format.
            lstReportParameter.Add(New ReportParameter("paraBeginTime", dtpBeginTime.Value.ToString))
            lstReportParameter.Add(New ReportParameter("paraEndTime", dtpEndTime.Value.ToString))
            lstReportParameter.Add(New ReportParameter("paraOperator", mBase.mUserManager.userName))

            ' The parameters are set before RefreshReport, so the report header matches the query
            ' just run.
            ReportViewer1.LocalReport.SetParameters(lstReportParameter)
            ReportViewer1.RefreshReport()
            mBase.mAppLog.writeLog("查看罐区作业产品汇总报表", mModuleMain.getExtendKey())
        Catch ex As Exception
            mBase.mDebugLog.writerError("FrmTankGroupTotal.btnSearch_Click", ex)
            MsgBox("显示报表出现错误:" & ex.Message, , mBase.appTitle)
        Finally
            btnSearch.Enabled = True
            ' Because this sits in Finally, the busy status ends even when loading or rendering
            ' throws.
            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.BusyFinished, "")
        End Try
    End Sub

    Private Sub ReportViewer1_ReportExport(sender As Object, e As ReportExportEventArgs) Handles ReportViewer1.ReportExport
        ' An empty GUID stands for every group, so the name uses the fixed "全部" segment. Otherwise
        ' it uses the group name, giving for example "Form.GroupA.<long date>".
        If xTankSelect1.mTankGroupGID = Guid.Empty Then
            ReportViewer1.LocalReport.DisplayName = Me.Text & ".全部." & Date.Now.ToLongDateString
        Else
            ReportViewer1.LocalReport.DisplayName = Me.Text & "." & xTankSelect1.mTankGroupName & "." & Date.Now.ToLongDateString
        End If
    End Sub
 
End Class
