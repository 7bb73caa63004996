Imports System.Reflection
Imports System.Text
Imports System.Windows.Forms.DataVisualization.Charting
Imports DalnoLix.TankMonitor
Imports Microsoft.Reporting.WinForms

''' <summary>
''' The tank monitor's history, report and redundancy jobs (charts and history, reports,
''' density and temperature views), each from the data the test entered.
''' </summary>
<Collection("TankMonitor")>
Public Class HistoryReportJobTests
    Private ReadOnly _Fixture As TankMonitorFixture

    Public Sub New(pFixture As TankMonitorFixture)
        _Fixture = pFixture
        _Fixture.mMainForm.Show()
    End Sub

#Region "helpers"
    ''' <summary>A tank snapshot (TM_Tank_Data_Snape2) as a task's begin or end stores it.</summary>
    Private Function addSnapshot(pLevel As Decimal, pTOV As Decimal, pWeightInAir As Decimal, pTime As Date) As Guid
        Dim lGID As Guid = Guid.NewGuid
        _Fixture.execute("INSERT INTO TM_Tank_Data_Snape2 (fSnapeGID, fTankGID, fTankName, fSaveTime, fLevel, fTemperature, fTOV, fWeightInAir, fRefDensity) VALUES (@p0, @p1, @p2, @p3, @p4, 20, @p5, @p6, 0.85)",
                lGID, _Fixture.mTankGID, TankMonitorFixture.mTankName, pTime, pLevel, pTOV, pWeightInAir)
        Return lGID
    End Function

    ''' <summary>A finished task (TM_Data_TankTask3) of an hour from pBegin, between two snapshots (level, weight in air).</summary>
    Private Sub addTask(pType As Integer, pProduct As String, pBegin As Date, pLevels As Decimal(), pWeights As Decimal())
        Dim lBegin As Guid = addSnapshot(pLevels(0), pLevels(0) / 10, pWeights(0), pBegin)
        Dim lEnd As Guid = addSnapshot(pLevels(1), pLevels(1) / 10, pWeights(1), pBegin.AddHours(1))
        _Fixture.execute("INSERT INTO TM_Data_TankTask3 (fGID, fTankGID, fTankName, fTaskType, fBeginTime, fEndTime, fStatus, fBeginSubGID, fEndSubGID, fProductName) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, 2, @p6, @p7, @p8)",
                Guid.NewGuid, _Fixture.mTankGID, TankMonitorFixture.mTankName, pType, pBegin, pBegin.AddHours(1), lBegin, lEnd, pProduct)
    End Sub

    ''' <summary>
    ''' A report opened from its ribbon button (an operator logged in), its dates set around pDay (the tasks
    ''' of a test lie on a day of their own), the search clicked; the report rendered as its Excel sheet,
    ''' each text box a cell.
    ''' </summary>
    Private Function showReport(Of T As Form)(pMenu As String, pDay As Date, Optional pBeforeSearch As Action(Of T) = Nothing) As String
        login()
        Dim lMessages As New List(Of String)
        Using lDriver = answerMessages(lMessages)
            click(item(Of DevComponents.DotNetBar.ButtonItem)(DalnoLix.TankMonitor.MyHub.mModuleMainForm, pMenu))
            Using lForm As T = Application.OpenForms.OfType(Of T).Last
                Application.DoEvents()
                ctl(Of DateTimePicker)(lForm, "dtpBeginTime").Value = pDay
                ctl(Of DateTimePicker)(lForm, "dtpEndTime").Value = pDay.AddDays(1)
                If pBeforeSearch IsNot Nothing Then pBeforeSearch(lForm)
                click(ctl(Of Button)(lForm, "btnSearch"))
                Assert.True(lMessages.Count = 0, String.Join(" | ", lMessages))
                Return reportText(ctl(Of ReportViewer)(lForm, "ReportViewer1"))
            End Using
        End Using
    End Function

    ''' <summary>The report the viewer shows, rendered as its Excel sheet (text).</summary>
    Private Shared Function reportText(pViewer As ReportViewer) As String
        Dim lMime As String = Nothing, lEncoding As String = Nothing, lExtension As String = Nothing
        Dim lStreams As String() = Nothing
        Dim lWarnings As Warning() = Nothing
        Dim lBytes As Byte() = pViewer.LocalReport.Render("EXCEL", Nothing, lMime, lEncoding, lExtension, lStreams, lWarnings)
        Return Encoding.UTF8.GetString(lBytes)
    End Function

    ''' <summary>An operator of the test's own logged in, as the ribbon's views require (another test may have left its operator logged in).</summary>
    Private Sub login()
        _Fixture.loginAs("reportuser", "report1", "Report")
    End Sub
#End Region

    ''' <summary>The single-tank report lists the tank's tasks with their begin and end readings.</summary>
    <Fact>
    Public Sub SingleTankReportListsTheTasksEntered()
        Dim lDay As Date = Date.Today.AddDays(-5)
        addTask(1, "SingleOil", lDay.AddHours(8), {1000D, 3000D}, {80D, 245.5D})
        Dim lText As String = showReport(Of FrmSingleTank)("xTMMenuSinglTankReport", lDay, Sub(f) ctl(Of TankSelect)(f, "xTankSelect1").mTankName = TankMonitorFixture.mTankName)
        For Each lCell In {"SingleOil", "1000", "3000", "80", "245.5", "300"}
            Assert.Contains(">" & lCell & "<", lText)
        Next
        Assert.Contains(TankMonitorFixture.mTankName, lText)
    End Sub

    ''' <summary>
    ''' The group total lists each task's amount under its kind (receipt: end less begin weight in
    ''' air; delivery: begin less end) and sums each kind.
    ''' </summary>
    <Fact>
    Public Sub TankGroupTotalReportsTheAmountMoved()
        Dim lDay As Date = Date.Today.AddDays(-6)
        addTask(1, "GroupOil", lDay.AddHours(8), {1000D, 3000D}, {80D, 245.5D})
        addTask(1, "GroupOil", lDay.AddHours(10), {3000D, 3500D}, {245.5D, 290D})
        addTask(2, "GroupOil", lDay.AddHours(12), {3500D, 2500D}, {290D, 210.25D})
        Dim lText As String = showReport(Of FrmTankGroupTotal)("xTMMenuGroupTankReport", lDay)
        For Each lCell In {"165.5", "44.5", "210", "79.75"}
            Assert.Contains(">" & lCell & "<", lText)
        Next
    End Sub

    ''' <summary>The product total lists the tasks by product with the amounts moved and their sums.</summary>
    <Fact>
    Public Sub ProductGroupTotalReportsTheAmountMoved()
        Dim lDay As Date = Date.Today.AddDays(-7)
        addTask(8, "ProductOil", lDay.AddHours(8), {2000D, 1000D}, {160D, 79.5D})
        addTask(8, "ProductOil", lDay.AddHours(10), {1000D, 500D}, {79.5D, 40D})
        Dim lText As String = showReport(Of FrmProductGroupTotal)("xTMMenuProductTaskReport", lDay)
        For Each lCell In {"ProductOil", "80.5", "39.5", "120"}
            Assert.Contains(">" & lCell & "<", lText)
        Next
    End Sub

    ''' <summary>
    ''' The real-time report lists each tank with the values the tank farm holds, and their total.
    ''' </summary>
    <Fact>
    Public Sub RealReportShowsTheTankFarmValues()
        Dim lData As TankData = _Fixture.mTankMonitor.mTankFarm.getTankDataList().First(Function(d) d.fTankGID = _Fixture.mTankGID)
        lData.fTOV = 4321.5D
        lData.fWeightInAir = 3600.25D
        Using lForm As New FrmRealReport
            lForm.Show()
            Application.DoEvents()
            click(item(Of DevComponents.DotNetBar.ButtonItem)(lForm, "btnSearch"))
            Dim lText As String = reportText(ctl(Of ReportViewer)(lForm, "xReportViewerGroup"))
            Assert.Contains(TankMonitorFixture.mTankName, lText)
            Assert.Contains("4,321.5", lText)
            Assert.Contains("3,600.25", lText)
        End Using
    End Sub

    ''' <summary>Two history rows of the tank, saved as the tank farm saves them (its own history table).</summary>
    Private Sub addHistory(pLevel1 As Decimal, pLevel2 As Decimal)
        Dim lTable As String = "TM_Tank_Data_History_" & _Fixture.mTankGID.ToString
        _Fixture.execute("DELETE FROM [" & lTable & "]")
        _Fixture.execute("INSERT INTO [" & lTable & "] (fGID, fTankGID, fTankName, fSaveTime, fLevel, fTemperature) VALUES (@p0, @p1, @p2, @p3, @p4, 21)",
                Guid.NewGuid, _Fixture.mTankGID, TankMonitorFixture.mTankName, Date.Now.AddHours(-5), pLevel1)
        _Fixture.execute("INSERT INTO [" & lTable & "] (fGID, fTankGID, fTankName, fSaveTime, fLevel, fTemperature) VALUES (@p0, @p1, @p2, @p3, @p4, 22)",
                Guid.NewGuid, _Fixture.mTankGID, TankMonitorFixture.mTankName, Date.Now.AddHours(-4), pLevel2)
    End Sub

    ''' <summary>
    ''' The history table of the current tank, opened from the ribbon, lists its saved rows, newest
    ''' first; the trend report from the ribbon plots the chosen field over the same rows.
    ''' </summary>
    <Fact>
    Public Sub HistoryTableAndTrendShowTheSavedRows()
        login()
        _Fixture.pickTank(TankMonitorFixture.mTankName)
        addHistory(1111.25D, 2222.75D)
        Dim lMain = DalnoLix.TankMonitor.MyHub.mModuleMainForm
        Dim lRows = _Fixture.historyTableRows()
        Assert.Equal(2, lRows.Count)
        Assert.Equal(2222.75D, CDec(lRows(0).fLevel))
        Assert.Equal(1111.25D, CDec(lRows(1).fLevel))

        Dim lMessages As New List(Of String)
        Using lDriver = answerMessages(lMessages)
            click(item(Of DevComponents.DotNetBar.ButtonItem)(lMain, "xTankHistoryView"))
            Using lForm = Application.OpenForms.OfType(Of FrmTankHistoryTrendView2).Last
                Application.DoEvents()
                item(Of DevComponents.DotNetBar.ComboBoxItem)(lForm, "xTankList").ComboBoxEx.SelectedValue = _Fixture.mTankGID
                item(Of DevComponents.DotNetBar.ComboBoxItem)(lForm, "xField").ComboBoxEx.SelectedValue = "fLevel"
                click(item(Of DevComponents.DotNetBar.ButtonItem)(lForm, "xView"))
                Assert.True(lMessages.Count = 0, String.Join(" | ", lMessages))
                Dim lText As String = reportText(ctl(Of ReportViewer)(lForm, "ReportViewer1"))
                Assert.Contains("1111.25", lText)
                Assert.Contains("2222.75", lText)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The chart view, opened from the ribbon, binds the tank farm's tanks: the volume chart holds
    ''' a point a tank, with its volume.
    ''' </summary>
    <Fact>
    Public Sub ChartViewSeriesHoldTheTankPoints()
        login()
        Dim lData As TankData = _Fixture.mTankMonitor.mTankFarm.getTankDataList().First(Function(d) d.fTankGID = _Fixture.mTankGID)
        lData.fTOV = 777D
        click(item(Of DevComponents.DotNetBar.ButtonItem)(DalnoLix.TankMonitor.MyHub.mModuleMainForm, "xMenuAnalyzeView"))
        Dim lForm As FMTMChart = _Fixture.mTankMonitor.mTankView.mChartView
        Try
            Application.DoEvents()
            Dim lChart As Chart = ctl(Of Chart)(lForm, "xChartTankVolume")
            Dim lPoints = lChart.Series("Series1").Points
            Assert.Equal(_Fixture.mTankMonitor.mTankFarm.getTankDataList().Count, lPoints.Count)
            Assert.Contains(lPoints, Function(p) p.AxisLabel = TankMonitorFixture.mTankName AndAlso p.YValues(0) = 777.0)
        Finally
            lForm.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The density history of a tank shows its saved rows in the grid and as chart points
    ''' (level, temperature, HIMS and servo density against time).
    ''' </summary>
    <Fact>
    Public Sub DensityHistoryChartsTheSavedRows()
        login()
        Dim lTable As String = "TM_Tank_DensityHistory_" & _Fixture.mTankGID.ToString
        _Fixture.execute("DELETE FROM [" & lTable & "]")
        ' Saved as TankBase.saveDensityHistory saves them: with the gauge's ten servo density points.
        Using lDA As New DADensityHistory(_Fixture.mTankGID)
            For Each lRow In {New DalnoLix.Entity.History_Tank_Density With {.fSaveTime = Date.Now.AddHours(-6), .fLevel = 5000, .fTem = 25.5, .fServoAvg = 0.8123, .fHims = 0.8111},
                              New DalnoLix.Entity.History_Tank_Density With {.fSaveTime = Date.Now.AddHours(-5), .fLevel = 5100, .fTem = 26.5, .fServoAvg = 0.8125, .fHims = 0.8113}}
                lRow.mInnerExtend = Enumerable.Range(0, 10).Select(Function(i) New DalnoLix.Entity.ServoDensityItem(Guid.Empty, i)).ToList
                lDA.insertAndSubmit(lRow, False)
            Next
        End Using
        Dim lMessages As New List(Of String)
        Using lDriver = answerMessages(lMessages), lForm As New FMTankDensityHistory
            lForm.Show()
            Application.DoEvents()
            item(Of DevComponents.DotNetBar.ComboBoxItem)(lForm, "xTankList").ComboBoxEx.SelectedValue = _Fixture.mTankGID
            click(item(Of DevComponents.DotNetBar.ButtonItem)(lForm, "xView"))
            Assert.True(lMessages.Count = 0, String.Join(" | ", lMessages))
            Dim lChart As Chart = ctl(Of Chart)(lForm, "xChartDensity")
            Assert.Equal({5000.0, 5100.0}, lChart.Series("xSeriesLevel").Points.Select(Function(p) p.YValues(0)).ToArray)
            Assert.Equal({0.8111, 0.8113}, lChart.Series("xSeriesHims").Points.Select(Function(p) p.YValues(0)).ToArray)
            Assert.Equal(2, ctl(Of DataGridView)(lForm, "xDataGridView").RowCount)
        End Using
    End Sub

    ''' <summary>The shell temperature view shows a panel a monitored tank.</summary>
    <Fact>
    Public Sub ShellTemperatureViewShowsEachTank()
        _Fixture.mTankMonitor.mTankView.showShellTemView()
        Application.DoEvents()
        Dim lForm As FMShellTemperatureView = _Fixture.mTankMonitor.mTankView.mShellTemView
        Try
            Dim lPanel As Control = ctl(Of Control)(lForm, "xTankContainer")
            Assert.Contains(lPanel.Controls.Cast(Of Control), Function(c) TypeOf c Is UCShellTemperature AndAlso c.Name = TankMonitorFixture.mTankName)
        Finally
            lForm.Close()
        End Try
    End Sub
End Class
