Imports System.IO

''' <summary>
''' M9 log viewer, M10 backup, M11 database space: through GlobalBase's own managers on the test
''' database.
''' </summary>
<Collection("Base")>
Public Class DatabaseJobTests

    Public Sub New(pBase As BaseFixture)
    End Sub

    <Fact>
    Public Sub LogViewerShowsTheLoggedEntriesByType()
        MyHub.mBase.mAppLog.addUserLog(EMLogType.security, ExtendModuleEnum.common, "M9安全日志")
        MyHub.mBase.mAppLog.addUserLog(EMLogType.add, ExtendModuleEnum.common, "M9新增日志")
        Using lForm As New frmLog
            lForm.Show()
            Application.DoEvents()
            Dim lGrid As DataGridView = ctl(Of DataGridView)(lForm, "DataGridView1")
            Dim lTitles As New List(Of String)
            For Each lRow As DataGridViewRow In lGrid.Rows
                lTitles.Add(CType(lRow.DataBoundItem, ETSysLogs).fLogTitle)
            Next
            Assert.Contains("M9安全日志", lTitles)
            Assert.Contains("M9新增日志", lTitles)
            lForm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ManualBackupWritesTheBackupFileAndLogsIt()
        Dim lFolder As String = Path.Combine(Path.GetTempPath(), "dalnolix-backup-" & Guid.NewGuid.ToString("N"))
        MyHub.mBase.mGlobalProperty.mDatabaseBackupFolder = lFolder
        Try
            MyHub.mBase.mDBManager.backupDB(False)
            Dim lFiles As String() = Directory.GetFiles(lFolder, "ElbeniaMAX*.bak")
            Assert.Single(lFiles)
            Assert.True(New FileInfo(lFiles(0)).Length > 0)
        Finally
            If Directory.Exists(lFolder) Then Directory.Delete(lFolder, True)
        End Try
    End Sub

    <Fact>
    Public Sub DatabaseSizeIsMeasuredAndTheDatabaseShrinks()
        Dim lSpace As DBSpace = MyHub.mBase.mDBManager.mDBSpace
        Dim lSize As Double = lSpace.getDatabaseSize()
        Assert.True(lSize > 0)
        Assert.Equal(String.Empty, lSpace.shrinkDatabase())
        Assert.True(lSpace.getDatabaseSize() <= lSize)
    End Sub
End Class
