Imports System.Data.SqlClient
Imports DalnoLix.TankMonitorFacade
Imports Lorvinix.DBProxy.DBArmor

''' <summary>
''' F2 database export: on its timer the export replaces the rows of the target table with one row
''' per tank, its columns filled from the field map (TMF_DBExport_Config).
''' </summary>
<Collection("Facade")>
Public Class DatabaseExportTests
    Private ReadOnly _Fixture As FacadeFixture

    Public Sub New(pFixture As FacadeFixture)
        _Fixture = pFixture
    End Sub

    <Fact>
    Public Sub TheTimerWritesOneRowPerTankToTheTargetTable()
        _Fixture.licenseExports(FunctionEnum.databaseFunction)
        Const cTarget As String = "ExportTarget"
        _Fixture.createDatabase(cTarget)
        _Fixture.scalarIn(_Fixture.connectionStringOf(cTarget), "CREATE TABLE RealTankData (TankName nvarchar(50) NULL, TankLevel float NULL)")
        _Fixture.scalarIn(_Fixture.connectionStringOf(cTarget), "INSERT INTO RealTankData (TankName, TankLevel) VALUES (@n, @l)", New SqlParameter("@n", "old"), New SqlParameter("@l", 1.0))
        Using lDA As New DAConfigDBExport
            lDA.insertAllAndSubmit(New List(Of ETConfigDBExport) From {
                New ETConfigDBExport With {.mGID = Guid.NewGuid, .fCreateTime = Date.Now, .fModifyTime = Date.Now, .fModuleType = DalnoLix.ExtendModuleEnum.tankMonitor, .fMyFieldName = "fTankName", .fObjectFieldName = "TankName", .fUnitAdjust = 1},
                New ETConfigDBExport With {.mGID = Guid.NewGuid, .fCreateTime = Date.Now, .fModifyTime = Date.Now, .fModuleType = DalnoLix.ExtendModuleEnum.tankMonitor, .fMyFieldName = "fLevel", .fObjectFieldName = "TankLevel", .fUnitAdjust = 1000}}).throwIfFalse()
        End Using
        Using lMain As New TankMonitorFacadeMain
            DalnoLix.TankMonitorFacade.MyHub.mMain = lMain
            lMain.init().throwIfFalse()
            With lMain.mProperty
                .mDBExportEnable = True
                .mDBExportDBType = Lorvinix.DBProxy.SupportDb.sqlServer.ToString
                .mDBExportConnnectionString = _Fixture.connectionStringOf(cTarget)
                .mDBExportTableName = "RealTankData"
                .mDBExportInterval = 1
            End With
            lMain.mTankFarm = TestTankFarm.create(Guid.NewGuid, 12.345D)
            lMain.checkAndOpenDatabaseExport().throwIfFalse()
            Dim lDeadline As Date = Date.Now.AddSeconds(15)
            Do Until CInt(_Fixture.scalarIn(_Fixture.connectionStringOf(cTarget), "SELECT COUNT(*) FROM RealTankData WHERE TankName = @n", New SqlParameter("@n", "T1"))) = 1
                If Date.Now > lDeadline Then Throw New TimeoutException("no export")
                Threading.Thread.Sleep(200)
            Loop
            Assert.Equal(1, CInt(_Fixture.scalarIn(_Fixture.connectionStringOf(cTarget), "SELECT COUNT(*) FROM RealTankData")))
            Assert.Equal(12345.0, CDbl(_Fixture.scalarIn(_Fixture.connectionStringOf(cTarget), "SELECT TankLevel FROM RealTankData")), 3)
        End Using
    End Sub
End Class
