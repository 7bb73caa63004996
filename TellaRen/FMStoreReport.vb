' Shows a stored-task report for selected tanks in a ReportViewer, using the StoreReport.rdlc file
' in the Reports folder beside the executable. On load, the form fills the tank check list and
' three filter lists, sets a default time range and points the viewer at the report file. If that
' file is missing, it disables the button container instead. Both view buttons call showReport,
' which checks the range and the tank selection, queries tasks from the database, narrows them by
' the optional filters and then binds the result and the two time parameters to the report.
Imports DevComponents.DotNetBar
Imports Lorvinix.ShareModuleV200

Public Class FMStoreReport
    Private Sub FMStoreReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        bindSelect()
        setReportFile()
    End Sub

    Private Sub bindSelect()
        ' Each tank CheckBoxItem's Name is later parsed as a Guid in showReport, so the names set
        ' here must be GUID strings.
        LoadProxy.loadActiveTankAndBindItemPanel(xTankSelect)
        xTankOilStatus.setConnectionStringAndAutoLoad(MyHub.mMain.mHost.getConnectionProvider.connectionString)
        xStoreType.setConnectionStringAndAutoLoad(MyHub.mMain.mHost.getConnectionProvider.connectionString)
        xBaoShui.setConnectionStringAndAutoLoad(MyHub.mMain.mHost.getConnectionProvider.connectionString)


        ' Today is midnight, so the default range runs from the start of the current day up to the
        ' moment of loading.
        xBegin.Value = Today
        xEnd.Value = Now
    End Sub
    ''' <summary>
    ''' 设置报表文件
    ''' </summary>
    Private Sub setReportFile()
        Dim tFile = My.Application.Info.DirectoryPath & "\Reports\StoreReport.rdlc"
        ' Disabling the button container keeps both view buttons from running without a report
        ' path.
        If IO.File.Exists(tFile) = False Then
            MsgBox("报表文件不存在，报表无法使用。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            xItemContainerButton.Enabled = False
            Exit Sub
        End If
        ReportViewer1.LocalReport.ReportPath = tFile
        xItemContainerButton.Enabled = True
    End Sub
    Private Sub xView_Click(sender As Object, e As EventArgs) Handles xView.Click
        ' The container is disabled during the query to block repeat clicks, and Finally
        ' re-enables it whether showReport returns a failure or throws.
        xItemContainerButton.Enabled = False
        Try
            Dim tResult = showReport(xBegin.Value, xEnd.Value)
            If tResult.mResult <> EMSuccessFail.resultSuccess Then
                MsgBox(tResult.mInfo, MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, My.Application.Info.Title)
        Finally
            xItemContainerButton.Enabled = True
        End Try
    End Sub
    Private Function showReport(pBeginTime As DateTime, pEndTime As DateTime) As SuccessFailResult
        ' TotalDays is fractional, so a span of 90 days and one hour (90.04) is rejected while
        ' exactly 90 days passes.
        If pEndTime.Subtract(pBeginTime).TotalDays > 90 Then
            Return SuccessFailResult.createDoNothingResult("时间跨度不能大于90天")
        End If

        Dim tTankId As New List(Of Guid)
        For Each tItem As BaseItem In xTankSelect.Items
            If TypeOf tItem Is CheckBoxItem Then
                Dim tCheck = CType(tItem, CheckBoxItem)
                ' When xAllTank is checked, every CheckBoxItem is included whatever its own state;
                ' a Name that is not a GUID makes New Guid throw, and the caller's Catch reports
                ' it.
                If tCheck.Checked OrElse xAllTank.Checked Then
                    tTankId.Add(New Guid(tCheck.Name))
                End If
            End If
        Next
        If tTankId.Count <= 0 Then
            Return SuccessFailResult.createDoNothingResult("未选择要显示的罐")
        End If

        Dim tResultQuery = MyHub.mMain.mHost.getTankTaskManager.getTaskListFromDB(DirectCast(MyHub.mConfig, AppDataStorageClassBase).mOwnerGID, tTankId, pBeginTime, pEndTime)
        If tResultQuery.mResult <> EMSuccessFail.resultSuccess Then
            Return tResultQuery.toSuccessFailResult
        End If

        Dim tResult = tResultQuery.mValue
        '油罐状态
        Dim OilStatusFilter = xTankOilStatus.Text
        ' A filter applies only when its checkbox is checked and its text is non-empty, and each
        ' applied filter further narrows the previous result.
        If xCheckTankOilStatus.Checked AndAlso String.IsNullOrEmpty(OilStatusFilter) = False Then
            tResult = tResult.Where(Function(p) String.Equals(p.fUserData1, OilStatusFilter, StringComparison.CurrentCultureIgnoreCase)).ToList
        End If
        '储油类型
        Dim StoreTypeFilter = xStoreType.Text
        If xCheckStoreType.Checked AndAlso String.IsNullOrEmpty(StoreTypeFilter) = False Then
            tResult = tResult.Where(Function(p) String.Equals(p.fUserData2, StoreTypeFilter, StringComparison.CurrentCultureIgnoreCase)).ToList
        End If
        '保税类型
        Dim TaxFilter = xBaoShui.Text
        If xCheckBaoShui.Checked AndAlso String.IsNullOrEmpty(TaxFilter) = False Then
            tResult = tResult.Where(Function(p) String.Equals(p.fUserData3, TaxFilter, StringComparison.CurrentCultureIgnoreCase)).ToList
        End If

        ' Both times are sent as 24-hour strings, and the parameter names must match those
        ' declared in the rdlc file.
        ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter("beginTime", pBeginTime.ToString("yyyy-MM-dd HH:mm:ss")))
        ReportViewer1.LocalReport.SetParameters(New Microsoft.Reporting.WinForms.ReportParameter("endTime", pEndTime.ToString("yyyy-MM-dd HH:mm:ss")))
        ' This looks up the existing TaskStore data source by name and replaces its Value with the
        ' filtered list.
        ReportViewer1.LocalReport.DataSources("TaskStore").Value = tResult
        ReportViewer1.RefreshReport()
        Return SuccessFailResult.mSuccessResult
    End Function

    ''' <summary>
    ''' Checking or unchecking xAllTank overwrites every individual tank choice with its own state.
    ''' </summary>
    Private Sub xAllTank_CheckedChanged(sender As Object, e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles xAllTank.CheckedChanged
        For Each tItem As BaseItem In xTankSelect.Items
            If TypeOf tItem Is CheckBoxItem Then
                DirectCast(tItem, CheckBoxItem).Checked = xAllTank.Checked
            End If
        Next

    End Sub

    Private Sub xViewToday_Click(sender As Object, e As EventArgs) Handles xViewToday.Click
        xItemContainerButton.Enabled = False
        Try
            ' This uses the span from today's midnight to now and ignores the values in the date
            ' pickers.
            Dim tResult = showReport(Today, Now)
            If tResult.mResult <> EMSuccessFail.resultSuccess Then
                MsgBox(tResult.mInfo, MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, My.Application.Info.Title)
        Finally
            xItemContainerButton.Enabled = True
        End Try

    End Sub

    Private Sub xBegin_ButtonCustomClick(sender As Object, e As EventArgs) Handles xBegin.ButtonCustomClick
        xBegin.Value = Now
    End Sub

    Private Sub xEnd_ButtonCustomClick(sender As Object, e As EventArgs) Handles xEnd.ButtonCustomClick
        xEnd.Value = Now
    End Sub

End Class
