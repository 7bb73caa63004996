Imports System.ComponentModel

''' <summary>
''' M4: a database at version 122 is found to need the upgrade, and DBUpdate's scripts bring it to
''' the version the program works with (dbo.FunVersion() = 128).
''' </summary>
<Collection("Base")>
Public Class UpgradeTests
    Private ReadOnly _Db As BaseFixture

    Public Sub New(pDb As BaseFixture)
        _Db = pDb
    End Sub

    <Fact>
    Public Sub UpgradeBringsVersion122To128()
        Dim lConnectionString As String = _Db.connectionStringOf("Upgrade122")
        _Db.createDatabase("Upgrade122")
        Dim lUpdate As New DBUpdate
        MyHub.mBase.connectionString = lConnectionString
        Try
            Assert.True(lUpdate.needUpdate(lConnectionString))
            lUpdate.updateDB(New BackgroundWorker With {.WorkerReportsProgress = True})
            Assert.Equal(DBUpdate.mDBVersionCompatible, CInt(_Db.scalarIn(lConnectionString, "Select dbo.[FunVersion]()")))
            Assert.False(lUpdate.needUpdate(lConnectionString))
        Finally
            MyHub.mBase.connectionString = _Db.mConnectionString
        End Try
    End Sub
End Class
