Imports System.Reflection
Imports DevComponents.DotNetBar

''' <summary>
''' The add-in TellaRen's jobs as a logged-in user reaches them in the started program: a button of
''' its ribbon tab goes through the AddInManager and the pipeline to the add-in, whose form works on
''' the host's data (the tank calculation and task record; the shift report; its settings
''' and user task types).
''' </summary>
<Collection("Main")>
Public Class AddInJobTests
    Private ReadOnly _Main As MainFixture

    Public Sub New(pMain As MainFixture)
        _Main = pMain
    End Sub

    ''' <summary>
    ''' The add-in's settings form opens from its ribbon button, a user task type added in
    ''' FMUserTaskManager shows its type by the type's description, is stored in the host's database
    ''' and listed, and OK stores the settings.
    ''' </summary>
    <Fact>
    Public Sub ConfigAndUserTaskTypesThroughTheHost()
        Assert.True(_Main.mStartResult.isTrue, _Main.mStartResult.mInfo)
        _Main.loginAs("addinuser", "secret", "AddIn")
        Dim lMessages As New List(Of String)
        Dim lTypeName As String = "作业" & Date.Now.ToString("HHmmss")
        Dim lHelp As String = Nothing
        Dim lTypeShown As String = Nothing
        Dim lTypeTexts As List(Of String) = Nothing
        Using lAnswer = answerMessages(lMessages)
            Dim lBefore As Integer = Application.OpenForms.Count
            ribbonButton("xAddInConfig").RaiseClick()
            Assert.Equal(lBefore + 1, Application.OpenForms.Count)
            Dim lConfig As Form = Application.OpenForms.Cast(Of Form).Last
            Assert.Equal("FMConfig", lConfig.GetType.Name)
            Application.DoEvents()
            ' The lists come from the host's database, the OK button is enabled by the host's rights.
            Assert.True(ctl(Of Control)(lConfig, "xOK").Enabled)

            ' The task types: a new one added, named and saved in the host's database.
            Using lDriver As New FormDriver(Of Form)(
                Sub(pForm, pCount)
                    If pForm.GetType.Name <> "FMUserTaskManager" Then Return
                    ' The user types a name in the grid's new row.
                    Dim lGrid = ctl(Of DataGridView)(pForm, "xDataGridView")
                    Dim lName As Integer = lGrid.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.DataPropertyName = "mUserTaskName").Index
                    Dim lRow As Integer = lGrid.NewRowIndex
                    lGrid.CurrentCell = lGrid.Rows(lRow).Cells(lName)
                    lGrid.Rows(lRow).Cells(lName).Value = lTypeName
                    lGrid.EndEdit()
                    ' The new row's type column shows the text its list gives the type.
                    Dim lType = CType(lGrid.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.DataPropertyName = "mTaskType"), DataGridViewComboBoxColumn)
                    lTypeShown = CStr(lGrid.Rows(lRow).Cells(lType.Index).FormattedValue)
                    lTypeTexts = CType(lType.DataSource, IEnumerable).Cast(Of Object).Where(Function(p) CInt(CallByName(p, "mValue", CallType.Get)) = 32).Select(Function(p) CStr(CallByName(p, "mText", CallType.Get))).ToList
                    item(Of ButtonItem)(pForm, "xSave").RaiseClick()
                    lHelp = item(Of LabelItem)(pForm, "xHelp").Text
                    pForm.Close()
                End Sub)
                ctl(Of Button)(lConfig, "xUserTaskConfig").PerformClick()
            End Using
            Assert.Equal("成功保存自定义作业类型配置", lHelp)
            ' A new type is of the other two-step tasks (EMTankTask 32): the list's text of that type.
            Assert.Equal(lTypeTexts, {lTypeShown})
            Dim lStored As String = CStr(_Main.scalar("SELECT fValue FROM App_Data WHERE fClassName = 'UserTaskConfig'"))
            Assert.Contains(lTypeName, lStored)
            ' FMConfig lists it at once.
            Assert.Contains(lTypeName, ctl(Of ComboBox)(lConfig, "xUserTasks").Items.Cast(Of Object).Select(Function(p) CStr(CallByName(p, "mUserTaskName", CallType.Get))))

            ' OK saves the settings under the add-in's key and closes.
            ctl(Of Button)(lConfig, "xOK").PerformClick()
            Application.DoEvents()
            Assert.True(lConfig.IsDisposed OrElse Not lConfig.Visible)
        End Using
        Assert.Equal({"设置保存成功,此设置立即生效,请确保设置正确"}, lMessages)
        Assert.NotNull(_Main.scalar("SELECT fValue FROM App_Data WHERE fClassName = 'AddInConfig'"))
    End Sub

    ''' <summary>
    ''' A tank of the host is calculated before and after in FMCalc, and the task is started and
    ''' finished through the host's task manager.
    ''' </summary>
    <Fact>
    Public Sub CalculationAndTaskOnTheHostsTank()
        Assert.True(_Main.mStartResult.isTrue, _Main.mStartResult.mInfo)
        _Main.loginAs("addinuser", "secret", "AddIn")
        Dim lTankGID As Guid = addHostTank("A2-T")
        Dim lMessages As New List(Of String)
        Using lAnswer = answerMessagesNo(lMessages)
            ' The choices a task needs: the list caches of the host's database and a task type.
            For Each lEntry In {"IXSARIATankOilStatus=收油中", "IXSARIAStoreType=自有", "IXSARIABaoShui=非保税"}
                _Main.execute("INSERT INTO tabList (strName, strValue, strClass, sintState) VALUES (@p0, @p1, 'ListControlCache', 1)", lEntry.Split("="c)(0), lEntry.Split("="c)(1))
            Next
            Dim lAddIn As Reflection.Assembly = AppDomain.CurrentDomain.GetAssemblies.First(Function(a) a.GetName.Name = "TellaRen")
            Dim lType As Object = Activator.CreateInstance(lAddIn.GetType("TellaRen.UserTaskType"))
            CallByName(lType, "mUserTaskName", CallType.Let, "收油")
            CallByName(lType, "mTaskType", CallType.Let, 1)
            CallByName(lType, "mStatus", CallType.Let, 1)
            CallByName(CallByName(CallByName(lAddIn.GetType("TellaRen.MyHub").GetProperty("mConfig").GetValue(Nothing), "mUserTaskConfig", CallType.Get), "mUserTaskList", CallType.Get), "Add", CallType.Method, lType)

            ribbonButton("XTANKCALC").RaiseClick()
            Dim lForm As Form = Application.OpenForms.Cast(Of Form).Last
            Assert.Equal("FMCalc", lForm.GetType.Name)
            Application.DoEvents()
            ctl(Of ComboBox)(lForm, "xTank").SelectedValue = lTankGID
            Assert.Equal("A2-T", ctl(Of ComboBox)(lForm, "xTank").Text)
            ' Before: 10 m at 20 °C, 850 kg/m³, calculated by the host's tank (its strapping table).
            ctl(Of DevComponents.Editors.DoubleInput)(lForm, "xLevel1").Value = 10
            ctl(Of DevComponents.Editors.DoubleInput)(lForm, "xTemperature1").Value = 20
            ctl(Of DevComponents.Editors.DoubleInput)(lForm, "xRefDensity1").Value = 850
            ctl(Of Button)(lForm, "xGetReal1").PerformClick()
            Assert.Equal("500.000", ctl(Of Control)(lForm, "xTov1").Text)
            Assert.Equal(424.45D, CDec(ctl(Of Control)(lForm, "xWeightInAir1").Text))
            ' The task starts, stored by the host's task manager.
            For Each lName In {"xTankOilStatus=收油中", "xStoreType=自有", "xBaoShui=非保税"}
                ctl(Of Control)(lForm, lName.Split("="c)(0)).Text = lName.Split("="c)(1)
            Next
            ctl(Of Button)(lForm, "xRecord1").PerformClick()
            Assert.Equal("", String.Join(";", lMessages))
            Assert.Equal(1, CInt(_Main.scalar("SELECT COUNT(*) FROM TM_Data_TankTask3 WHERE fTankGID = @p0", New SqlClient.SqlParameter("@p0", lTankGID))))
            ' After: 8 m; the change and the loss against the book amount (to 3 places).
            ctl(Of DevComponents.Editors.DoubleInput)(lForm, "xLevel2").Value = 8
            ctl(Of DevComponents.Editors.DoubleInput)(lForm, "xTemperature2").Value = 20
            ctl(Of DevComponents.Editors.DoubleInput)(lForm, "xRefDensity2").Value = 850
            ctl(Of DevComponents.Editors.DoubleInput)(lForm, "xBookAmount").Value = 85.5
            ctl(Of Button)(lForm, "xGetReal2").PerformClick()
            Assert.Equal(84.89D, CDec(ctl(Of Control)(lForm, "xWeightInAirChanged").Text))
            Assert.Equal(0.61D, CDec(ctl(Of Control)(lForm, "xWaste").Text))
            ' Finishing (confirmed) closes the stored task with both readings.
            ctl(Of Button)(lForm, "xRecord2").PerformClick()
            Assert.Equal({"请确认是否要完成当前罐的作业?"}, lMessages)
            Assert.Equal(CInt(StatusEnum.g_eComplete), CInt(_Main.scalar("SELECT fStatus FROM TM_Data_TankTask3 WHERE fTankGID = @p0", New SqlClient.SqlParameter("@p0", lTankGID))))
            Assert.Equal(85.5D, CDec(_Main.scalar("SELECT fBookAmount FROM TM_Data_TankTask3 WHERE fTankGID = @p0", New SqlClient.SqlParameter("@p0", lTankGID))))
            lForm.Close()
        End Using
    End Sub

    ''' <summary>
    ''' The night shift report (22:00-06:00) opened from its ribbon button shows, for the tanks
    ''' picked in it, the readings the host recorded for the add-in at 22:00 and at midnight (the
    ''' add-in's two-hourly record) and the oil status of each tank's own last task.
    ''' </summary>
    <Fact>
    Public Sub ShiftReportShowsTheReadingsTheHostRecordedForTheAddIn()
        Assert.True(_Main.mStartResult.isTrue, _Main.mStartResult.mInfo)
        _Main.loginAs("addinuser", "secret", "AddIn")
        Dim lTanks As Guid() = {addHostTank("A3-T"), addHostTank("A3-U")}
        Dim lAddInGID As Guid = CType(AppDomain.CurrentDomain.GetAssemblies.First(Function(a) a.GetName.Name = "TellaRen").GetType("TellaRen.AddInConfig").GetField("myKeyGID").GetValue(Nothing), Guid)
        ' Each tank's last task of the add-in, started and finished by the host's task manager, gives
        ' its oil status (A3-U's task is the later one).
        Dim lTasks = DalnoLix.Main.MyHub.mAddInManager.getTankTaskManager()
        For Each lTank In {Tuple.Create(lTanks(0), "收油中"), Tuple.Create(lTanks(1), "发油中")}
            Dim lTask = lTasks.createNewTaskData(lAddInGID, lTank.Item1).mValue
            lTask.fUserData1 = lTank.Item2
            Dim lTankData = DalnoLix.Main.MyHub.mAddInManager.getHostTankFarm().getTankDataList.First(Function(p) p.mTankGID = lTank.Item1)
            Assert.True(lTasks.addTaskByRealData(lAddInGID, lTask, lTasks.createSnapeFromTankData(lTankData)).isTrue)
            Assert.True(lTasks.endTaskByRealData(lAddInGID, lTask, lTasks.createSnapeFromTankData(lTankData)).isTrue)
        Next
        ' The host records the tanks for the add-in under the key of the hour, as the add-in's record
        ' timer has it do at 22:00 yesterday and at midnight; A3-T's level stands in for its gauge, and
        ' each row is given the time of its hour.
        Dim lShift As Date = Today.AddHours(-2)
        For Each lRecord In {Tuple.Create(0, 1000.0), Tuple.Create(2, 1250.0)}
            Dim lTime As Date = lShift.AddHours(lRecord.Item1)
            DalnoLix.TankMonitor.MyHub.mModuleMain.mTankFarm.getTank(lTanks(0)).mData.fLevel = lRecord.Item2
            DalnoLix.Main.MyHub.mAddInManager.getHostTankFarm().saveHistoryDataForApp(lAddInGID, lTime.ToString("yyyyMMddHH"), "", "")
            For Each lTank In lTanks
                _Main.execute("UPDATE [TM_Tank_Data_History_" & lTank.ToString & "] SET fSaveTime = @p0 WHERE fUserData1 = @p1", lTime, lTime.ToString("yyyyMMddHH"))
            Next
        Next

        Dim lMessages As New List(Of String)
        Dim lSheet As String
        Using lAnswer = answerMessages(lMessages)
            ribbonButton("XREPORTSC").RaiseClick()
            Dim lForm As Form = Application.OpenForms.Cast(Of Form).Last
            Assert.Equal("FMRecordReport", lForm.GetType.Name)
            Try
                Application.DoEvents()
                ctl(Of DevComponents.Editors.DateTimeAdv.DateTimeInput)(lForm, "xBegin").Value = lShift.Date
                For Each lBox In ctl(Of ItemPanel)(lForm, "xTankSelect").Items.OfType(Of CheckBoxItem).Where(Function(p) lTanks.Contains(New Guid(p.Name)))
                    lBox.Checked = True
                Next
                click(item(Of ButtonItem)(lForm, "xView"))
                Dim lViewer = ctl(Of Microsoft.Reporting.WinForms.ReportViewer)(lForm, "ReportViewer1")
                lSheet = Text.Encoding.UTF8.GetString(lViewer.LocalReport.Render("EXCEL", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing))
            Finally
                lForm.Close()
            End Try
        End Using
        Assert.Empty(lMessages)
        ' The tanks, each one's oil status, A3-T's reading at 22:00 and the one at midnight.
        For Each lText In {"A3-T", "A3-U", "收油中", "发油中", "1000", "1250"}
            Assert.Contains(">" & lText & "<", lSheet)
        Next
    End Sub

    ''' <summary>
    ''' A tank of the host, 20 m and 1000 m³ (50 m³ a metre), with its history table as adding it in
    ''' the tank configuration makes it, loaded by the tank monitor's restart.
    ''' </summary>
    Private Function addHostTank(pName As String) As Guid
        Dim lTankGID As Guid = Guid.NewGuid
        _Main.addTank(lTankGID, pName, 20000D, 1000D)
        _Main.addStrappingTable(lTankGID, 20000D, 0.05D)
        Using lHistory As New DalnoLix.TankMonitor.TankHistoryDataDBAccess
            lHistory.linkInsert(Nothing, New DalnoLix.Entity.Config_Tank With {.fGID = lTankGID}, Nothing)
        End Using
        Dim lMessages As New List(Of String)
        Using lAnswer = answerMessagesNo(lMessages)
            ' The configuration marked complete (the options' advanced page), as a monitoring system is.
            Dim lConfigOK As Boolean = DalnoLix.MyHub.mBase.mGlobalProperty.mSystemConfigOK
            DalnoLix.MyHub.mBase.mGlobalProperty.mSystemConfigOK = True
            DalnoLix.MyHub.mBase.mGlobalEvent.raiseModuleRestartEvent(ExtendModuleEnum.tankMonitor, "")
            ' The module restarts on the main form's thread.
            waitFor(Function() DalnoLix.Main.MyHub.mAddInManager.getHostTankFarm().getTankDataList.Any(Function(p) p.mTankGID = lTankGID), 15)
            DalnoLix.MyHub.mBase.mGlobalProperty.mSystemConfigOK = lConfigOK
        End Using
        ' The restart went through (no question whether to try it again).
        Assert.Empty(lMessages)
        Return lTankGID
    End Function

    ''' <summary>
    ''' A button of the add-in's ribbon tab by the name it has in the add-in.
    ''' </summary>
    Private Function ribbonButton(pName As String) As ButtonItem
        Dim lTab = CType(_Main.mMainForm.xRibbonControl.Items("TELLAREN_xRibbonTabItemAddInTellaRen2019"), RibbonTabItem)
        Return lTab.Panel.Controls.OfType(Of RibbonBar).SelectMany(Function(b) b.Items.OfType(Of ButtonItem)).
            First(Function(b) b.Name.EndsWith("_" & pName, StringComparison.OrdinalIgnoreCase))
    End Function
End Class
