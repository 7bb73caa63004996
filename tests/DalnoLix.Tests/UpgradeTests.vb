''' <summary>
''' The start connects to a database at version 122; the upgrade dialog comes, the user starts
''' the upgrade, and DBUpdate's scripts bring it to the version the program works with
''' (dbo.FunVersion() = 128).
''' </summary>
<Collection("Base")>
Public Class UpgradeTests
    Private ReadOnly _Db As BaseFixture

    Public Sub New(pDb As BaseFixture)
        _Db = pDb
    End Sub

    <Fact>
    Public Sub StartUpgradesAVersion122DatabaseInTheUpgradeDialog()
        Dim lConnectionString As String = _Db.connectionStringOf("Upgrade122")
        _Db.createDatabase("Upgrade122")
        Dim lManager As DBManager = MyHub.mBase.mDBManager
        Dim lMessages As New List(Of String)
        MyHub.mBase.connectionString = lConnectionString
        Try
            ' As GlobalBase.init connects.
            MyHub.mBase.mDBManager = New DBManager(lConnectionString)
            Using lBoxes = answerMessages(lMessages), lDriver As New FormDriver(Of DlgDBUpdate)(
                Sub(pForm, pCount) click(ctl(Of Button)(pForm, "OK_Button")))
                Assert.True(MyHub.mBase.mDBManager.init())
                Assert.Equal(1, lDriver.mCount)
            End Using
            Assert.Equal({"数据库升级成功。"}, lMessages)
            Assert.Equal(DBUpdate.mDBVersionCompatible, CInt(_Db.scalarIn(lConnectionString, "Select dbo.[FunVersion]()")))
            Assert.False(New DBUpdate().needUpdate(lConnectionString))
        Finally
            MyHub.mBase.mDBManager = lManager
            MyHub.mBase.connectionString = _Db.mConnectionString
        End Try
    End Sub
End Class
