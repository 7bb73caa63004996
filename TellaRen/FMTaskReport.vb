' Shows a local RDLC task report for the checked tanks over a chosen time window. On load the tank
' checkbox list and the date pickers are filled, and the report file is looked up; if it is
' missing, xItemContainerButton is disabled. Both view handlers disable xItemContainerButton, call
' showReport and re-enable it in Finally, showing any failure text. showReport turns the checkbox
' names into tank GUIDs, loads task rows from the database and binds them with the time parameters
' before refreshing the viewer.
Imports DalnoLix.AddView
Imports Lorvinix.ShareModuleV200

Public Class FMTaskReport

    Private Sub FMTaskReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call bindSelect()

        Call setReportFile()
    End Sub

    ''' <summary>
    ''' The default window runs from midnight today up to the current moment.
    ''' </summary>
    Private Sub bindSelect()
        Call LoadProxy.loadActiveTankAndBindItemPanel(xTankSelect)

        xBegin.Value = Today()
        xEnd.Value = Now()
    End Sub

    ''' <summary>
    ''' The path is resolved from the executable's folder, and ReportPath must be set before
    ''' showReport assigns parameters and data sources.
    ''' </summary>
    Private Sub setReportFile()
        Dim fReport = My.Application.Info.DirectoryPath & "\Reports\TaskReport.rdlc"
        If IO.File.Exists(fReport) = False Then
            MsgBox("报表文件不存在，报表无法使用。", MsgBoxStyle.OkOnly, My.Application.Info.Title)

            xItemContainerButton.Enabled = False
            Return
        End If

        Me.ReportViewer1.LocalReport.ReportPath = fReport
        xItemContainerButton.Enabled = True
    End Sub

    Private Sub xView_Click(sender As Object, e As EventArgs) Handles xView.Click
        ' Finally re-enables this even when showReport throws.
        xItemContainerButton.Enabled = False

        Try
            Using tResult = showReport(xBegin.Value, xEnd.Value)
                If Not tResult.mResult = EMSuccessFail.resultSuccess Then
                    MsgBox(tResult.mInfo, MsgBoxStyle.OkOnly, My.Application.Info.Title)
                End If
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, My.Application.Info.Title)

        Finally
            xItemContainerButton.Enabled = True
        End Try
    End Sub

    Private Function showReport(pBeginTime As Date, pEndTime As Date) As SuccessFailResult
        ' A span of 90 days and one hour gives TotalDays 90.04 and is rejected, while exactly 90
        ' days passes; an end before the begin gives a negative span and is not stopped here.
        If pEndTime.Subtract(pBeginTime).TotalDays > 90 Then
            Return SuccessFailResult.createDoNothingResult("时间跨度不能大于90天")
        End If

        Dim tTankGIDs As New List(Of Guid)

        ' Each CheckBoxItem's Name must be a GUID string, or New Guid throws and the caller's
        ' Catch shows the message; when xAllTank is checked, every tank is included whatever its
        ' own box says.
        For Each xItem As DevComponents.DotNetBar.BaseItem In xTankSelect.Items
            If TypeOf xItem Is DevComponents.DotNetBar.CheckBoxItem Then
                Dim xCheckbox = TryCast(xItem, DevComponents.DotNetBar.CheckBoxItem)

                If xCheckbox.Checked = True OrElse Me.xAllTank.Checked = True Then
                    Dim tTankGID = New Guid(xCheckbox.Name)

                    tTankGIDs.Add(tTankGID)
                End If
            End If
        Next

        If tTankGIDs.Count <= 0 Then
            Return SuccessFailResult.createDoNothingResult("未选择要显示的罐")
        End If

        ' On failure the message is shown here and the result is also returned to the caller.
        Using tResult = myhub.mMain.mHost.getTankTaskManager.getTaskListFromDB(mConfig.mOwnerGID, tTankGIDs, pBeginTime, pEndTime)
            If Not tResult.mResult = EMSuccessFail.resultSuccess Then
                MsgBox(tResult.mInfo, MsgBoxStyle.OkOnly, My.Application.Info.Title)
                Return tResult.toSuccessFailResult
            End If

            With ReportViewer1.LocalReport
                ' The times are passed as formatted text, and the parameter names must match those
                ' declared in the report file.
                .SetParameters(New Microsoft.Reporting.WinForms.ReportParameter("beginTime", pBeginTime.ToString("yyyy-MM-dd HH:mm:ss")))
                .SetParameters(New Microsoft.Reporting.WinForms.ReportParameter("endTime", pEndTime.ToString("yyyy-MM-dd HH:mm:ss")))

                ' The report must define a data source named TaskStore, or this lookup fails.
                .DataSources("TaskStore").Value = tResult.mValue
            End With

            Call ReportViewer1.RefreshReport()

            Return SuccessFailResult.mSuccessResult
        End Using
    End Function

    ''' <summary>
    ''' Copies the all-tanks state onto every tank checkbox, so unchecking it also clears the
    ''' individual selections.
    ''' </summary>
    Private Sub xAllTank_CheckedChanged(sender As Object, e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles xAllTank.CheckedChanged
        For Each xItem As DevComponents.DotNetBar.BaseItem In xTankSelect.Items
            If TypeOf xItem Is DevComponents.DotNetBar.CheckBoxItem Then
                Dim xCheckbox = TryCast(xItem, DevComponents.DotNetBar.CheckBoxItem)
                xCheckbox.Checked = xAllTank.Checked
            End If
        Next
    End Sub

    Private Sub xViewToday_Click(sender As Object, e As EventArgs) Handles xViewToday.Click
        xItemContainerButton.Enabled = False

        Try
            Using tResult = showReport(Today, Now)
                If Not tResult.mResult = EMSuccessFail.resultSuccess Then
                    MsgBox(tResult.mInfo, MsgBoxStyle.OkOnly, My.Application.Info.Title)
                End If
            End Using

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, My.Application.Info.Title)

        Finally
            xItemContainerButton.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' The picker's custom button resets it to the current time.
    ''' </summary>
    Private Sub xBegin_ButtonCustomClick(sender As Object, e As EventArgs) Handles xBegin.ButtonCustomClick
        xBegin.Value = Now()
    End Sub

    Private Sub xEnd_ButtonCustomClick(sender As Object, e As EventArgs) Handles xEnd.ButtonCustomClick
        xEnd.Value = Now()
    End Sub
End Class
