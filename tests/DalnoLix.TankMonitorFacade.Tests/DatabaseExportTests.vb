Imports System.Data.SqlClient
Imports DalnoLix.TankMonitorFacade
Imports Lorvinix.DBProxy.DBArmor

''' <summary>
''' Database export from the output ribbon of the running program: on its timer the export
''' replaces the rows of the target table with one row per tank, its columns filled from the field
''' map, also after the tank monitor module restarted.
''' </summary>
<Collection("Facade")>
Public Class DatabaseExportTests
    Private ReadOnly _Fixture As FacadeFixture
    Private Const _User As String = "f2user"
    Private Const _Password As String = "pwf2"

    Public Sub New(pFixture As FacadeFixture)
        _Fixture = pFixture
    End Sub

    Private Function target(pSql As String, ParamArray pParameters() As SqlParameter) As Object
        Return _Fixture.scalarIn(_Fixture.connectionStringOf("ExportTarget"), pSql, pParameters)
    End Function

    ''' <summary>
    ''' The operator opens the database export settings from the output ribbon (after his password),
    ''' switches the export on and enters the target (SQL Server, the connection string of a database
    ''' of the stand-in, table RealTankData, every second) and saves; on closing, the module starts the
    ''' export, which writes the tank's name and live level; after the tank monitor module restarts,
    ''' it goes on writing them from the new tank farm. The field map (tank name, level in metres) is
    ''' typed into the grid's new row before saving, with a temperature row between them that is
    ''' deleted again.
    ''' </summary>
    <Fact>
    Public Sub TheSwitchedOnExportWritesTheLiveLevelAlsoAfterAModuleRestart()
        _Fixture.loginAs(_User, _Password, "F2")
        _Fixture.createDatabase("ExportTarget")
        target("CREATE TABLE RealTankData (TankName nvarchar(50) NULL, TankLevel float NULL)")
        target("INSERT INTO RealTankData (TankName, TankLevel) VALUES ('old', 1.0)")
        _Fixture.scalar("DELETE FROM TMF_DBExport_Config")
        Dim lOutput = _Fixture.mOutput
        Try
            Dim lMessages = _Fixture.fromOutputRibbon(Of FrmDBExportConfig)("xTMDBExportConfig", _Password,
                Sub(pForm)
                    item(Of DevComponents.DotNetBar.SwitchButtonItem)(pForm, "xCheckBoxDBExport").SetValue(True, DevComponents.DotNetBar.eEventSource.Mouse)
                    Dim lType = item(Of ComboBox)(pForm, "xComboBoxDBType")
                    lType.SelectedIndex = lType.FindString(Lorvinix.DBProxy.SupportDb.sqlServer.ToString)
                    item(Of TextBox)(pForm, "xTxtDBExportConnectionString").Text = _Fixture.connectionStringOf("ExportTarget")
                    item(Of TextBox)(pForm, "xTextBox1TableName").Text = "RealTankData"
                    item(Of NumericUpDown)(pForm, "xNumericUpDownDBExportInteval").Value = 1
                    Dim lGrid = item(Of DataGridView)(pForm, "xDataGridView")
                    enterRows(lGrid, {
                        New Dictionary(Of String, Object) From {{"xColumnField", "fTankName"}, {"xColumnObjectField", "TankName"}},
                        New Dictionary(Of String, Object) From {{"xColumnField", "fTemperature"}, {"xColumnObjectField", "TankTemp"}},
                        New Dictionary(Of String, Object) From {{"xColumnField", "fLevel"}, {"xColumnObjectField", "TankLevel"}, {"xColumnUnitAdjust", 0.001}}})
                    ' The temperature row is taken back: its row header clicked, then Delete.
                    lGrid.CurrentCell = lGrid.Rows(1).Cells(0)
                    lGrid.Rows(1).Selected = True
                    click(item(Of DevComponents.DotNetBar.BaseItem)(pForm, "xDelete"))
                    click(item(Of DevComponents.DotNetBar.BaseItem)(pForm, "xSave"))
                    click(item(Of DevComponents.DotNetBar.BaseItem)(pForm, "xExit"))
                End Sub)
            Assert.Equal({"确定删除所选记录吗？"}, lMessages)
            Dim lStored As New MyProperty
            lStored.ready().throwIfFalse()
            Assert.True(lStored.mDBExportEnable)
            Assert.Equal("RealTankData", lStored.mDBExportTableName)
            Assert.Equal(1, lStored.mDBExportInterval)
            Using lDA As New DAConfigDBExport
                lDA.mCondition.fModuleType = DalnoLix.ExtendModuleEnum.tankMonitor
                Assert.Equal({"fLevel TankLevel 0.001", "fTankName TankName 1"}, lDA.mFunctions.getDBListByConditionName("fModuleType").Select(Function(p) String.Format(Globalization.CultureInfo.InvariantCulture, "{0} {1} {2}", p.fMyFieldName, p.fObjectFieldName, p.fUnitAdjust)).OrderBy(Function(p) p))
            End Using
            Assert.NotNull(lOutput.mDBExport)

            Dim lWritten = Function() As Boolean
                               If CInt(target("SELECT COUNT(*) FROM RealTankData")) <> 1 Then Return False
                               Dim lLevel = target("SELECT TankLevel FROM RealTankData WHERE TankName = @n", New SqlParameter("@n", FacadeFixture.mTankName))
                               Dim lNow As Decimal = _Fixture.liveTank().mData.fLevel.Value / 1000D
                               Return lLevel IsNot Nothing AndAlso Not IsDBNull(lLevel) AndAlso Math.Abs(CDec(lLevel) - lNow) < 0.05D
                           End Function
            Assert.True(waitFor(lWritten, 20), "the export did not write the tank's level")

            Dim lNewFarm = _Fixture.restartTheTankMonitor(_Password)
            Assert.Same(lNewFarm, lOutput.mTankFarm)
            target("DELETE FROM RealTankData")
            Assert.True(waitFor(lWritten, 20), "after the restart the export did not write the tank's level")
        Finally
            lOutput.closeDBExport()
            lOutput.mProperty.mDBExportEnable = False
            lOutput.mProperty.save().throwIfFalse()
        End Try
    End Sub
End Class
