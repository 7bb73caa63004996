' Shows one tank's task activity over a chosen time span in a local report viewer. On load, the
' span defaults to the last two days. The search button loads rows for the selected tank into the
' report's binding source, then sets the report parameters and refreshes the viewer. On export,
' the default file name is built from the form caption, the tank name and today's date.
Imports DalnoLix.Entity
Imports Microsoft.Reporting.WinForms


Public Class FrmSingleTank
    Private Sub FrmSingleTank_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try
            dtpBeginTime.Value = Date.Now.AddDays(-2)
            dtpEndTime.Value = Date.Now
        Catch ex As Exception
            MsgBox("Some DataErro in Load Single Tank :" & ex.Message)
        End Try

    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        ' An empty GUID means no tank is selected, so no query runs and the user is shown a
        ' message.
        If xTankSelect1.mTankGID = Guid.Empty Then
            MsgBox("请选择您要查看的罐.")
            Return
        End If
        ' The button stays disabled while the query runs so it cannot be pressed twice; Finally
        ' re-enables it and clears the busy status even when an exception is thrown.
        Me.btnSearch.Enabled = False
        Try
            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.Doing, "正在显示报表...")

            '数据定义
            Using dbacess As View_TankTaskDBAccess = New View_TankTaskDBAccess
                ' The data source must be set before RefreshReport so the report renders the new
                ' rows; the access object is disposed when the Using block ends.
                Me.View_TankTaskBindingSource.DataSource = dbacess.loadOneTank(xTankSelect1.mTankGID, Me.dtpBeginTime.Value, Me.dtpEndTime.Value)
            End Using

            Dim para As New List(Of ReportParameter)
            para.Add(New ReportParameter("paraGroup", mModuleMain.mTankFarm.mTankGroup.getGroupNamesByTankGID(xTankSelect1.mTankGID)))
            para.Add(New ReportParameter("paraTank", xTankSelect1.mTankName))
            para.Add(New ReportParameter("paraBeginTime", dtpBeginTime.Value.ToString))
            para.Add(New ReportParameter("paraEndTime", dtpEndTime.Value.ToString))
            para.Add(New ReportParameter("paraOperator", mBase.mUserName))

            ' Each parameter name must match one defined in the report, or SetParameters throws
            ' and the Catch shows the error.
            Me.ReportViewer1.LocalReport.SetParameters(para)
            Me.ReportViewer1.RefreshReport()

            mBase.mAppLog.writeLog("查看单罐作业动态报表", mModuleMain.getExtendKey)

        Catch ex As Exception
            mBase.mDebugLog.writerError("FrmSingleTank.btnSearch", ex)
            MsgBox("显示报表时出现错误:" & ex.Message)
        Finally
            Me.btnSearch.Enabled = True
            mBase.mGlobalEvent.raiseBusyInfo(BusyStatusEnum.Finish, "")
        End Try
    End Sub


    Private Sub ReportViewer1_ReportExport(sender As Object, e As ReportExportEventArgs) Handles ReportViewer1.ReportExport

        ' DisplayName becomes the viewer's default export file name.
        Me.ReportViewer1.LocalReport.DisplayName = Me.Text & "." & xTankSelect1.mTankName & "." & Date.Now.ToLongDateString()
    End Sub
End Class
