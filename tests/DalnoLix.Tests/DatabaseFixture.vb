Imports System.Data.SqlClient
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' One SQL Server stand-in (stubs/SqlServer) for the tests, on a free loopback port with a data
''' folder of its own, holding the database DalnoLixTest made from the base schema at version 122
''' (010's Database/DB_Base_122.sql, as a new installation gets it).
''' </summary>
Public Class DatabaseFixture
    Implements IDisposable

    Public Const mDatabase As String = "DalnoLixTest"
    Public ReadOnly mRoot As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", ".."))
    Public ReadOnly mDataFolder As String = Path.Combine(Path.GetTempPath(), "dalnolix-tests-" & Guid.NewGuid.ToString("N"))
    Public ReadOnly mPort As Integer
    Private ReadOnly _Server As Process

    Public ReadOnly Property mConnectionString As String
        Get
            Return connectionStringOf(mDatabase)
        End Get
    End Property

    Public Function connectionStringOf(pDatabase As String) As String
        Return String.Format("Data Source=127.0.0.1,{0};Initial Catalog={1};User ID=sa;Password=Test#2024", mPort, pDatabase)
    End Function

    Public Sub New()
        Dim lListener As New TcpListener(IPAddress.Loopback, 0)
        lListener.Start()
        mPort = CType(lListener.LocalEndpoint, IPEndPoint).Port
        lListener.Stop()
        Dim lInfo As New ProcessStartInfo("dotnet", String.Format("""{0}"" {1} ""{2}"" sa Test#2024", Path.Combine(mRoot, "out-stubs", "SqlServer", "SqlServer.dll"), mPort, mDataFolder))
        lInfo.UseShellExecute = False
        lInfo.RedirectStandardOutput = True
        _Server = Process.Start(lInfo)
        Dim lDeadline As Date = Date.Now.AddSeconds(30)
        Do
            Try
                Using lClient As New TcpClient("127.0.0.1", mPort)
                End Using
                Exit Do
            Catch ex As SocketException
                If Date.Now > lDeadline Then Throw
                Threading.Thread.Sleep(200)
            End Try
        Loop
        createDatabase(mDatabase)
    End Sub

    ''' <summary>
    ''' A new database made from the base schema (version 122).
    ''' </summary>
    Public Sub createDatabase(pDatabase As String)
        Using lConnection As New SqlConnection(connectionStringOf("master"))
            lConnection.Open()
            Using lCommand As New SqlCommand("CREATE DATABASE [" & pDatabase & "]", lConnection)
                lCommand.ExecuteNonQuery()
            End Using
        End Using
        runScript(connectionStringOf(pDatabase), File.ReadAllText(Path.Combine(mRoot, "010_DalnoLix", "src", "Database", "DB_Base_122.sql")))
    End Sub

    ''' <summary>
    ''' A script cut on "GO" lines, each batch run in turn.
    ''' </summary>
    Public Sub runScript(pConnectionString As String, pScript As String)
        Using lConnection As New SqlConnection(pConnectionString)
            lConnection.Open()
            For Each lBatch As String In pScript.Split(New String() {"GO" & vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
                If lBatch.Trim.Length = 0 Then Continue For
                Using lCommand As New SqlCommand(lBatch, lConnection)
                    lCommand.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    Public Function scalar(pSql As String, ParamArray pParameters() As SqlParameter) As Object
        Return scalarIn(mConnectionString, pSql, pParameters)
    End Function

    Public Function scalarIn(pConnectionString As String, pSql As String, ParamArray pParameters() As SqlParameter) As Object
        Using lConnection As New SqlConnection(pConnectionString)
            lConnection.Open()
            Using lCommand As New SqlCommand(pSql, lConnection)
                lCommand.Parameters.AddRange(pParameters)
                Return lCommand.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' The test's own operator logged in in the program's main window (the jobs need a login and ask its password again; another
    ''' test may have left its own operator logged in): added once, then logged in.
    ''' </summary>
    Public Sub loginAs(pUser As String, pPassword As String, pGroup As String)
        Global.DalnoLix.MyHub.globalMainForm.Show()
        Dim lManager = Global.DalnoLix.MyHub.mBase.mUserManager
        If lManager.isLogin AndAlso Global.DalnoLix.MyHub.mBase.mUserName = pUser Then Return
        If lManager.isLogin Then lManager.Logout(False)
        Using lDA As New Global.DalnoLix.MaxUserDA
            If lDA.getUserByName(pUser) Is Nothing Then
                Dim lUser As Global.DalnoLix.MaxUser = lDA.getEmptyData
                lUser.fGID = Guid.NewGuid
                lUser.OperatorID = pUser
                lUser.fUserGroup = pGroup
                lUser.State = Global.DalnoLix.StatusEnum.g_eNatural
                lUser.mNewPWD = pPassword
                lUser.createHashPassword()
                lDA.insert(lUser)
            End If
        End Using
        Assert.Equal(String.Empty, lManager.login(pUser, pPassword))
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The password dialog that authorises a configuration (DlgPassword2) answered with pPassword,
    ''' each time it opens.
    ''' </summary>
    Public Shared Function answerPassword(pPassword As String) As FormDriver(Of Global.DalnoLix.DlgPassword2)
        Return New FormDriver(Of Global.DalnoLix.DlgPassword2)(
            Sub(pForm, pCount)
                ctl(Of TextBox)(pForm, "txtPassword").Text = pPassword
                click(ctl(Of Button)(pForm, "OK_Button"))
            End Sub)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            If Not _Server.HasExited Then _Server.Kill()
            _Server.WaitForExit(5000)
        Catch ex As Exception
        End Try
        Try
            Directory.Delete(mDataFolder, True)
        Catch ex As Exception
        End Try
    End Sub
End Class
