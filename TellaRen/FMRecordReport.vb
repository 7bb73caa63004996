' Shows an eight-hour tank record report: on load it fills the tank selector and points the report
' viewer at its local report file, and a view click turns the chosen date plus the start hour into
' a time window. showReport gathers the GUIDs of the selected tanks and fetches their history for
' that window. For each tank it picks the record at each of five two-hour marks, adds the tank's
' last task status, and hands these rows and the column titles to the viewer. Problems come back
' as a SuccessFailResult, which the click handlers show in a message box.
Imports DevComponents.DotNetBar
Imports Lorvinix.ShareModuleV200
Imports Microsoft.Reporting.WinForms
Imports DalnoLix.AddView
Imports DalnoLix.ShareModuleV201

Public Class FMRecordReport
    ''' <summary>
    ''' The values are hours of the day that are added to the chosen date, so the three starts,
    ''' eight hours apart, cover the whole day between them.
    ''' </summary>
    Public Enum EMBeginHour
        sixHour = 6
        fourteenHour = 14
        twentyTwoHour = 22
    End Enum
    ''' <summary>
    ''' Each report run reads this again, so a change takes effect on the next view; the default
    ''' window starts at 06:00.
    ''' </summary>
    Public Property mBeginHour As EMBeginHour = EMBeginHour.sixHour

    ''' <summary>
    ''' Runs bindSelect first. setReportFile may then disable the button container when the report
    ''' file is missing.
    ''' </summary>
    Private Sub FMRecordReport_Load(sender As Object, e As EventArgs) Handles Me.Load
        bindSelect()
        setReportFile()
    End Sub

    Private Sub bindSelect()
        Call LoadProxy.loadActiveTankAndBindItemPanel(xTankSelect)
        xBegin.Value = Today
    End Sub

    ''' <summary>
    ''' Disabling the container when the file is missing keeps showReport from running while the
    ''' viewer has no report path.
    ''' </summary>
    Private Sub setReportFile()
        Dim wReportFile As String = My.Application.Info.DirectoryPath + "\Reports\RecordReport.rdlc"
        If IO.File.Exists(wReportFile) = False Then
            MsgBox("报表文件不存在，报表无法使用。", MsgBoxStyle.OkOnly, My.Application.Info.Title)
            xItemContainerButton.Enabled = False
            Exit Sub
        End If
        Me.ReportViewer1.LocalReport.ReportPath = wReportFile
        xItemContainerButton.Enabled = True
    End Sub

    ''' <summary>
    ''' Finally re-enables the buttons even on an exception, such as an item name that is not a
    ''' GUID, which is raised in showReport before its own Try.
    ''' </summary>
    Private Sub xView_Click(sender As Object, e As EventArgs) Handles xView.Click
        xItemContainerButton.Enabled = False
        Try
            Dim wRet As SuccessFailResult = showReport(xBegin.Value)

            If wRet.mResult <> EMSuccessFail.resultSuccess Then
                MsgBox(wRet.mInfo, MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, My.Application.Info.Title)
        Finally
            xItemContainerButton.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Returns a do-nothing result when no tank is selected or no history is found, a fail result
    ''' on an exception in the tank loop, or the failing result of a service call. Only a full
    ''' success replaces the viewer's parameters and data.
    ''' </summary>
    Private Function showReport(pBeginTime As DateTime) As SuccessFailResult
        Dim lTankGIDList As New List(Of Guid)
        For Each wItem As BaseItem In Me.xTankSelect.Items
            If TypeOf wItem Is CheckBoxItem Then
                Dim wCheck As CheckBoxItem = wItem
                ' While xAllTank is checked, every checkbox item counts, even an unchecked one.
                ' Each item's Name must parse as a Guid.
                If wCheck.Checked OrElse xAllTank.Checked Then
                    lTankGIDList.Add(New Guid(wCheck.Name))
                End If
            End If
        Next
        ' The time of day is dropped, so only the date and mBeginHour matter. A 14 start gives
        ' 14:00 to 22:00 on the same day; a 22 start gives 22:00 to 06:00 on the next day.
        pBeginTime = pBeginTime.Date.AddHours(mBeginHour)
        Dim lEndTime As DateTime = pBeginTime.AddHours(8)

        If lTankGIDList.Count <= 0 Then
            Return SuccessFailResult.createDoNothingResult("未选择要显示的罐")
        End If

        ' The query window is widened by one minute at each end, so records stamped right at 14:00
        ' or 22:00 are still returned.
        Dim wHistoryRet As SuccessFailResult(Of IList(Of ITankHistoryAddInView)) = MyHub.mMain.mHost.getHostTankFarm.getHistoryList(MyHub.mConfig.mOwnerGID, lTankGIDList, pBeginTime.AddMinutes(-1), lEndTime.AddMinutes(1))
        If wHistoryRet.mResult <> EMSuccessFail.resultSuccess Then
            MsgBox(wHistoryRet.mInfo, MsgBoxStyle.OkOnly, My.Application.Info.Title)
            Return wHistoryRet.toSuccessFailResult
        End If

        Dim lHistoryList As IList(Of ITankHistoryAddInView) = wHistoryRet.mValue

        ' Each key is the date of its hour as yyyyMMdd followed by the two-digit hour, and it must
        ' match a history record's fUserData1. For example, a 06 start gives keys ending 06, 08, 10,
        ' 12 and 14; a 22 start gives 22 on the begin date and 00 to 06 on the next day.
        Dim lClock_0 As String = pBeginTime.ToString("yyyyMMdd") & String.Format("{0:D2}", pBeginTime.Hour)
        Dim lClock_2 As String = pBeginTime.AddHours(2).ToString("yyyyMMdd") & String.Format("{0:D2}", pBeginTime.AddHours(2).Hour)
        Dim lClock_4 As String = pBeginTime.AddHours(4).ToString("yyyyMMdd") & String.Format("{0:D2}", pBeginTime.AddHours(4).Hour)
        Dim lClock_6 As String = pBeginTime.AddHours(6).ToString("yyyyMMdd") & String.Format("{0:D2}", pBeginTime.AddHours(6).Hour)
        Dim lClock_8 As String = pBeginTime.AddHours(8).ToString("yyyyMMdd") & String.Format("{0:D2}", pBeginTime.AddHours(8).Hour)  '这几个变量都是为了将历史数据的HistoTime取出来，用于排列报表中的列。

        Dim lReportData As New List(Of RealRecordData)
        If lHistoryList Is Nothing OrElse lHistoryList.Count <= 0 Then Return SuccessFailResult.createDoNothingResult("没有满足条件的记录数据")
        Try
            For Each wTankGID In lTankGIDList                                                                       ''一边循环每个Tank，同时从历史数据中查询对应的记录。
                ' Each row always gets exactly five history entries in column order.
                ' FirstOrDefault adds Nothing when a tank has no record for a mark, so that column
                ' is left blank and the later columns do not shift.
                Dim wData As New RealRecordData
                Dim wRet As SuccessFailResult(Of ITankTaskDataAddInView) = MyHub.mMain.mHost.getTankTaskManager.getLastTaskFromDB(MyHub.mConfig.mOwnerGID, wTankGID)                      ''从数据库中获取每个油罐的状态信息
                ' A failure for any one tank stops the whole report, so no partial data is shown.
                If wRet.mResult <> EMSuccessFail.resultSuccess Then
                    Return wRet.toSuccessFailResult
                End If
                wData.mTankOilStatus = wRet.mValue.fUserData1
                wData.mHistoryList.Add(lHistoryList.FirstOrDefault(Function(x) x.mTankGID = wTankGID AndAlso
                  String.Equals(x.fUserData1, lClock_0, StringComparison.CurrentCultureIgnoreCase)))                 ''根据TankGID来选择历史数据，同时，根据记录的时间信息，

                wData.mHistoryList.Add(lHistoryList.FirstOrDefault(Function(x) x.mTankGID = wTankGID AndAlso
                String.Equals(x.fUserData1, lClock_2, StringComparison.CurrentCultureIgnoreCase)))

                wData.mHistoryList.Add(lHistoryList.FirstOrDefault(Function(x) x.mTankGID = wTankGID AndAlso
                String.Equals(x.fUserData1, lClock_4, StringComparison.CurrentCultureIgnoreCase)))

                wData.mHistoryList.Add(lHistoryList.FirstOrDefault(Function(x) x.mTankGID = wTankGID AndAlso
                String.Equals(x.fUserData1, lClock_6, StringComparison.CurrentCultureIgnoreCase)))

                wData.mHistoryList.Add(lHistoryList.FirstOrDefault(Function(x) x.mTankGID = wTankGID AndAlso
                String.Equals(x.fUserData1, lClock_8, StringComparison.CurrentCultureIgnoreCase)))

                lReportData.Add(wData)
            Next
        Catch ex As Exception
            Return SuccessFailResult.createFailResult($"读取数据时出现异常：{ex.Message}")
        End Try


        ' beginTime shows the time after the start hour has been applied, not the raw picker
        ' value.
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter("beginTime", pBeginTime.ToString("yyyy-MM-dd HH:mm:ss")))
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter("endTime", lEndTime.ToString("yyyy-MM-dd HH:mm:ss")))                                                         ''开始设置报表的参数，包括beginTime和endTime。

        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter("ATitle", String.Format("{0:D2}", pBeginTime.Hour)))                                                          ''开始设置表头，总共有五个hour。
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter("BTitle", String.Format("{0:D2}", pBeginTime.AddHours(2).Hour)))
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter("CTitle", String.Format("{0:D2}", pBeginTime.AddHours(4).Hour)))
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter("DTitle", String.Format("{0:D2}", pBeginTime.AddHours(6).Hour)))
        Me.ReportViewer1.LocalReport.SetParameters(New ReportParameter("ETitle", String.Format("{0:D2}", pBeginTime.AddHours(8).Hour)))

        ' The data source name must match the dataset name in the report file. The new list
        ' replaces the rows of the previous run.
        Me.ReportViewer1.LocalReport.DataSources("RealRecordData").Value = lReportData

        Me.ReportViewer1.RefreshReport()
        Return SuccessFailResult.mSuccessResult
    End Function

    ''' <summary>
    ''' Sets every item to the master state, so unchecking it also clears any ticks made one by one.
    ''' </summary>
    Private Sub xAllTank_CheckedChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.CheckBoxChangeEventArgs) Handles xAllTank.CheckedChanged
        For Each wItem As BaseItem In Me.xTankSelect.Items
            If TypeOf wItem Is CheckBoxItem Then
                CType(wItem, CheckBoxItem).Checked = xAllTank.Checked
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same flow as xView_Click, but it always reports on today's date, whatever the picker shows.
    ''' </summary>
    Private Sub xViewToday_Click(sender As Object, e As EventArgs)
        xItemContainerButton.Enabled = False
        Try
            Dim wRet As SuccessFailResult = showReport(Today)
            If wRet.mResult <> EMSuccessFail.resultSuccess Then
                MsgBox(wRet.mInfo, MsgBoxStyle.OkOnly, My.Application.Info.Title)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, My.Application.Info.Title)
        Finally
            xItemContainerButton.Enabled = True
        End Try
    End Sub

    Private Sub xBegin_ButtonCustomClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xBegin.ButtonCustomClick
        ' Now carries a time of day, but showReport keeps only the date part.
        Me.xBegin.Value = Now
    End Sub
End Class
