''' <summary>
''' The database out of reach, as the framework asks the user about it.
''' </summary>
<Collection("Base")>
Public Class LostConnectionTests

    Private ReadOnly _Base As BaseFixture

    Public Sub New(pBase As BaseFixture)
        _Base = pBase
    End Sub

    ''' <summary>
    ''' The user asks to set a new connection and cancels the connection dialog: the connection
    ''' string stays as it was.
    ''' </summary>
    <Fact>
    Public Sub CancelledConnectionSetupKeepsTheConnectionString()
        Dim lUnreachable As String = String.Format("Data Source=127.0.0.1,{0};Initial Catalog={1};User ID=sa;Password=Test#2024;Connect Timeout=2", DatabaseFixture.freePort(), DatabaseFixture.mDatabase)
        Dim lMessages As New List(Of String)
        MyHub.mBase.connectionString = lUnreachable
        Try
            Using lBoxes = answerMessages(lMessages), lSetup As New FormDriver(Of DlgConnectionConfig)(Sub(pForm, pCount) pForm.Close())
                Assert.ThrowsAny(Of Exception)(Function() MyHub.mBase.getNewConnection())
                Assert.Equal(1, lSetup.mCount)
            End Using
            Assert.Equal(lUnreachable, MyHub.mBase.connectionString)
        Finally
            MyHub.mBase.connectionString = _Base.mConnectionString
        End Try
    End Sub
End Class
