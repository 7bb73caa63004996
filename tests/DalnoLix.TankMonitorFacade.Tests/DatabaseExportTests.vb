Imports System.Data.SqlClient
Imports DalnoLix.TankMonitorFacade
Imports Lorvinix.DBProxy.DBArmor

''' <summary>
''' F2 database export from the output ribbon of the running program: on its timer the export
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
    ''' stored as the form saves it: Mono's virtual-mode grid raises no NewRowNeeded, so a row cannot be
    ''' added through the form's grid.
    ''' </summary>
    <Fact>
    Public Sub TheSwitchedOnExportWritesTheLiveLevelAlsoAfterAModuleRestart()
        _Fixture.loginAs(_User, _Password, "F2")
        _Fixture.createDatabase("ExportTarget")
        target("CREATE TABLE RealTankData (TankName nvarchar(50) NULL, TankLevel float NULL)")
        target("INSERT INTO RealTankData (TankName, TankLevel) VALUES ('old', 1.0)")
        _Fixture.scalar("DELETE FROM TMF_DBExport_Config")
        Using lDA As New DAConfigDBExport
            lDA.insertAllAndSubmit(New List(Of ETConfigDBExport) From {
                New ETConfigDBExport With {.mGID = Guid.NewGuid, .fCreateTime = Date.Now, .fModifyTime = Date.Now, .fModuleType = DalnoLix.ExtendModuleEnum.tankMonitor, .fMyFieldName = "fTankName", .fObjectFieldName = "TankName", .fUnitAdjust = 1},
                New ETConfigDBExport With {.mGID = Guid.NewGuid, .fCreateTime = Date.Now, .fModifyTime = Date.Now, .fModuleType = DalnoLix.ExtendModuleEnum.tankMonitor, .fMyFieldName = "fLevel", .fObjectFieldName = "TankLevel", .fUnitAdjust = 0.001}}).throwIfFalse()
        End Using
        Dim lOutput = _Fixture.mOutput
        Try
            Dim lMessages As New List(Of String)
            Using lPassword = FacadeFixture.answerPassword(_Password), lBoxes = answerMessages(lMessages),
                  lDriver As New FormDriver(Of FrmDBExportConfig)(
                      Sub(pForm, pCount)
                          item(Of DevComponents.DotNetBar.SwitchButtonItem)(pForm, "xCheckBoxDBExport").SetValue(True, DevComponents.DotNetBar.eEventSource.Mouse)
                          Dim lType = item(Of ComboBox)(pForm, "xComboBoxDBType")
                          lType.SelectedIndex = lType.FindString(Lorvinix.DBProxy.SupportDb.sqlServer.ToString)
                          item(Of TextBox)(pForm, "xTxtDBExportConnectionString").Text = _Fixture.connectionStringOf("ExportTarget")
                          item(Of TextBox)(pForm, "xTextBox1TableName").Text = "RealTankData"
                          item(Of NumericUpDown)(pForm, "xNumericUpDownDBExportInteval").Value = 1
                          click(item(Of DevComponents.DotNetBar.BaseItem)(pForm, "xSave"))
                          click(item(Of DevComponents.DotNetBar.BaseItem)(pForm, "xExit"))
                      End Sub)
                click(item(Of DevComponents.DotNetBar.BaseItem)(MyHub.mMyForm, "xTMDBExportConfig"))
                Assert.Equal(1, lDriver.mCount)
            End Using
            Assert.True(lMessages.Count = 0, String.Join("|", lMessages))
            Assert.True(_Fixture.mUIErrors.Count = 0, String.Join(vbLf, _Fixture.mUIErrors))
            Dim lStored As New MyProperty
            lStored.ready().throwIfFalse()
            Assert.True(lStored.mDBExportEnable)
            Assert.Equal("RealTankData", lStored.mDBExportTableName)
            Assert.Equal(1, lStored.mDBExportInterval)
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
