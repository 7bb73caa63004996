' Reports task totals for a tank group over a time span, following the same flow as the
' single-tank report. On load, the span defaults to the last two days. Search queries the selected
' group, binds the rows and report parameters, and refreshes the viewer. Unlike the single-tank
' form, it does not check the selection before querying. The export name falls back to a fixed
' label when no group name is set.
Imports Microsoft.Reporting.WinForms
Imports DalnoLix.Entity

Public Class FrmTankGroupTotal

    Private Sub FrmTankGroupTotal_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try
            Me.dtpBeginTime.Value = Date.Now.AddDays(-2)
            Me.dtpEndTime.Value = Date.Now

        Catch ex As Exception
            mBase.mDebugLog.writerError("FrmTankGroupTotal.FrmTankGroupTotal_Load", ex)
            MsgBox("显示报表出现错误:" & ex.Message, , mBase.appTitle)
        End Try

    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        ' The button stays disabled during the query; Finally restores it and clears the busy
        ' status whether or not the query fails.
        Me.btnSearch.Enabled = False
        Try
            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.Doing, "正在显示报表...")
            '数据定义
            Using DBAccess As View_TankTaskBDBAccess = New View_TankTaskBDBAccess
                ' The global history timeout is applied to this access object before loadGroup
                ' runs, so that call uses it.
                DBAccess.mDBAgent.mCommandTimeout = mBase.mGlobalProperty.mHistoryNormalCommandTimeout
                ' The group GID is passed as it stands, with no check for an empty selection.
                Me.View_TankTaskBBindingSource.DataSource = DBAccess.loadGroup(xTankSelect1.mTankGroupGID, Me.dtpBeginTime.Value, Me.dtpEndTime.Value)
            End Using

            Dim para As New List(Of ReportParameter)
            para.Add(New ReportParameter("paraGroup", xTankSelect1.mTankGroupName))
            para.Add(New ReportParameter("paraBeginTime", dtpBeginTime.Value.ToString))
            para.Add(New ReportParameter("paraEndTime", dtpEndTime.Value.ToString))
            ' The operator name is read from the user manager rather than from a stored user name.
            para.Add(New ReportParameter("paraOperator", mBase.mUserManager.userName))

            Me.ReportViewer1.LocalReport.SetParameters(para)
            Me.ReportViewer1.RefreshReport()
            mBase.mAppLog.writeLog("查看罐区作业汇总报表", mModuleMain.getExtendKey)

        Catch ex As Exception
            mBase.mDebugLog.writerError("FrmTankGroupTotal.btnSearch_Click", ex)
            MsgBox("显示报表出现错误:" & ex.Message, , mBase.appTitle)
        Finally
            Me.btnSearch.Enabled = True
            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.Finish, "")
        End Try

    End Sub

    Private Sub ReportViewer1_ReportExport(sender As Object, e As ReportExportEventArgs) Handles ReportViewer1.ReportExport
        ' When the group name is null or empty, a fixed label takes its place, so the file name
        ' never has an empty segment between the dots.
        If String.IsNullOrEmpty(xTankSelect1.mTankGroupName) Then
            Me.ReportViewer1.LocalReport.DisplayName = Me.Text & ".全部." & Date.Now.ToLongDateString()
        Else
            Me.ReportViewer1.LocalReport.DisplayName = Me.Text & "." & xTankSelect1.mTankGroupName & "." & Date.Now.ToLongDateString()
        End If
    End Sub
End Class
