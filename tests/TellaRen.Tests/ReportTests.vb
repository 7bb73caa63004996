Imports DevComponents.DotNetBar

''' <summary>
''' The add-in's inventory and receipts/issues reports, each opened from its ribbon command and
''' shown from the closed tasks the host keeps (the shift report goes through the program in
''' DalnoLixMain.Tests, AddInJobTests.ShiftReportShowsTheReadingsTheHostRecordedForTheAddIn).
''' </summary>
<Collection("AddIn")>
Public Class ReportTests
    Private ReadOnly _Fixture As AddInFixture
    ''' <summary>The day of these tests' tasks, three days ago: no other test's task lies on it.</summary>
    Private Shared ReadOnly _Day As Date = Today.AddDays(-3)

    Public Sub New(pFixture As AddInFixture)
        _Fixture = pFixture
    End Sub

    ''' <summary>A closed task of the add-in on a tank, between two readings; the host works out the change.</summary>
    Private Sub addTask(pTankName As String, pType As EMTankTask, pBeginHour As Integer, pLevels As Decimal(), pWeights As Decimal())
        Dim lTank = _Fixture.mHost.mFarm.mTanks.First(Function(p) p.mTankName = pTankName)
        Dim lTask As New FakeTask With {.fGID = Guid.NewGuid, .fAppGID = AddInConfig.myKeyGID, .fTankGID = lTank.mGID, .fTankName = pTankName,
            .fProductName = "ReportOil", .fTaskType = pType, .fStatus = StatusEnum.g_eComplete, .fUserData1 = "收油中",
            .fBeginTime = _Day.AddHours(pBeginHour), .fEndTime = _Day.AddHours(pBeginHour + 1)}
        lTask.mBeginSnapeData = New FakeTankData With {.mTankGID = lTank.mGID, .mLevel = pLevels(0), .mWeightInAir = pWeights(0), .mTOV = pLevels(0) / 10}
        lTask.mEndSnapeData = New FakeTankData With {.mTankGID = lTank.mGID, .mLevel = pLevels(1), .mWeightInAir = pWeights(1), .mTOV = pLevels(1) / 10, .mWeightInVacuo = pWeights(1) + 1}
        _Fixture.mHost.mTasks.calcChange(lTask)
        _Fixture.mHost.mTasks.mTaskList.Add(lTask)
    End Sub

    ''' <summary>Opens the report of a ribbon command, queries those hours for all tanks and returns the report as its Excel sheet (a cell a text box).</summary>
    Private Function showReport(Of T As Form)(pCommand As String, pFromHour As Integer, pToHour As Integer) As String
        _Fixture.mAddIn.commandHandle("DalnoLix.AddIns.ZalbeVikGuoChuAddIn2019." & pCommand, "")
        Dim lForm = _Fixture.lastForm(Of T)()
        Try
            Application.DoEvents()
            item(Of DevComponents.Editors.DateTimeAdv.DateTimeInput)(lForm, "xBegin").Value = _Day.AddHours(pFromHour)
            item(Of DevComponents.Editors.DateTimeAdv.DateTimeInput)(lForm, "xEnd").Value = _Day.AddHours(pToHour)
            item(Of CheckBoxItem)(lForm, "xAllTank").Checked = True
            item(Of ButtonItem)(lForm, "xView").RaiseClick()
            Assert.Empty(_Fixture.mMessages.mTexts)
            Dim lViewer = ctl(Of Microsoft.Reporting.WinForms.ReportViewer)(lForm, "ReportViewer1")
            Return Text.Encoding.UTF8.GetString(lViewer.LocalReport.Render("EXCEL", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing))
        Finally
            _Fixture.mMessages.mTexts.Clear()
            lForm.Close()
        End Try
    End Function

    <Fact>
    Public Sub StoreReportListsTheStockAfterEachTask()
        addTask("T01", EMTankTask.input, 9, {1000D, 3000D}, {80D, 245.5D})
        addTask("T02", EMTankTask.output, 10, {5000D, 4000D}, {400D, 320.25D})
        Dim lSheet As String = showReport(Of FMStoreReport)("ReportsA", 8, 11)
        ' Each task's end reading, and the stock of both tanks summed.
        For Each lText In {"T01", "T02", "ReportOil", "收油中", "3000", "245.5", "4000", "320.25", "565.75"}
            Assert.Contains(">" & lText & "<", lSheet)
        Next
    End Sub

    <Fact>
    Public Sub TaskReportListsReceiptsAndIssuesWithTheirChange()
        addTask("T03", EMTankTask.input, 15, {200D, 1200D}, {20D, 121.5D})
        Dim lSheet As String = showReport(Of FMTaskReport)("ReportsB", 14, 17)
        ' The kind of task, both readings, and the weight moved (after less before).
        For Each lText In {"T03", "收油", "200", "1200", "121.5", "101.5"}
            Assert.Contains(">" & lText & "<", lSheet)
        Next
    End Sub
End Class
