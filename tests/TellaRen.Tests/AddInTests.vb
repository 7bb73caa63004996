Imports System.Reflection
Imports DevComponents.DotNetBar
Imports DevComponents.Editors

''' <summary>
''' The add-in's jobs through the pipeline as the host drives it (discovery, activation and the
''' ribbon go through the program's AddInManager in DalnoLixMain.Tests, and so does the shift
''' report): the tank calculation's before/after/loss rule; the task types' duplicate-name
''' rule.
''' </summary>
<Collection("AddIn")>
Public Class AddInTests
    Private ReadOnly _Fixture As AddInFixture

    Public Sub New(pFixture As AddInFixture)
        _Fixture = pFixture
    End Sub

    <Fact>
    Public Sub CalculationBeforeAfterAndLoss()
        ' The choices a task needs: the list caches (in the database) and one task type.
        For Each lEntry In {"IXSARIATankOilStatus=收油中", "IXSARIAStoreType=自有", "IXSARIABaoShui=非保税"}
            _Fixture.execute("INSERT INTO tabList (strName, strValue, strClass, sintState) VALUES (@name, @value, 'ListControlCache', 1)",
                             New SqlClient.SqlParameter("@name", lEntry.Split("="c)(0)), New SqlClient.SqlParameter("@value", lEntry.Split("="c)(1)))
        Next
        MyHub.mConfig.mUserTaskConfig.mUserTaskList.Clear()
        MyHub.mConfig.mUserTaskConfig.mUserTaskList.Add(New UserTaskType With {.mOrderIndex = 1, .mUserTaskName = "收油", .mTaskType = EMTankTask.input, .mStatus = StatusEnum.enmNormal})

        _Fixture.mAddIn.commandHandle("DalnoLix.AddIns.ZalbeVikGuoChuAddIn2019.TankCalc", "")
        Dim lForm = _Fixture.lastForm(Of FMCalc)()
        Try
            Application.DoEvents()
            Assert.Equal("T01", ctl(Of ComboBox)(lForm, "xTank").Text)
            ' Before: 10 m at 20 °C, 850 kg/m³; the host calculates it (50 m² tank).
            ctl(Of DoubleInput)(lForm, "xLevel1").Value = 10
            ctl(Of DoubleInput)(lForm, "xTemperature1").Value = 20
            ctl(Of DoubleInput)(lForm, "xRefDensity1").Value = 850
            ctl(Of ButtonX)(lForm, "xGetReal1").PerformClick()
            Assert.Equal(424.45D, CDec(ctl(Of LabelX)(lForm, "xWeightInAir1").Text))
            ' The task starts with the before reading; then the after reading is open.
            For Each lName In {"xTankOilStatus=收油中", "xStoreType=自有", "xBaoShui=非保税"}
                ctl(Of ListControlCache)(lForm, lName.Split("="c)(0)).Text = lName.Split("="c)(1)
            Next
            ctl(Of ButtonX)(lForm, "xRecord1").PerformClick()
            Dim lTask = _Fixture.mHost.mTasks.mTaskList.Last
            Assert.Equal("T01", lTask.fTankName)
            Assert.Equal(AddInConfig.myKeyGID, lTask.fAppGID)
            Assert.Equal(StatusEnum.Start, lTask.fStatus)
            Assert.Equal("收油中", lTask.fUserData1)

            ' After: 8 m. Without a book amount the measured change is taken, so no loss.
            ctl(Of DoubleInput)(lForm, "xLevel2").Value = 8
            ctl(Of DoubleInput)(lForm, "xTemperature2").Value = 20
            ctl(Of DoubleInput)(lForm, "xRefDensity2").Value = 850
            ctl(Of DoubleInput)(lForm, "xBookAmount").Text = ""
            ctl(Of ButtonX)(lForm, "xGetReal2").PerformClick()
            Assert.Equal(339.56D, CDec(ctl(Of LabelX)(lForm, "xWeightInAir2").Text))
            Assert.Equal(84.89D, CDec(ctl(Of LabelX)(lForm, "xWeightInAirChanged").Text))
            Assert.Equal(84.89, ctl(Of DoubleInput)(lForm, "xBookAmount").Value)
            Assert.Equal(0D, CDec(ctl(Of LabelX)(lForm, "xWaste").Text))
            ' Loss = book amount - |change of the weight in air|, to 3 places.
            ctl(Of DoubleInput)(lForm, "xBookAmount").Value = 85.5
            ctl(Of ButtonX)(lForm, "xGetReal2").PerformClick()
            Assert.Equal(0.61D, CDec(ctl(Of LabelX)(lForm, "xWaste").Text))
            Assert.Empty(_Fixture.mMessages.mTexts)

            ' Finishing (confirmed) closes the task with both readings, the host's own snapshots.
            ctl(Of ButtonX)(lForm, "xRecord2").PerformClick()
            Assert.Equal(StatusEnum.Close, lTask.fStatus)
            Assert.Equal(85.5D, lTask.fBookAmount)
            Assert.Equal(-84.89D, lTask.fMassInAirChange)
            Assert.IsType(Of FakeTankData)(lTask.mEndSnapeData)
        Finally
            _Fixture.mMessages.mTexts.Clear()
            lForm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TaskTypeNamesMustDiffer()
        Dim lTypes = MyHub.mConfig.mUserTaskConfig.mUserTaskList
        lTypes.Clear()
        lTypes.Add(New UserTaskType With {.mOrderIndex = 1, .mUserTaskName = "收油", .mTaskType = EMTankTask.input, .mStatus = StatusEnum.enmNormal})
        lTypes.Add(New UserTaskType With {.mOrderIndex = 2, .mUserTaskName = "发油", .mTaskType = EMTankTask.output, .mStatus = StatusEnum.enmNormal})

        Dim lForm As New FMUserTaskManager
        Try
            lForm.Show()
            Application.DoEvents()
            Dim lGrid = ctl(Of DataGridView)(lForm, "xDataGridView")
            Dim lHelp = item(Of LabelItem)(lForm, "xHelp")
            Dim lSave = item(Of ButtonItem)(lForm, "xSave")
            Dim lName As Integer = lGrid.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.DataPropertyName = "mUserTaskName").Index

            ' The second type renamed like the first: leaving the row is refused, and so is saving.
            lGrid.CurrentCell = lGrid.Rows(1).Cells(lName)
            lGrid.Rows(1).Cells(lName).Value = "收油"
            Assert.True(leaveEditedRow(lGrid, 1))
            Assert.Equal("名称不能重复", lHelp.Text)
            lSave.RaiseClick()
            Assert.Equal("请检查数据正确后，再点击保存", lHelp.Text)
            Assert.Empty(New UserTaskConfig(True).mUserTaskList)

            ' Another name passes and is saved.
            lGrid.Rows(1).Cells(lName).Value = "倒罐"
            Assert.False(leaveEditedRow(lGrid, 1))
            Assert.Equal("", lHelp.Text)
            lSave.RaiseClick()
            Assert.Equal("成功保存自定义作业类型配置", lHelp.Text)
            Assert.Equal({"收油", "倒罐"}, New UserTaskConfig(True).mUserTaskList.Select(Function(p) p.mUserTaskName).ToArray)
        Finally
            lForm.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The user leaves an edited row: the row is dirty and RowValidating runs; unless cancelled,
    ''' the row is committed. (Mono's DataGridView keeps no dirty state and raises no
    ''' RowValidating, so the test does what .NET's does.) True when the row was kept.
    ''' </summary>
    Private Shared Function leaveEditedRow(pGrid As DataGridView, pRow As Integer) As Boolean
        Dim lDirty = GetType(DataGridView).GetField("isCurrentCellDirty", BindingFlags.NonPublic Or BindingFlags.Instance)
        lDirty.SetValue(pGrid, True)
        Dim lArgs As New DataGridViewCellCancelEventArgs(0, pRow)
        GetType(DataGridView).GetMethod("OnRowValidating", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(pGrid, {lArgs})
        If Not lArgs.Cancel Then lDirty.SetValue(pGrid, False)
        Return lArgs.Cancel
    End Function
End Class
